''' <summary>
''' Fills the other-services form with a fixed mileage and date, ticks boxes or types descriptions,
''' and checks the messages together with the service rows that a submit leaves. One test drives the
''' per-group Select All and Clear buttons. Another confirms that answering No wipes the selections
''' but keeps the mileage and date.
''' </summary>
Public Class OtherServicesTests
    Inherits ProgramTest

    Private Function OpenForm() As OtherServices
        Dim form As OtherServices = user.Open(New OtherServices With {.strCar = "2012 Honda Civic"})
        ' Every row a submit stores carries this mileage and date, as the expected rows show.
        form.txtCurrentMiles.Text = "43000"
        form.txtDateServiced.Text = "04/02/2013"
        Return form
    End Function

    <Fact>
    Public Sub SubmittingStoresOneRowPerTickedBox()
        Dim form As OtherServices = OpenForm()
        form.chkFrontBrkPads.Checked = True
        form.chkWipers.Checked = True
        form.chkEngine.Checked = True
        form.chkOtherMech.Checked = True
        form.txtOtherDescMech.Text = "Timing belt"
        ' Answers the confirmation that comes before the per-service messages; Skip(1) drops it.
        user.Presses("Yes")

        form.btnSubmit.PerformClick()

        Assert.Equal({"FRONT BRAKE SERVICE SUBMITTED!", "WIPER BLADES SERVICE SUBMITTED!", "ENGINE SERVICE SUBMITTED!", "OTHER MECHANICAL SERVICE SUBMITTED!"}, user.Messages.Skip(1))
        ' Sorted by Description so the check does not depend on insert order; the Other mechanical
        ' row takes its description from the text box.
        Assert.Equal({New Object() {"Engine work done.", "Mechanical", 43000.0F, #4/2/2013#},
                      New Object() {"Front brake pads replaced.", "Wear And Tear", 43000.0F, #4/2/2013#},
                      New Object() {"Timing belt", "Mechanical", 43000.0F, #4/2/2013#},
                      New Object() {"Wiper blades replaced.", "Miscellaneous", 43000.0F, #4/2/2013#}},
                     Rows("select Description, ServiceType, ServMilage, DateServiced from service order by Description"))
        ' Only the day part is compared, so any time stored with TodayDate does not matter.
        Assert.Equal(Today, CDate(Rows("select TodayDate from service").First()(0)).Date)
    End Sub

    <Theory>
    <InlineData("", "", "Please make a service selection before submitting your information.")>
    <InlineData("chkOtherWT", "", "You must enter a brief Wear And Tear service description in the Other textbox when the Other checkbox is selected under the WEAR AND TEAR section.")>
    <InlineData("", "txtOtherDescMisc", "You have entered information in the Miscellaneous Other service description textbox, but didn't check the Other checkbox. Please check the Other checkbox or delete the text from the textbox.")>
    Public Sub AnIncompleteSelectionGivesItsMessageAndStoresNothing(ticked As String, described As String, message As String)
        Dim form As OtherServices = OpenForm()
        ' Find searches into child containers, because the boxes sit inside group boxes; empty
        ' names mean nothing is ticked or typed.
        If ticked <> "" Then DirectCast(form.Controls.Find(ticked, True).Single(), CheckBox).Checked = True
        If described <> "" Then form.Controls.Find(described, True).Single().Text = "Alignment"

        form.btnSubmit.PerformClick()

        Assert.Equal({message}, user.Messages)
        Assert.Empty(Rows("select * from service"))
    End Sub

    <Fact>
    Public Sub SelectAllAndClearWorkOnTheirOwnGroup()
        Dim form As OtherServices = OpenForm()
        ' Each tuple is a group's Select All button, its Clear button, its group box and its Other
        ' description box.
        Dim groups = {(form.btnSelectAllWT, form.btnClearWT, form.GrpWearTear, form.txtOtherDescWT),
                      (form.btnSelectAllMisc, form.btnClearMisc, form.GrpMiscellaneous, form.txtOtherDescMisc),
                      (form.btnSelectAllMech, form.btnClearMech, form.grpMechanical, form.txtOtherDescMech)}
        For Each group In groups
            Dim boxes As CheckBox() = group.Item3.Controls.OfType(Of CheckBox)().ToArray()
            group.Item1.PerformClick()
            Assert.All(boxes, Sub(box) Assert.True(box.Checked))
            ' The total ticked across all three groups equals this group's own count, so Select
            ' All touches no other group; this needs the previous group cleared at the end of its
            ' pass.
            Assert.Equal(boxes.Length, groups.Sum(Function(g) g.Item3.Controls.OfType(Of CheckBox)().Count(Function(box) box.Checked)))
            group.Item4.Text = "Alignment"
            group.Item2.PerformClick()
            Assert.All(boxes, Sub(box) Assert.False(box.Checked))
            ' Clear also empties the group's Other description.
            Assert.Equal("", group.Item4.Text)
        Next
    End Sub

    <Fact>
    Public Sub AnsweringNoClearsEveryTickAndDescription()
        Dim form As OtherServices = OpenForm()
        For Each selectAll As Button In {form.btnSelectAllWT, form.btnSelectAllMisc, form.btnSelectAllMech}
            selectAll.PerformClick()
        Next
        For Each description As TextBox In {form.txtOtherDescWT, form.txtOtherDescMisc, form.txtOtherDescMech}
            description.Text = "Alignment"
        Next
        user.Presses("No")

        form.btnSubmit.PerformClick()

        Assert.DoesNotContain(form.Controls.OfType(Of GroupBox)().SelectMany(Function(group) group.Controls.OfType(Of CheckBox)()), Function(box) box.Checked)
        Assert.Equal({"", "", ""}, {form.txtOtherDescWT.Text, form.txtOtherDescMisc.Text, form.txtOtherDescMech.Text})
        ' Mileage and date survive the No answer.
        Assert.Equal({"43000", "04/02/2013"}, {form.txtCurrentMiles.Text, form.txtDateServiced.Text})
        Assert.Empty(Rows("select * from service"))
    End Sub
End Class
