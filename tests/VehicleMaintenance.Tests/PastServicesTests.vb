''' <summary>
''' Seeds services of all three kinds through the shared helpers, then opens the past-services
''' window from the other-services form and reads what each Show button lists. When a kind has no
''' rows, the test expects a message instead of list lines.
''' </summary>
Public Class PastServicesTests
    Inherits ProgramTest

    Private Shared Function Line(description As String, miles As String, dateLabel As String, day As Date, type As String) As String
        ' Rebuilds one list line exactly, spacing included, with the date written in the current
        ' culture.
        Return "DESCRIPTION:  " & description & "       MILAGE ON CAR:  " & miles & "      " & dateLabel & ":  " & CStr(day) & "    SERVICE TYPE:  " & type
    End Function

    <Fact>
    Public Sub ShowPastServicesListsEachKindNewestFirstAndClearEmptiesIt()
        AirFilterChanged(42000, #3/14/2012#)
        AirFilterChanged(57000, #12/4/2013#)
        OilChanged(40000, #1/10/2013#)
        Serviced(43000, #4/2/2013#, Sub(service) service.SubmitWipersService())
        Serviced(44000, #5/2/2013#, Sub(service) service.SubmitFrontTireService())
        Serviced(46000, #7/2/2013#, Sub(service) service.SubmitOtherWTService(), "Alignment")
        ' Recorded after the 46000 alignment, and the only mechanical row.
        Serviced(45000, #6/2/2013#, Sub(service) service.SubmitEngineService())
        Dim lists As New List(Of String())
        ' The window opens modally from the button, so this action reads every list, clears Wear
        ' And Tear and exits to let the click return.
        user.OnOpen(Of PastServices)(Sub(form)
                                         form.btnShowMisc.PerformClick()
                                         form.btnShowWT.PerformClick()
                                         form.btnShowMech.PerformClick()
                                         For Each list As ListBox In {form.lstServiceMisc, form.lstServiceWT, form.lstServiceMech}
                                             lists.Add(list.Items.Cast(Of String)().ToArray())
                                         Next
                                         form.btnClearWT.PerformClick()
                                         lists.Add(form.lstServiceWT.Items.Cast(Of String)().ToArray())
                                         form.btnExit.PerformClick()
                                     End Sub)
        Dim other As OtherServices = user.Open(New OtherServices With {.strCar = "2012 Honda Civic"})

        other.btnListService.PerformClick()

        Const AirFilterDate As String = "DATE AIR FILTER CHANGED"
        ' Air filters come newest first, with a vbCrLf item before the oil line and another before
        ' the wipers line; the test expects all three kinds to carry the air filter date label.
        Assert.Equal({Line("Air filter changed.    ", "57,000", AirFilterDate, #12/4/2013#, "Miscellaneous"),
                      Line("Air filter changed.    ", "42,000", AirFilterDate, #3/14/2012#, "Miscellaneous"),
                      vbCrLf,
                      Line("Oil changed.", "40,000", AirFilterDate, #1/10/2013#, "Miscellaneous"),
                      vbCrLf,
                      Line("Wiper blades replaced. ", "43,000", AirFilterDate, #4/2/2013#, "Miscellaneous")}, lists(0))
        Assert.Equal({Line("Alignment      ", "46,000", "DATE SERVICED", #7/2/2013#, "Wear And Tear"),
                      Line("Front tires replaced.", "44,000", "DATE SERVICED", #5/2/2013#, "Wear And Tear")}, lists(1))
        Assert.Equal({Line("Engine work done. ", "45,000", "DATE SERVICED", #6/2/2013#, "Mechanical")}, lists(2))
        ' Captured after the Wear And Tear Clear.
        Assert.Empty(lists(3))
        Assert.Empty(user.Messages)
    End Sub

    <Fact>
    Public Sub AnEmptyKindSaysNoWorkWasDone()
        Dim form As PastServices = user.Open(New PastServices())

        form.btnShowMisc.PerformClick()
        form.btnShowWT.PerformClick()
        form.btnShowMech.PerformClick()

        ' One message per button, in the order they were clicked.
        Assert.Equal({"There Hasn't Been Any Miscellaneous Work Done On Your Vehicle.",
                      "There Hasn't Been Any Wear And Tear Work Done On Your Vehicle.",
                      "There Hasn't Been Any Mechancial Work Done On Your Vehicle."}, user.Messages)
    End Sub
End Class
