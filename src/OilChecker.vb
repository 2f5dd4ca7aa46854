' Handles the oil-level form. Submit requires one of three radio buttons, calls the matching
' Services update for that choice, then disables itself so later clicks do nothing. With no
' selection it only shows a message. Close just closes the form.
Partial Public Class OilChecker
    Private Sub btnSubmit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSubmit.Click
        Dim maintServices As Services = New Services()
        If (radFull.Checked = False) And (radHalf.Checked = False) And (radAdd.Checked = False) Then
            MessageBox.Show("Please make an oil level selection before clicking the Submit button.", "Entry Error")
        Else
            If (radFull.Checked = True) Then
                maintServices.UpdateFullOil()
            ElseIf (radHalf.Checked = True) Then
                maintServices.UpdateHalfOil()
            ElseIf (radAdd.Checked = True) Then
                maintServices.UpdateAddOil()
            End If
            btnSubmit.Enabled = False
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
