Imports System.Configuration
Imports System.Data.SqlClient
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Plays the user for one test: records the text of each MessageBox and presses the next of the
''' buttons it was told (OK when none is left), and hands each other window that opens to the
''' test's action for that form, failing the test if the action throws. Both run from the
''' window's own message queue, so a dialog that an action opens is answered too.
''' </summary>
Public Class User
    Implements IDisposable
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly buttons As New Queue(Of String)
    Private ReadOnly actions As New Dictionary(Of Type, Action(Of Form))
    Private ReadOnly handled As New HashSet(Of Form)
    Private ReadOnly opened As New List(Of Form)
    Private ReadOnly failures As New List(Of Exception)
    Private WithEvents poll As New Timer With {.Interval = 20}

    Public Sub New()
        poll.Start()
    End Sub

    Public Sub Presses(ParamArray names As String())
        For Each name As String In names
            buttons.Enqueue(name)
        Next
    End Sub

    Public Sub OnOpen(Of T As Form)(action As Action(Of T))
        actions(GetType(T)) = Sub(form) action(DirectCast(form, T))
    End Sub

    ''' <summary>
    ''' Shows a form as the program would, firing its Load; it is closed when the test ends.
    ''' </summary>
    Public Function Open(Of T As Form)(form As T) As T
        opened.Add(form)
        form.Show()
        Return form
    End Function

    Private Sub poll_Tick(sender As Object, e As EventArgs) Handles poll.Tick
        For Each form As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If handled.Contains(form) OrElse Not form.Visible Then Continue For
            If form.GetType().Name = "MessageBoxForm" Then
                handled.Add(form)
                Messages.Add(CStr(form.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form)))
                Dim name As String = If(buttons.Count > 0, buttons.Dequeue(), "OK")
                Dim button As Button = form.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = name)
                form.BeginInvoke(New Action(Sub() If button Is Nothing Then form.Close() Else button.PerformClick()))
            ElseIf actions.ContainsKey(form.GetType()) Then
                handled.Add(form)
                Dim action As Action(Of Form) = actions(form.GetType())
                form.BeginInvoke(New Action(Sub()
                                                Try
                                                    action(form)
                                                Catch ex As Exception
                                                    failures.Add(ex)
                                                    form.Close()
                                                End Try
                                            End Sub))
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each form As Form In opened
            form.Dispose()
        Next
        poll.Dispose()
        If failures.Count > 0 Then Throw New AggregateException(failures)
    End Sub
End Class

''' <summary>
''' Each test starts on an empty database, with a User to answer the program's windows.
''' </summary>
Public MustInherit Class ProgramTest
    Implements IDisposable
    Private Shared ReadOnly connectionString As String = ConfigurationManager.ConnectionStrings("VehicleMaintPro").ConnectionString
    Protected ReadOnly user As New User()

    Protected Sub New()
        Rows("delete from service")
        Rows("delete from car")
    End Sub

    ''' <summary>
    ''' Reads the database beside the program, to see what it stored; values go in as @p0, @p1, ...
    ''' </summary>
    Protected Shared Function Rows(sql As String, ParamArray values As Object()) As List(Of Object())
        Using connection As New SqlConnection(connectionString), command As New SqlCommand(sql, connection)
            For i As Integer = 0 To values.Length - 1
                command.Parameters.AddWithValue("@p" & i, values(i))
            Next
            connection.Open()
            Dim result As New List(Of Object())
            Using reader As SqlDataReader = command.ExecuteReader()
                While reader.Read()
                    Dim row(reader.FieldCount - 1) As Object
                    reader.GetValues(row)
                    result.Add(row)
                End While
            End Using
            Return result
        End Using
    End Function

    ''' <summary>
    ''' Records services through the program's own methods, their messages answered and forgotten.
    ''' </summary>
    Protected Sub AirFilterChanged(miles As Single, day As Date)
        Dim service As New Services()
        service.ChangeAirFilter(miles, day, Today)
        user.Messages.Clear()
    End Sub

    Protected Sub OilChanged(miles As Single, day As Date)
        Dim service As New Services()
        service.ChangeOil(miles, day, Today)
        user.Messages.Clear()
    End Sub

    Protected Sub Serviced(miles As Single, day As Date, submit As Action(Of Services), Optional description As String = "")
        submit(New Services(miles, day, description, description, description))
        user.Messages.Clear()
    End Sub

    ''' <summary>
    ''' Tabs out of a box as a user does, which fires its Validating.
    ''' </summary>
    Protected Shared Sub TabOut(box As Control, nextBox As Control)
        box.Focus()
        nextBox.Focus()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        user.Dispose()
    End Sub
End Class
