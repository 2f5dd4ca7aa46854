''' <summary>
''' Shows a car's oil history and records new oil changes through a shared Services object. On load
''' it fills the date, car, mileage, last-change and year-list controls. Unless Services reports the
''' oil was already checked or this is the first servicing, it asks the user and either opens
''' OilChecker modally or calls LastCheckAndOilLevel. A save validates the inputs, asks for
''' confirmation, then calls ChangeOil followed by NextOilChange. Choosing a year reports how many
''' changes fall in it.
''' </summary>
Public Class Oil
    ''' <summary>
    ''' Read only in Oil_Load for the model label, so it must be set before the form is shown.
    ''' </summary>
    Public strCar As String
    Private services As New Services


    Private Sub Oil_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblDate.Text = Today()

        lblCarModel.Text = "For Your " & strCar

        lblMiles.Text = services.GetCarMilesOil()
        lblLastDateOilChanged.Text = services.GetLastChangeDateOfOil()

        cboTotalOilChangeYR.Items.AddRange(services.LoadOilComboBox().ToArray())

        ' The prompt appears only when both checks return False; otherwise nothing is done.
        If services.OilLevelChecked() Or services.FirstTimeServiced() Then
            'figures out if user checked oil level today or not
        Else
            Dim result As DialogResult = MessageBox.Show("Have you checked your oil today?", "Oil Form", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            If result = DialogResult.Yes Then
                Dim oilChecker As New OilChecker()

                oilChecker.ShowDialog()
                ' ShowDialog does not dispose the form when it closes, so it is released here.
                oilChecker.Dispose()
            Else
                services.LastCheckAndOilLevel()
            End If
        End If
    End Sub

    Private Sub btnChangingOilNow_Click(sender As Object, e As EventArgs) Handles btnChangingOilNow.Click
        If IsValid() = True Then
            Dim result As DialogResult = MessageBox.Show("Please Ensure You Have Entered The Correct Milage and Date For Your Vehicle. Continue Saving? Are you sure you want to save the information entered to the database?",
                                                          "Save Data", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            ' Declining clears both inputs and returns focus to the mileage box for re-entry.
            If result = DialogResult.No Then
                txtCurrentMiles.Text = String.Empty
                txtDateOilChanged.Text = String.Empty
                txtCurrentMiles.Focus()
                txtCurrentMiles.SelectAll()
            Else
                ' The conversions rely on IsValid having passed. The third date is re-parsed from
                ' the label set at load, so it is the load date, not the click date.
                services.ChangeOil(CSng(txtCurrentMiles.Text.Trim), CDate(txtDateOilChanged.Text.Trim), CDate(lblDate.Text.Trim))
                ' Disabling the button stops the same change from being saved twice while the form
                ' stays open.
                btnChangingOilNow.Enabled = False
                services.NextOilChange()
            End If
        End If
    End Sub

    Private Sub cboTotalOilChangeYR_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cboTotalOilChangeYR.Validating
        ' This check runs first, so the SelectedItem calls in the later branches never see an
        ' empty selection.
        If cboTotalOilChangeYR.SelectedIndex = -1 Then
            'NO YEAR SELECTION
            MessageBox.Show("You selected the drop down box for number of times your oil has been changed " & vbNewLine &
                            "for that year, but you didn't select a year." & vbNewLine & vbNewLine &
                            "Please select a year, close, or continue working on the form.")
        ElseIf cboTotalOilChangeYR.Items.Count = 1 Then
            lblTotalYrsOilChanged.Text = "Your Oil Has Never Been Changed."
        ElseIf cboTotalOilChangeYR.SelectedItem.ToString = "All Years" Then
            lblTotalYrsOilChanged.Text = "Your Oil Has Been Changed " & services.OilChangedAllYears() &
                " Time(s)" & vbNewLine & "Since You've Owned Your Vehicle."
        Else
            lblTotalYrsOilChanged.Text = "Your Oil Has Been Changed " & services.OilChangedYears(cboTotalOilChangeYR.SelectedItem.ToString) &
                " Time(s)" & vbNewLine & "In The Year " & cboTotalOilChangeYR.SelectedItem.ToString & "."
        End If
    End Sub

    Private Function IsValid() As Boolean
        ' AndAlso stops at the first failing check, so the number and date checks run only on
        ' non-empty text.
        Return Validation.IsEmpty(txtDateOilChanged, "Date Oil Changed") AndAlso
               Validation.IsEmpty(txtCurrentMiles, "Current Miles") AndAlso
               Validation.IsNumber(txtCurrentMiles, "Current Miles") AndAlso
               Validation.IsNotNegative(txtCurrentMiles, "Current Miles") AndAlso
               Validation.IsDate(txtDateOilChanged, "Date Oil Changed")
    End Function

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
