''' <summary>
''' Tests of the AirFilter form, each starting from an empty service table or from changes seeded
''' through ProgramTest's helpers, then opening the form for one car and filling its boxes, clicking
''' or tabbing as a user would. Where a question is expected, user.Presses gives the answer before
''' the click. The checks then read user.Messages, the form's labels and the service table through
''' Rows. Expected dates are built with CStr, so they follow the current culture's text form, just
''' as the form's labels do.
''' </summary>
Public Class AirFilterTests
    Inherits ProgramTest

    Private Function OpenForm() As AirFilter
        Return user.Open(New AirFilter With {.strCar = "2012 Honda Civic"})
    End Function

    ''' <summary>
    ''' There are three changes over two years: one in 2012 and two in 2013. The latest is 57000
    ''' miles on 4 Dec 2013, which the label checks expect.
    ''' </summary>
    Private Sub ChangedIn2012And2013()
        AirFilterChanged(42000, #3/14/2012#)
        AirFilterChanged(50000, #6/20/2013#)
        AirFilterChanged(57000, #12/4/2013#)
    End Sub

    <Fact>
    Public Sub FormShowsTheLastChangeAndTheYearsWithChanges()
        ChangedIn2012And2013()

        Dim form As AirFilter = OpenForm()

        Assert.Equal(CStr(Today), form.lblDate.Text)
        Assert.Equal("Last date air filter changed at 57000 miles:", form.lblMiles.Text)
        Assert.Equal(CStr(#12/4/2013#), form.lblLastDateFilterChanged.Text)
        ' Years come out in ascending order with All Years first, and 2013 shows once even though
        ' two changes fall in it.
        Assert.Equal({"All Years", "2012", "2013"}, form.cboTotalAFChangeYR.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub RecordingAChangeStoresOneRowAndTellsTheNextChange()
        Dim form As AirFilter = OpenForm()
        form.txtCurrentMiles.Text = "42000"
        form.txtDateAirFilterChanged.Text = "05/31/2013 3:20 PM"
        user.Presses("Yes")

        form.btnChangingAFNow.PerformClick()

        ' The first message, the one answered by Presses, is skipped. The next change is expected
        ' at 42000 + 15000 = 57000 miles. By date it is 31 May 2013 plus nine months; there is no
        ' 31 Feb, so it falls on 28 Feb 2014.
        Assert.Equal({"Records Inserted into SERVICE table: 1",
                      " Your next Air Filter Change will be at 57000 or on " & CStr(#2/28/2014#) & ", which ever comes first."}, user.Messages.Skip(1))
        ' The 3:20 PM typed with the date is not kept: DateAFChanged equals midnight of 31 May,
        ' and the mileage comes back as a Single.
        Assert.Equal({42000.0F, #5/31/2013#, Today}, Rows("select AirFilterMilage, DateAFChanged, TodayDate from service").Single())
        Assert.False(form.btnChangingAFNow.Enabled)
    End Sub

    <Fact>
    Public Sub AMileageBeyondTheIntegerRangeIsStored()
        Dim form As AirFilter = OpenForm()
        form.txtCurrentMiles.Text = "99999999999"
        form.txtDateAirFilterChanged.Text = "03/14/2013"
        user.Presses("Yes")

        form.btnChangingAFNow.PerformClick()

        ' 99999999999 is past Int32's 2147483647. It comes back as a Single equal to the literal
        ' rounded the same way.
        Assert.Equal(99999999999.0F, Rows("select AirFilterMilage from service").Single()(0))
    End Sub

    <Fact>
    Public Sub ADateBeforeTheServersRangeIsReportedAndTheNextChangeStillShown()
        Dim form As AirFilter = OpenForm()
        form.txtCurrentMiles.Text = "42000"
        ' Year 201 lies before 1 Jan 1753, the first day SqlDateTime accepts, so the insert fails
        ' with its overflow message and stores no row. The next-change message still follows.
        form.txtDateAirFilterChanged.Text = "05/31/201"
        user.Presses("Yes")

        form.btnChangingAFNow.PerformClick()

        Assert.StartsWith("SqlDateTime overflow.", user.Messages(1))
        Assert.StartsWith(" Your next Air Filter Change will be at ", user.Messages(2))
        Assert.Empty(Rows("select * from service"))
    End Sub

    <Fact>
    Public Sub AnsweringNoClearsBothBoxesAndStoresNothing()
        Dim form As AirFilter = OpenForm()
        form.txtCurrentMiles.Text = "42000"
        form.txtDateAirFilterChanged.Text = "03/14/2013"
        user.Presses("No")

        form.btnChangingAFNow.PerformClick()

        Assert.Equal({"", ""}, {form.txtCurrentMiles.Text, form.txtDateAirFilterChanged.Text})
        Assert.Empty(Rows("select * from service"))
    End Sub

    <Theory>
    <InlineData("", "03/14/2013", "The Current Miles texbox cannot be blank. Please enter your Current Miles in the textbox.")>
    <InlineData("42k", "03/14/2013", "The Current Miles textbox must be numeric. Please enter a numeric value in the textbox.")>
    <InlineData("0", "03/14/2013", "The Current Miles textbox cannot be equal to or less than zero.")>
    <InlineData("42000", "someday", "The Date Air Filter Changed textbox must be a date value.")>
    Public Sub ABadEntryGivesValidationsMessageAndStoresNothing(miles As String, day As String, message As String)
        Dim form As AirFilter = OpenForm()
        form.txtCurrentMiles.Text = miles
        form.txtDateAirFilterChanged.Text = day

        form.btnChangingAFNow.PerformClick()

        ' Only the validation message appears; no question is asked, so no answer is given before
        ' the click.
        Assert.Equal({message}, user.Messages)
        Assert.Empty(Rows("select * from service"))
    End Sub

    <Fact>
    Public Sub PickingAYearCountsItsChanges()
        ChangedIn2012And2013()
        Dim form As AirFilter = OpenForm()

        form.cboTotalAFChangeYR.SelectedItem = "2013"
        TabOut(form.cboTotalAFChangeYR, form.txtCurrentMiles)

        Assert.Equal("Your Air Filter Has Been Changed 2 Time(s)" & vbNewLine & "In The Year 2013.", form.lblTotalYrsAFChanged.Text)
    End Sub

    <Fact>
    Public Sub AllYearsCountsEveryChangeAndNoPickAsksForAYear()
        ChangedIn2012And2013()
        Dim form As AirFilter = OpenForm()

        form.cboTotalAFChangeYR.SelectedItem = "All Years"
        TabOut(form.cboTotalAFChangeYR, form.txtCurrentMiles)
        Assert.Equal("Your Air Filter Has Been Changed 3 Time(s)" & vbNewLine & "Since You've Owned Your Vehicle.", form.lblTotalYrsAFChanged.Text)

        ' Index -1 leaves no year picked; this gives exactly one message instead of a count.
        form.cboTotalAFChangeYR.SelectedIndex = -1
        TabOut(form.cboTotalAFChangeYR, form.txtCurrentMiles)
        Assert.StartsWith("You selected the drop down box for number of times your air filter has been changed for that year, but you didn't select a year.", user.Messages.Single())
    End Sub

    <Fact>
    Public Sub WithNoChangesTheCountSaysNeverChanged()
        ' Only an oil change exists, so there is no air filter change to show or count.
        OilChanged(40000, #1/10/2013#)
        Dim form As AirFilter = OpenForm()

        form.cboTotalAFChangeYR.SelectedItem = "All Years"
        TabOut(form.cboTotalAFChangeYR, form.txtCurrentMiles)

        Assert.Equal({"", ""}, {form.lblMiles.Text, form.lblLastDateFilterChanged.Text})
        Assert.Equal("Your Air Filter Has Never Been Changed.", form.lblTotalYrsAFChanged.Text)
    End Sub
End Class
