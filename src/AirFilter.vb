Imports System.ComponentModel

Public Class AirFilter

    ''' <summary>
    ''' Set this before the form loads; Load reads it only once.
    ''' </summary>
    Public strCar As String 'Declaring a public variable to use for the car model

    Private service As New Services

    Private Sub AirFilter_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'SET THE DATE AND MODEL TO LABEL CONTROLS WHEN FORM IS LOADED

        lblDate.Text = Today
        lblCarModel.Text = "For Your " + strCar

        lblMiles.Text = service.GetCarMilesAF() 'Get the miles

        lblLastDateFilterChanged.Text = service.GetLastChangeDateOfAirFilter() 'Get the last change date

        'Returns a list to the combo box
        cboTotalAFChangeYR.Items.AddRange(service.LoadAirFilterComboBox.ToArray)

    End Sub

    'SAVES NEW AIR FILTER MILES AND DATE CHANGED TO DB, CONVERTS FROM STRING TO PROPER DATA TYPE
    Private Sub btnChangingAFNow_Click(sender As Object, e As EventArgs) Handles btnChangingAFNow.Click

        If IsValid() Then 'If data entered is valid, save.

            'Tells the user that once they click yes, the data will be saved.
            Dim result As DialogResult = MessageBox.Show("Please Ensure You Have Entered The Correct Milage and Date For Your Vehicle. Are you sure you want to save the information entered to the database?",
                                                         "Save Data", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            ' With Yes/No buttons, anything but No falls to the save branch.
            If result = System.Windows.Forms.DialogResult.No Then 'If the user clicks no, the data will be cleared and the cursor will automatically jump to the first info box.

                txtCurrentMiles.Text = String.Empty
                txtDateAirFilterChanged.Text = String.Empty

                txtCurrentMiles.Focus()
                txtCurrentMiles.SelectAll()

            Else

                ' IsValid has already checked both text boxes, so these conversions only see
                ' checked text. lblDate is parsed back from the text Load put there.
                service.ChangeAirFilter(CSng(txtCurrentMiles.Text.Trim), CDate(txtDateAirFilterChanged.Text.Trim), CDate(lblDate.Text.Trim))

                ' Stays disabled for the rest of this form's life, so the same change can't be
                ' saved twice without reopening the form.
                btnChangingAFNow.Enabled = False
                service.NextAirfilterChange()

            End If

        End If

    End Sub

    ''' <summary>
    ''' A count of 1 means Load added no years beyond "All Years". That check comes before the "All
    ''' Years" one, so picking "All Years" then shows "never changed".
    ''' </summary>
    Private Sub cboTotalAFChangeYR_Validating(sender As Object, e As CancelEventArgs) Handles cboTotalAFChangeYR.Validating

        ' -1 means no year is picked. This only shows a message and doesn't cancel, so focus still
        ' leaves the box.
        If cboTotalAFChangeYR.SelectedIndex = -1 Then

            MessageBox.Show("You selected the drop down box for number of times your air filter has been changed for that year, but you didn't select a year." + vbNewLine + vbNewLine +
                            "Please select a year, close, or continue working on the form.")

        ElseIf cboTotalAFChangeYR.Items.Count = 1 Then 'IF THE NUMBER OF ITEMS IN THE COMBO BOX IS 1 (ALL YEARS), DISPLAY NEVER BEEN CHANGED
            'THIS CAN BE USED AS A PROMPT TO GET THE USER TO CHANGE THEIR AIR FILTER AT LEAST ONCE A YEAR
            lblTotalYrsAFChanged.Text = "Your Air Filter Has Never Been Changed."

        ElseIf cboTotalAFChangeYR.SelectedItem.ToString = "All Years" Then

            'Displays total number of times air filter has been changed for the entire time they've owned the vehicle
            lblTotalYrsAFChanged.Text = "Your Air Filter Has Been Changed " & service.AirfilterChangedAllYears() & " Time(s)" & vbNewLine & "Since You've Owned Your Vehicle."

        Else

            'Returns total of times air filter changed by year selected
            lblTotalYrsAFChanged.Text = "Your Air Filter Has Been Changed " & service.AirfilterChangedYears(cboTotalAFChangeYR.SelectedItem.ToString) &
                " Time(s)" & vbNewLine & "In The Year " & cboTotalAFChangeYR.SelectedItem.ToString & "."

        End If

    End Sub

    Private Function IsValid() As Boolean

        ' AndAlso stops at the first failed check, so the number check only runs on text that
        ' isn't empty.
        Return Validation.IsEmpty(txtDateAirFilterChanged, "Date Air Filter Changed") AndAlso
            Validation.IsEmpty(txtCurrentMiles, "Current Miles") AndAlso
            Validation.IsNumber(txtCurrentMiles, "Current Miles") AndAlso
            Validation.IsNotNegative(txtCurrentMiles, "Current Miles") AndAlso
            Validation.IsDate(txtDateAirFilterChanged, "Date Air Filter Changed")

    End Function

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click

        Me.Close()

    End Sub
End Class
