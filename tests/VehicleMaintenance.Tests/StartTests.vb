''' <summary>
''' Runs Program.Main against the emptied car table and expects the new-user form to open. It then
''' expects a welcome that shows the stored owner and car. It also checks that stored owners go
''' straight to the welcome, that bad new-user entries are rejected, and that DeleteAccount empties
''' both tables.
''' </summary>
Public Class StartTests
    Inherits ProgramTest

    ''' <summary>
    ''' Filled by the Welcome action with the greeting, the vehicle label and the car string it was
    ''' given.
    ''' </summary>
    Private welcomed As String()

    Private Sub ReadWelcomeAndExit()
        ' Exit ends the welcome so that Program.Main returns and the test can assert.
        user.OnOpen(Of Welcome)(Sub(form)
                                    welcomed = {form.lblUserMessage.Text, form.lblVehicleServiced.Text, form.strCarForService}
                                    form.btnExit.PerformClick()
                                End Sub)
    End Sub

    <Fact>
    Public Sub FirstStartStoresTheCarAndWelcomesTheOwner()
        user.OnOpen(Of NewUser)(Sub(form)
                                    form.txtFirstName.Text = "Jane"
                                    form.txtLastName.Text = "Doe"
                                    form.txtCarMake.Text = "Honda"
                                    form.txtCarModel.Text = "Civic"
                                    form.txtCarYear.Text = "2012"
                                    form.btnSubmit.PerformClick()
                                End Sub)
        ReadWelcomeAndExit()

        ' The constructor emptied the car table, so this start shows the new-user form first.
        Program.Main()

        ' The car string is built year, make, model.
        Assert.Equal({"Welcome Jane Doe", "Vehicle Serviced: 2012 Honda Civic", "2012 Honda Civic"}, welcomed)
        Assert.Equal({"Jane", "Doe", "Honda", "Civic", "2012"}, Rows("select FirstName, LastName, CarMake, CarModel, CarYear from car").Single())
        Assert.Empty(user.Messages)
    End Sub

    <Theory>
    <InlineData("", "Doe", "2012", "The First Name texbox cannot be blank. Please enter your First Name in the textbox.")>
    <InlineData("Jane", "42", "2012", "The Last Name textbox cannot be numeric. Please enter a string value in the textbox.")>
    <InlineData("Jane", "Doe", "20x2", "The Car Year textbox must be numeric. Please enter a numeric value in the textbox.")>
    <InlineData("Jane", "Doe", "212", "The Car Year textbox must be 4 digits long. Please enter a 4-digit value in the textbox. (Example: 2012)")>
    Public Sub NewUserRejectsABadEntryAndStoresNothing(first As String, last As String, year As String, message As String)
        Dim form As NewUser = user.Open(New NewUser())
        form.txtFirstName.Text = first
        form.txtLastName.Text = last
        form.txtCarMake.Text = "Honda"
        form.txtCarModel.Text = "Civic"
        form.txtCarYear.Text = year

        form.btnSubmit.PerformClick()

        Assert.Equal({message}, user.Messages)
        Assert.Empty(Rows("select * from car"))
        ' The form stays open for a corrected entry.
        Assert.True(form.Visible)
    End Sub

    <Fact>
    Public Sub ReturningStartWelcomesTheStoredOwner()
        ReadWelcomeAndExit()
        Dim car As New Car("Honda", "Civic", "2012", "Jane", "Doe")
        car.AddCarOwner()
        ' Cleared so the assertion reads only what the Main call's welcome showed.
        welcomed = Nothing

        Program.Main()

        Assert.Equal({"Welcome Jane Doe", "Vehicle Serviced: 2012 Honda Civic", "2012 Honda Civic"}, welcomed)
    End Sub

    <Fact>
    Public Sub DeleteAccountEmptiesBothTablesSoTheNextStartIsAFirstStart()
        ReadWelcomeAndExit()
        Dim car As New Car("Honda", "Civic", "2012", "Jane", "Doe")
        car.AddCarOwner()
        AirFilterChanged(42000, #3/14/2013#)

        Dim service As New Services()
        service.DeleteAccount()

        Assert.Equal({"ACCOUNT DELETED"}, user.Messages)
        Assert.Empty(Rows("select * from car"))
        Assert.Empty(Rows("select * from service"))
        ' With no car row left, IsNewUser reports a first start.
        Assert.True(New Car().IsNewUser())
    End Sub
End Class
