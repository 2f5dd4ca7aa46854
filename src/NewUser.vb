Public Class NewUser

    ''' <summary>
    ''' AndAlso stops at the first failed check, so one message shows and nothing is stored until
    ''' every box passes.
    ''' </summary>
    Private Sub btnSubmit_Click(sender As Object, e As EventArgs) Handles btnSubmit.Click
        If IsValid() Then
            ' AddCarOwner stores the car and opens Welcome as a dialog; this form closes after it.
            Dim newCar As New Car(txtCarMake.Text.Trim, txtCarModel.Text.Trim, txtCarYear.Text.Trim, txtFirstName.Text.Trim, txtLastName.Text.Trim)
            newCar.AddCarOwner()
            Me.Close()
        End If
    End Sub

    Private Function IsValid() As Boolean
        Return Validation.IsEmpty(txtFirstName, "First Name") AndAlso
            Validation.IsString(txtFirstName, "First Name") AndAlso
            Validation.IsEmpty(txtLastName, "Last Name") AndAlso
            Validation.IsString(txtLastName, "Last Name") AndAlso
            Validation.IsEmpty(txtCarMake, "Car Make") AndAlso
            Validation.IsEmpty(txtCarModel, "Car Model") AndAlso
            Validation.IsEmpty(txtCarYear, "Car Year") AndAlso
            Validation.IsNumber(txtCarYear, "Car Year") AndAlso
            Validation.Is4digits(txtCarYear, "Car Year")
    End Function

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
End Class
