''' <summary>
''' Drives the oil form, the oil checker and the Services reminder against the emptied database,
''' seeding changes through OilChanged and faking a stored check by updating the service rows
''' directly. Answers to the program's MessageBoxes are queued with user.Presses before the window
''' that asks is opened, because the prompts appear during Load and are answered from the poll
''' timer. user.Messages then holds each box's text in the order shown. Most tests read the result
''' back from both the form's controls and the service table through Rows.
''' </summary>
Public Class OilTests
    Inherits ProgramTest

    ''' <summary>
    ''' The reminder expected when oil changes exist but no level check has been stored for them.
    ''' </summary>
    Private Const NeverChecked As String = "Your oil has never been checked and reported for this vehicle." & vbCrLf & "Please check at your earliest convenience."

    Private Function OpenForm() As Oil
        ' Open shows the form, so its Load runs here, after strCar is set and with any queued
        ' answers already in place.
        Return user.Open(New Oil With {.strCar = "2012 Honda Civic"})
    End Function

    <Fact>
    Public Sub FormShowsTheLastChangeAndAsksAboutTheOilLevel()
        OilChanged(40000, #1/10/2012#)
        OilChanged(45000, #6/3/2013#)
        ' Answers the check prompt raised during Load; No leads on to the reminder.
        user.Presses("No")

        Dim form As Oil = OpenForm()

        ' The miles label names the newest change, 45000, not the earlier one at 40000.
        Assert.Equal({CStr(Today), "Last date oil changed at 45000 miles:", CStr(#6/3/2013#)}, {form.lblDate.Text, form.lblMiles.Text, form.lblLastDateOilChanged.Text})
        ' All Years comes first, then each year that has a change, 2012 and 2013 here.
        Assert.Equal({"All Years", "2012", "2013"}, form.cboTotalOilChangeYR.Items.Cast(Of String)())
        Assert.Equal({"Have you checked your oil today?", NeverChecked}, user.Messages)
    End Sub

    <Fact>
    Public Sub AnsweringYesOpensTheOilChecker()
        OilChanged(40000, #1/10/2013#)
        Dim checkerWasModal As Boolean
        ' Yes opens the checker modally, so this action must close it; otherwise the modal loop
        ' would not return and OpenForm would never finish.
        user.OnOpen(Of OilChecker)(Sub(checker)
                                       checkerWasModal = checker.Modal
                                       checker.btnClose.PerformClick()
                                   End Sub)
        user.Presses("Yes")

        OpenForm()

        Assert.True(checkerWasModal)
        ' Only the prompt is recorded, so closing the checker without submitting shows no
        ' reminder.
        Assert.Equal({"Have you checked your oil today?"}, user.Messages)
    End Sub

    <Theory>
    <InlineData("FULL", 3, "Your oil level was FULL when it was last checked on {0}." & vbCrLf & "Please check your oil level in 11 days.")>
    <InlineData("FULL", 15, "Please check your oil level as soon as possible because it's been" & vbCrLf & " past 2 weeks since it was last checked.")>
    <InlineData("HALF FULL", 2, "Your oil level was HALF FULL when it was last checked on {0}." & vbCrLf & "Please check your oil level in 5 days.")>
    <InlineData("HALF FULL", 8, "Your oil level was HALF FULL when it was last checked and it's been over a week since it was checked. " & vbCrLf & "Please check it as soon as possible.")>
    <InlineData("ADD A QUART", 1, "Your last oil level indicated that you needed to ADD A QUART." & vbCrLf & "If you didn't add a quart please do so now.")>
    Public Sub TheReminderFollowsTheLastLevelAndItsAge(level As String, daysAgo As Integer, message As String)
        OilChanged(40000, #1/10/2013#)
        ' Every service row gets the level and a check date daysAgo before today; OilChanged left
        ' exactly one row.
        Rows("update service set OilLevel = @p0, OilCheckDate = @p1", level, Today.AddDays(-daysAgo))

        Dim service As New Services()
        service.LastCheckAndOilLevel()

        ' FULL checked 3 days ago gives 14 - 3 = 11 days and HALF FULL 2 days ago gives 7 - 2 = 5;
        ' past 14 and 7 days the wording changes, and String.Format leaves texts without {0}
        ' unchanged.
        Assert.Equal({String.Format(message, CStr(Today.AddDays(-daysAgo)))}, user.Messages)
    End Sub

    <Fact>
    Public Sub AServiceRecordedAfterTheCheckKeepsItsReminder()
        OilChanged(40000, #1/10/2013#)
        Rows("update service set OilLevel = 'FULL', OilCheckDate = @p0", Today.AddDays(-3))
        ' The later wipers row carries no oil level, yet the expected reminder still comes from
        ' the FULL check on the earlier row.
        Serviced(41000, #2/1/2013#, Sub(service) service.SubmitWipersService())

        Dim services As New Services()
        services.LastCheckAndOilLevel()

        Assert.Equal({"Your oil level was FULL when it was last checked on " & CStr(Today.AddDays(-3)) & "." & vbCrLf & "Please check your oil level in 11 days."}, user.Messages)
    End Sub

    <Fact>
    Public Sub RecordingAChangeStoresOneRowAndTellsTheNextChange()
        Dim form As Oil = OpenForm()
        form.txtCurrentMiles.Text = "40000"
        form.txtDateOilChanged.Text = "01/31/2013"
        ' Queued for the confirmation the button raises; Skip(1) below drops that first message.
        user.Presses("Yes")

        form.btnChangingOilNow.PerformClick()

        ' 45000 is the 40000 entered plus 5000.
        Assert.Equal({"Records inserted into SERVICE table: 1",
                      " Your next Oil Change will be at 45000 or on " & CStr(#6/30/2013#) & ", which ever comes first."}, user.Messages.Skip(1))
        ' Exactly one row; the mileage reads back as a Single and the typed text as a Date.
        Assert.Equal({40000.0F, #1/31/2013#}, Rows("select OilMilage, DateOilChanged from service").Single())
    End Sub

    <Fact>
    Public Sub ANegativeMileageIsRejectedAndNothingStored()
        Dim form As Oil = OpenForm()
        form.txtCurrentMiles.Text = "-5"
        form.txtDateOilChanged.Text = "01/31/2013"

        ' The mileage check runs before any insert, so the table stays empty.
        form.btnChangingOilNow.PerformClick()

        Assert.Equal({"The Current Miles textbox cannot be equal to or less than zero."}, user.Messages)
        Assert.Empty(Rows("select * from service"))
    End Sub

    <Fact>
    Public Sub PickingAYearOrAllYearsCountsTheChanges()
        OilChanged(40000, #1/10/2012#)
        OilChanged(45000, #6/3/2013#)
        OilChanged(50000, #11/9/2013#)
        user.Presses("No")
        Dim form As Oil = OpenForm()

        form.cboTotalOilChangeYR.SelectedItem = "2013"
        ' The label is read after tabbing out, which fires the box's Validating.
        TabOut(form.cboTotalOilChangeYR, form.txtCurrentMiles)
        ' 2013 holds the changes at 45000 and 50000, so 2 of the 3.
        Assert.Equal("Your Oil Has Been Changed 2 Time(s)" & vbNewLine & "In The Year 2013.", form.lblTotalYrsOilChanged.Text)

        form.cboTotalOilChangeYR.SelectedItem = "All Years"
        TabOut(form.cboTotalOilChangeYR, form.txtCurrentMiles)
        Assert.Equal("Your Oil Has Been Changed 3 Time(s)" & vbNewLine & "Since You've Owned Your Vehicle.", form.lblTotalYrsOilChanged.Text)
    End Sub

    <Fact>
    Public Sub WithNoChangesTheCountSaysNeverChangedAndNoPickAsksForAYear()
        Dim form As Oil = OpenForm()

        form.cboTotalOilChangeYR.SelectedItem = "All Years"
        TabOut(form.cboTotalOilChangeYR, form.txtCurrentMiles)
        ' No item picked at all; this validation gives the only message while the label keeps the
        ' All Years result.
        form.cboTotalOilChangeYR.SelectedIndex = -1
        TabOut(form.cboTotalOilChangeYR, form.txtCurrentMiles)

        Assert.Equal("Your Oil Has Never Been Changed.", form.lblTotalYrsOilChanged.Text)
        Assert.StartsWith("You selected the drop down box for number of times your oil has been changed ", user.Messages.Single())
    End Sub

    <Fact>
    Public Sub CheckingTheLevelStoresItSoTheNextOilFormDoesNotAsk()
        OilChanged(40000, #1/10/2013#)
        ' Shown directly rather than from the oil form, so it is not modal here.
        Dim checker As OilChecker = user.Open(New OilChecker())
        checker.radFull.Checked = True

        checker.btnSubmit.PerformClick()

        Assert.Equal({"Oil level of FULL has been inserted into the database on: " & CStr(Today) & vbCrLf & vbCrLf & "Please check your oil again in 2 WEEKS."}, user.Messages)
        ' The level and today's date land on the one row OilChanged made instead of a new row.
        Assert.Equal({"FULL", Today}, Rows("select OilLevel, OilCheckDate from service").Single())
        user.Messages.Clear()
        ' With a check dated today, the form opens without the prompt.
        OpenForm()
        Assert.Empty(user.Messages)
    End Sub

    <Fact>
    Public Sub UnderADayFirstCultureTheCheckIsStoredForToday()
        OilChanged(40000, #1/10/2013#)
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' en-GB writes the day before the month; the stored check date must still equal today.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
        Try
            Dim checker As OilChecker = user.Open(New OilChecker())
            checker.radFull.Checked = True
            checker.btnSubmit.PerformClick()
        Finally
            ' Restored even if the click throws, because later tests run on the same thread
            ' culture.
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try

        Assert.Equal({"FULL", Today}, Rows("select OilLevel, OilCheckDate from service").Single())
    End Sub

    <Theory>
    <InlineData("radHalf", "HALF FULL", "Please check your oil again in 1 WEEK.")>
    <InlineData("radAdd", "ADD A QUART", "Please Add 1 quart of oil to your vehicle.")>
    Public Sub TheOtherLevelsAreStoredWithTheirAdvice(radio As String, level As String, advice As String)
        OilChanged(40000, #1/10/2013#)
        Dim checker As OilChecker = user.Open(New OilChecker())
        ' Controls(name) finds the radio by Name among the form's direct children.
        DirectCast(checker.Controls(radio), RadioButton).Checked = True

        checker.btnSubmit.PerformClick()

        Assert.Equal({"Oil level of " & level & " has been inserted into the database on: " & CStr(Today) & vbCrLf & vbCrLf & advice}, user.Messages)
        Assert.Equal({level, Today}, Rows("select OilLevel, OilCheckDate from service").Single())
    End Sub

    <Fact>
    Public Sub SubmittingWithNoLevelPickedAsksForOne()
        OilChanged(40000, #1/10/2013#)
        Dim checker As OilChecker = user.Open(New OilChecker())
        ' showing the form focuses, and so checks, the first radio button
        checker.radFull.Checked = False

        checker.btnSubmit.PerformClick()

        Assert.Equal({"Please make an oil level selection before clicking the Submit button."}, user.Messages)
        ' The row keeps the single-space level it had after OilChanged.
        Assert.Equal({" "}, Rows("select OilLevel from service").Single())
    End Sub
End Class
