''' <summary>
''' Loads three lists of services through one Services instance shared by the form. Each Show button
''' appends that list's entries and disables itself, and the matching Clear button empties the list
''' and re-enables Show. A list can therefore be loaded again only after it has been cleared.
''' </summary>
Public Class PastServices
    Dim service As New Services()

    Private Sub btnShowMisc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowMisc.Click
        ' AddRange appends to whatever is already listed, so disabling the button on the next line
        ' is what stops the same entries being added twice.
        Me.lstServiceMisc.Items.AddRange(service.ShowMiscServices().Items)
        Me.btnShowMisc.Enabled = False
    End Sub

    Private Sub btnShowWT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowWT.Click
        Me.lstServiceWT.Items.AddRange(service.ShowWTServices().Items)
        Me.btnShowWT.Enabled = False
    End Sub

    Private Sub btnShowMech_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowMech.Click
        Me.lstServiceMech.Items.AddRange(service.ShowMechServices().Items)
        Me.btnShowMech.Enabled = False
    End Sub
    Private Sub btnClearWT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearWT.Click
        ' Emptying the list must go with re-enabling Show, or a later click would stack
        ' duplicates.
        Me.lstServiceWT.Items.Clear()
        Me.btnShowWT.Enabled = True
    End Sub

    Private Sub btnClearMiscellaneous_Click(sender As System.Object, e As System.EventArgs) Handles btnClearMiscellaneous.Click
        Me.lstServiceMisc.Items.Clear()
        Me.btnShowMisc.Enabled = True
    End Sub

    Private Sub btnClearMechanical_Click(sender As System.Object, e As System.EventArgs) Handles btnClearMechanical.Click
        Me.lstServiceMech.Items.Clear()
        Me.btnShowMech.Enabled = True
    End Sub


    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub


End Class
