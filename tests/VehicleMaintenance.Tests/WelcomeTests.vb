''' <summary>
''' Opens the welcome form for a fixed car and clicks each service button in turn. Each opened form
''' is recorded with its Modal flag and car label and then closed, so the click can return. Exit is
''' clicked last.
''' </summary>
Public Class WelcomeTests
    Inherits ProgramTest

    <Fact>
    Public Sub EachButtonOpensItsFormModalWithTheCarAndExitCloses()
        Dim shown As New List(Of String)
        user.OnOpen(Of AirFilter)(Sub(form)
                                      shown.Add(form.Modal & " " & form.lblCarModel.Text)
                                      form.Close()
                                  End Sub)
        user.OnOpen(Of Oil)(Sub(form)
                                shown.Add(form.Modal & " " & form.lblCarModel.Text)
                                form.Close()
                            End Sub)
        user.OnOpen(Of OtherServices)(Sub(form)
                                          shown.Add(form.Modal & " " & form.lblCarModel.Text)
                                          form.Close()
                                      End Sub)
        Dim welcome As Welcome = user.Open(New Welcome With {.strCarForService = "2012 Honda Civic"})

        welcome.btnFilter.PerformClick()
        welcome.btnOil.PerformClick()
        welcome.btnServices.PerformClick()
        welcome.btnExit.PerformClick()

        ' The oil and air filter labels prefix the car with For Your, and the other-services label
        ' shows the car alone.
        Assert.Equal({"True For Your 2012 Honda Civic", "True For Your 2012 Honda Civic", "True 2012 Honda Civic"}, shown)
        Assert.False(welcome.Visible)
    End Sub
End Class
