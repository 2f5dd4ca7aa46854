' Holds one car with its owner's first and last name, and uses the database named by the
' VehicleMaintPro connection string to count, insert and read rows of the car table. A caller can
' use IsNewUser's row count to choose between AddCarOwner, which stores the current property
' values, and getCarOwner, which reads a stored owner back. All three methods share one connection
' object that each call opens and closes itself. The two latter methods catch database errors,
' record them in public flags and open the Welcome dialog only when those flags allow it.
Imports System.Data.SqlClient
Public Class Car
    ' fields
    Private vehicleMaint As String = ConfigurationManager.ConnectionStrings("VehicleMaintPro").ConnectionString
    Private m_CarMake As String
    Private m_CarModel As String
    Private m_CarYear As String
    Private m_CarOwnerFirst As String
    Private m_CarOwnerLast As String
    Public strCarForReturnService As String
    Public Property CarMake As String
        ' used to get info
        Get
            Return m_CarMake
        End Get
        ' used to set info
        Set(ByVal value As String)
            m_CarMake = value
        End Set
    End Property
    Public Property CarModel As String
        Get
            Return m_CarModel
        End Get
        Set(ByVal value As String)
            m_CarModel = value
        End Set
    End Property
    Public Property CarYear As String
        Get
            Return m_CarYear
        End Get
        Set(ByVal value As String)
            m_CarYear = value
        End Set
    End Property
    Public Property CarOwnerFirst As String
        Get
            Return m_CarOwnerFirst
        End Get
        Set(ByVal value As String)
            m_CarOwnerFirst = value
        End Set
    End Property
    Public Property CarOwnerLast As String
        Get
            Return m_CarOwnerLast
        End Get
        Set(ByVal value As String)
            m_CarOwnerLast = value
        End Set
    End Property

    ' create database connection
    Private myConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(vehicleMaint)

    ' public variables
    Public sucessfulAdd As Boolean = True
    ''' <summary>
    ''' Starts True and is set to False by getCarOwner when its query throws. Nothing here sets it
    ''' back, so after one failure on an instance, later getCarOwner calls on that instance never
    ''' show Welcome.
    ''' </summary>
    Public verifyQuery As Boolean = True
    ''' <summary>
    ''' getCarOwner reads this flag but nothing in this class sets it, so it blocks the Welcome
    ''' dialog only if a caller sets it to True.
    ''' </summary>
    Public verifyNullQuery As Boolean = False

    ' constructor used w/o parameters
    Public Sub New()
    End Sub

    ' constructor used to set the car and owner information
    Public Sub New(ByVal newCarMake As String,
                   ByVal newCarModel As String,
                   ByVal newCarYear As String,
                   ByVal newCarOwnerFirst As String,
                   ByVal newCarOwnerLast As String)
        CarMake = newCarMake
        CarModel = newCarModel
        CarYear = newCarYear
        CarOwnerFirst = newCarOwnerFirst
        CarOwnerLast = newCarOwnerLast
    End Sub

    ' methods
    Public Function IsNewUser() As Boolean
        ' Opened before the Try, so if Open throws, the Finally does not run and the error goes
        ' straight to the caller.
        myConnection.Open()
        Dim intCarCount As Integer
        Try
            Dim strSQL As String
            ' count(*) returns one row with one column, so the loop below runs once. intCarCount
            ' starts at 0 if no row is read.
            strSQL = "select count(*) from car"
            Dim myCommand As SqlCommand = New SqlCommand(strSQL, myConnection)
            myCommand.CommandType = CommandType.Text
            Dim dataReader As SqlDataReader
            dataReader = myCommand.ExecuteReader()
            While dataReader.Read()
                intCarCount = CInt(dataReader(0))
            End While
            dataReader.Close()
        Finally
            ' A failed query still closes the connection and its reader before the error goes on.
            myConnection.Close()
        End Try
        ' test count query for returned recordset variable count
        If intCarCount = 0 Then
            ' No rows in the car table means no owner has been stored yet, so the caller is told
            ' to treat the user as new.
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Inserts the values held in the fields, not arguments, so the properties or the five-argument
    ''' constructor must set them before this is called.
    ''' </summary>
    Public Sub AddCarOwner()
        myConnection.Open()
        Try
            ' attempt to enter new car owner into car table of database
            Dim strSQL As String = "insert into car(FirstName,LastName,CarMake,CarModel,CarYear) values(@FirstName,@LastName,@CarMake,@CarModel,@CarYear)"
            Dim myCommand As SqlCommand = New SqlCommand(strSQL, myConnection)
            ' Each value travels as a named parameter apart from the SQL text, so quotes or other
            ' characters in a name cannot change the statement.
            Dim paramFirstName As SqlParameter = New SqlParameter
            paramFirstName.ParameterName = "@FirstName"
            paramFirstName.Value = m_CarOwnerFirst
            myCommand.Parameters.Add(paramFirstName)
            Dim paramLastName As SqlParameter = New SqlParameter
            paramLastName.ParameterName = "@LastName"
            paramLastName.Value = m_CarOwnerLast
            myCommand.Parameters.Add(paramLastName)
            Dim paramCarMake As SqlParameter = New SqlParameter
            paramCarMake.ParameterName = "@CarMake"
            paramCarMake.Value = m_CarMake
            myCommand.Parameters.Add(paramCarMake)
            Dim paramCarModel As SqlParameter = New SqlParameter
            paramCarModel.ParameterName = "@CarModel"
            paramCarModel.Value = m_CarModel
            myCommand.Parameters.Add(paramCarModel)
            Dim paramCarYear As SqlParameter = New SqlParameter
            paramCarYear.ParameterName = "@CarYear"
            paramCarYear.Value = m_CarYear
            myCommand.Parameters.Add(paramCarYear)
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
            ' The error is shown and recorded here, not rethrown, so callers learn of a failed
            ' insert only through sucessfulAdd. Nothing in this class resets it to True.
            sucessfulAdd = False
            MessageBox.Show("Problems inserting car information into the car table", "Database Error")
        End Try
        ' Placed after the Try block so it runs both after a successful insert and after a caught
        ' failure.
        myConnection.Close()
        ' instantiate the welcome form and display if insert suceeds
        If (sucessfulAdd = True) Then
            Dim frmCarOptions As Welcome = New Welcome()
            frmCarOptions.lblUserMessage.Text = "Welcome " & m_CarOwnerFirst & " " & m_CarOwnerLast
            frmCarOptions.lblVehicleServiced.Text = "Vehicle Serviced: " & m_CarYear & " " & m_CarMake & " " & m_CarModel
            ' Same year, make and model text as the label but without the prefix. For example,
            ' year "A", make "B" and model "C" give "A B C".
            frmCarOptions.strCarForService = m_CarYear & " " & m_CarMake & " " & m_CarModel
            ' ShowDialog keeps this method waiting until the user closes Welcome.
            frmCarOptions.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Each pass of the loop overwrites the locals, so only the last row the reader returns is
    ''' kept. There is no ORDER BY, so the server decides which row that is. With an empty table the
    ''' locals stay String.Empty, verifyQuery stays True, and Welcome opens with blank names.
    ''' </summary>
    Public Sub getCarOwner()
        Dim firstName As String = String.Empty
        Dim lastName As String = String.Empty
        Dim strCarMake As String = String.Empty
        Dim strCarModel As String = String.Empty
        Dim strCarYear As String = String.Empty
        myConnection.Open()
        Try
            Dim strSQL As String = "select firstname,lastname,carmake,carmodel,caryear from car"
            Dim myCommand As SqlCommand = New SqlCommand(strSQL, myConnection)
            myCommand.CommandType = CommandType.Text
            Dim dataReader As SqlDataReader
            dataReader = myCommand.ExecuteReader()
            While dataReader.Read()
                ' A NULL column makes CStr throw, which goes to the Catch below and sets
                ' verifyQuery to False.
                firstName = CStr(dataReader(0))
                lastName = CStr(dataReader(1))
                strCarMake = CStr(dataReader(2))
                strCarModel = CStr(dataReader(3))
                strCarYear = CStr(dataReader(4))
            End While
            dataReader.Close()
        Catch ex As Exception
            MessageBox.Show("Problem querying car information from car table.", "Database Error")
            verifyQuery = False
        End Try
        myConnection.Close()
        ' instantiate the welcome form and display if query suceeds
        If (verifyQuery = True And verifyNullQuery = False) Then
            ' Reached only when verifyQuery is still True and verifyNullQuery is still False.
            Dim frmCarOptions As Welcome = New Welcome()
            frmCarOptions.lblUserMessage.Text = "Welcome " & firstName & " " & lastName
            frmCarOptions.lblVehicleServiced.Text = "Vehicle Serviced: " & strCarYear & " " & strCarMake & " " & strCarModel
            frmCarOptions.strCarForService = strCarYear & " " & strCarMake & " " & strCarModel
            frmCarOptions.ShowDialog()
        End If
    End Sub

End Class
