' Menu form that opens the service dialogs. Each button copies strCarForService into the dialog's
' strCar field, shows the dialog modally and disposes it after it closes. On load it plays a
' welcome sound from a resources folder located relative to the running executable.
Imports System.IO
Public Class Welcome
    Public strCarForService As String

    Private Sub btnFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilter.Click
        Dim filter As New AirFilter()
        filter.strCar = strCarForService
        ' ShowDialog blocks until the dialog closes, and a modally shown form is not disposed when
        ' it closes, so Dispose is called explicitly.
        filter.ShowDialog()
        filter.Dispose()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnServices_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnServices.Click
        Dim other As New OtherServices()
        other.strCar = strCarForService
        other.ShowDialog()
        other.Dispose()
    End Sub

    Private Sub btnOil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOil.Click
        Dim oilForm As New Oil()
        oilForm.strCar = strCarForService
        oilForm.ShowDialog()
        oilForm.Dispose()
    End Sub

    Private Sub Welcome_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim currentFolderForProject As String
        If System.Diagnostics.Debugger.IsAttached Then
            ' Under the debugger the executable runs from a build folder two levels below the
            ' project, such as bin\Debug, so going up twice reaches the project's resources
            ' folder.
            currentFolderForProject = Path.GetFullPath(Application.StartupPath & "\..\..\resources\")
        Else
            currentFolderForProject = Application.StartupPath & "\resources\"
        End If
        My.Computer.Audio.Play(currentFolderForProject & "welcome.wav")
    End Sub
End Class
