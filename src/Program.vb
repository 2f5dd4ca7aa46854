''' <summary>
''' Starts the program: a new user registers a car first, a returning one goes straight to Welcome.
''' </summary>
Module Program
    Sub Main()
        Dim owner As New Car()
        If owner.IsNewUser() Then
            Application.Run(New NewUser())
        Else
            owner.getCarOwner()
        End If
    End Sub
End Module
