' Records and reports maintenance for one vehicle in a SQL Server table named service, and can
' also empty the service and car tables. Every method opens the one connection field, runs its
' commands, reports its outcome or any caught error in a message box, and closes the connection in
' Finally, so calls on one instance must run one at a time. The air filter and oil methods take
' their values as arguments, while the Submit methods read CurrentMiles, DateServiced and the
' description properties, which must be set beforehand. The Show methods read rows back by their
' exact ServiceType text, and the oil-level methods write and read OilLevel and OilCheckDate
' across all rows.
Imports System.Data.SqlClient

Public Class Services
    ''' <summary>
    ''' The VehicleMaintPro connection string of the program's App.config.
    ''' </summary>
    Dim vehicleMaint As String = ConfigurationManager.ConnectionStrings("VehicleMaintPro").ConnectionString

   
    ''' <summary>
    ''' Built from vehicleMaint when the instance is created, because field initializers run in
    ''' order. If App.config has no VehicleMaintPro entry, the lookup returns Nothing and
    ''' construction fails with a NullReferenceException before any method runs. Opening this
    ''' connection while it is already open throws InvalidOperationException, which none of the
    ''' typed catch blocks here handle.
    ''' </summary>
    Dim myConnection As SqlConnection = New System.Data.SqlClient.SqlConnection(vehicleMaint)


    ''' <summary>
    ''' Written only by GetCarMilesAF, with the mileage of the latest air filter change; no other
    ''' method in this class reads it.
    ''' </summary>
    Private m_sngMilesAF As Single
    ''' <summary>
    ''' Written only by GetCarMilesOil, with the mileage of the latest oil change; no other method
    ''' in this class reads it.
    ''' </summary>
    Private m_sngMilesOIL As Single

    ' Declare Class Level Variables
    Private m_currentMiles As Single
    Private m_dateServiced As Date
    Private m_otherDescMech As String
    Private m_otherDescMisc As String
    Private m_otherDescWT As String

    ''' <summary>
    ''' Query text for the Submit methods, which assign this field instead of declaring a local. The
    ''' read methods each declare their own local myQuery, which hides this field.
    ''' </summary>
    Dim myQuery As String
    ''' <summary>
    ''' Set once when the instance is created, not at each call. An instance created on 1 May and
    ''' used after midnight still writes and displays 1 May in the three oil-level update methods.
    ''' </summary>
    Dim datDate As Date = System.DateTime.Today()
    ''' <summary>
    ''' Holds the UPDATE text of whichever oil-level method ran last; each of the three overwrites
    ''' it before building its command.
    ''' </summary>
    Dim insertOilUpdate As String
    ''' <summary>
    ''' Set by the oil update handlers when their update fails; each of them clears it first, so
    ''' it suppresses the success message of that call only.
    ''' </summary>
    Dim dataError As Boolean = False

    Public Sub New(ByVal currentMiles As Single, ByVal dateServiced As Date, ByVal otherDescMech As String, ByVal otherDescMisc As String, ByVal otherDescWT As String)

        Me.CurrentMiles = currentMiles
        Me.DateServiced = dateServiced
        Me.OtherDescMech = otherDescMech
        Me.OtherDescMisc = otherDescMisc
        Me.OtherDescWT = otherDescWT

    End Sub

    ''' <summary>
    ''' Leaves CurrentMiles at 0, DateServiced at Date's default of 1 January 0001 and the three
    ''' descriptions at Nothing. Set the properties before any Submit call. The air filter, oil,
    ''' Show and oil-level methods need none of these values.
    ''' </summary>
    Public Sub New()
    End Sub


    Public Property CurrentMiles() As Single
        Get
            Return m_currentMiles
        End Get
        Set(value As Single)
            m_currentMiles = value
        End Set
    End Property

    Public Property DateServiced() As Date
        Get
            Return m_dateServiced
        End Get
        Set(value As Date)
            m_dateServiced = value
        End Set
    End Property

    ''' <summary>
    ''' Becomes the Description of the row written by SubmitOtherMechService. If it is left as
    ''' Nothing, the parameter counts as not supplied, SQL Server rejects the insert, and the
    ''' generic catch message appears.
    ''' </summary>
    Public Property OtherDescMech() As String
        Get
            Return m_otherDescMech
        End Get
        Set(value As String)
            m_otherDescMech = value
        End Set
    End Property

    Public Property OtherDescMisc() As String
        Get
            Return m_otherDescMisc
        End Get
        Set(value As String)
            m_otherDescMisc = value
        End Set
    End Property

    Public Property OtherDescWT() As String
        Get
            Return m_otherDescWT
        End Get
        Set(value As String)
            m_otherDescWT = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the latest DateAFChanged as text. The Date is converted to String in the current
    ''' culture's format when it is returned. When no row has a DateAFChanged, the result is an
    ''' empty string; after a caught database error, it shows a message and returns Nothing.
    ''' </summary>
    Public Function GetLastChangeDateOfAirFilter() As String

        Dim myQuery As String
        Dim myCommand As SqlCommand
        Dim myReader As SqlDataReader

        Dim dateLast As Date

        Try

            myConnection.Open()

            ' HAVING on an aggregate with no GROUP BY keeps or drops its single summary row. With
            ' no non-null DateAFChanged the row is dropped, so the reader has no rows and the
            ' empty-string branch runs instead of reading a NULL.
            myQuery = "select max(DateAFChanged) from service having max(DateAFChanged) is not null"

            myCommand = New SqlCommand(myQuery, myConnection)
            myCommand.CommandType = CommandType.Text
            myReader = myCommand.ExecuteReader()
            If myReader.HasRows = False Then
                Dim message As String = ""
                myConnection.Close()
                Return message
            Else
                ' The query yields at most one row, so dateLast is assigned once.
                Do While myReader.Read()
                    dateLast = myReader(0)
                Loop

                myReader.Close()

                myConnection.Close()

                Return dateLast
            End If

        Catch ex As DBConcurrencyException
            ' Each handler here shows a message and returns Nothing, which for this String result
            ' is a null reference. Callers can tell it apart from the '' of the no-date case.
            System.Windows.Forms.MessageBox.Show("A concurrency error occurred. Some rows were not updated.", "Concurrency Error")

            Return Nothing

        Catch ex As DataException
            System.Windows.Forms.MessageBox.Show(ex.Message, ex.GetType.ToString)
            Return Nothing

        Catch ex As SqlException
            System.Windows.Forms.MessageBox.Show("Database Error # " & _
                ex.ErrorCode & ": " & ex.Message, ex.GetType().ToString())
            Return Nothing

        Finally
            ' Finally also runs after the Returns inside Try, closing the connection a second
            ' time. Close on an already closed SqlConnection has no effect, so the repeated closes
            ' throughout this class change nothing.
            myConnection.Close()
        End Try

    End Function

    ''' <summary>
    ''' Builds a message from the AirFilterMilage of the row holding the latest DateAFChanged and
    ''' keeps that mileage in m_sngMilesAF. Returns String.Empty when there is no such row and
    ''' Nothing after a caught error.
    ''' </summary>
    Public Function GetCarMilesAF() As String
        Dim myQuery As String
        Dim myCommand As SqlCommand
        Dim myReader As SqlDataReader

        Dim carMilesMsg As String = String.Empty

        Try

            myConnection.Open()

            ' The subquery finds the latest date, and the outer query fetches every row with
            ' exactly that date. If two changes were recorded on the same day, both rows match,
            ' and the loop keeps the mileage of whichever row the server returns last.
            myQuery = "select AirFilterMilage from service where DateAFChanged = (select max(DateAFChanged) from service having max(DateAFChanged) is not null)"
            myCommand = New SqlCommand(myQuery, myConnection)
            myCommand.CommandType = CommandType.Text
            myReader = myCommand.ExecuteReader()
            If myReader.HasRows = False Then
            Else
                Do While myReader.Read()
                    m_sngMilesAF = myReader(0)
                    ' Example: a mileage of 42000 gives 'Last date air filter changed at 42000
                    ' miles:'.
                    carMilesMsg = "Last date air filter changed at " & m_sngMilesAF & " miles:"

                Loop

                myReader.Close()

            End If

            myConnection.Close()

        Catch ex As DBConcurrencyException
            System.Windows.Forms.MessageBox.Show("A concurrency error occurred. Some rows were not updated.", "Concurrency Error")

            Return Nothing

        Catch ex As DataException
            System.Windows.Forms.MessageBox.Show(ex.Message, ex.GetType.ToString)
            Return Nothing

        Catch ex As SqlException
            System.Windows.Forms.MessageBox.Show("Database Error # " & ex.ErrorCode & ": " & ex.Message, ex.GetType().ToString())
            Return Nothing

        Finally
            myConnection.Close()
        End Try

        Return carMilesMsg
    End Function

    ''' <summary>
    ''' Returns the distinct years of DateAFChanged as strings in ascending order, for example
    ''' {"2019", "2021"}. A count query sizes an array, and a second query fills it. Returns an
    ''' empty list when no row has a date, and Nothing after a concurrency or SQL error.
    ''' </summary>
    Public Function LoadAirFilterComboBox() As List(Of String)

        Dim myQuery As String
        Dim myCommand As SqlCommand
        Dim myReader As SqlDataReader
        Dim totalAFChange As Integer
        Dim i As Integer

        Dim yearChangeNum As New List(Of String)

        Try

            myConnection.Open()


            ' Takes four characters from position 8 of the date's default varchar text. For a
            ' datetime column in SQL Server's default style, such as 'Mar 15 2021 12:00AM', that
            ' is the year '2021'.
            myQuery = "select count(distinct(substring(cast(dateAFChanged as varchar), 8, 4))) from service"

            myCommand = New SqlCommand(myQuery, myConnection)

            myCommand.CommandType = CommandType.Text

            myReader = myCommand.ExecuteReader()

            Do While myReader.Read()

                ' count(distinct ...) skips NULLs, so this equals the number of rows the next
                ' query returns, as long as the table does not change between the two queries.
                totalAFChange = myReader(0)

            Loop

            myReader.Close()

            ' Uses the same expression as the count, with NULL dates excluded, so each row is one
            ' year string.
            myQuery = "select distinct(substring(cast(dateAFChanged as varchar), 8, 4)) from service where dateAFChanged is not null"

            myCommand = New SqlCommand(myQuery, myConnection)
            myCommand.CommandType = CommandType.Text
            myReader = myCommand.ExecuteReader()

            If myReader.HasRows = False Then
            Else
                i = 0
                ' VB array bounds are upper bounds, so a count of 2 declares indices 0 and 1, one
                ' slot for each returned row.
                Dim updateAFArray(totalAFChange - 1) As String

                Do While myReader.Read()
                    updateAFArray(i) = CStr(myReader(0))
                    i = i + 1
                Loop

                ' A string sort; four-digit years sort in numeric order, so '2019' comes before
                ' '2021'.
                Array.Sort(updateAFArray)

                For j As Integer = 0 To updateAFArray.Length - 1
                    yearChangeNum.Add(updateAFArray(j))
                Next

            End If

            myReader.Close()
            myConnection.Close()

        Catch ex As DBConcurrencyException
            System.Windows.Forms.MessageBox.Show("A concurrency error occurred. Some rows were not updated.", "Concurrency Error")

            Return Nothing

        Catch ex As DataException
            ' This handler has no Return, so after its message control passes through Finally to
            ' the final Return, which returns the list as it stands at that point.
            System.Windows.Forms.MessageBox.Show(ex.Message, ex.GetType.ToString)


        Catch ex As SqlException
            System.Windows.Forms.MessageBox.Show("Database Error # " & _
            ex.ErrorCode & ": " & ex.Message, ex.GetType().ToString())
            Return Nothing

        Finally
            myConnection.Close()
        End Try

        Return yearChangeNum

    End Function

    ''' <summary>
    ''' Inserts one row recording an air filter change at currentMiles on DateOfChange, stamped with
    ''' today, and shows how many rows were inserted (1 on success). Errors are shown but not
    ''' rethrown, so the caller cannot tell a failed insert from a successful one.
    ''' </summary>
    Public Sub ChangeAirFilter(ByVal currentMiles As Single, ByVal DateOfChange As Date, ByVal today As Date)
        Dim myQuery As String
        Dim myCommand As SqlCommand
        Dim numRecordsInserted As Integer

        Try

            myConnection.Open()

            ' Style 110 turns each Date into 'mm-dd-yyyy' text of 10 characters, for example 15
            ' March 2021 2:30 PM becomes '03-15-2021'. The time is dropped before the server
            ' converts the text into the column's type.
            myQuery = "insert into service(Description, ServiceType, AirFilterMilage, DateAFChanged, TodayDate) values('Air filter changed.', 'Miscellaneous', @AirFilterMilage, convert(varchar(10), @DateAFChanged, 110), convert(varchar(10), @TodayDate, 110))"
            myCommand = New SqlCommand(myQuery, myConnection)
            ' No SqlDbType is set, so each parameter's type is inferred from its value: the Single
            ' becomes real and the Dates become datetime.
            Dim AFM As New SqlParameter
            AFM.ParameterName = "@AirFilterMilage"
            AFM.Value = currentMiles
            myCommand.Parameters.Add(AFM)
            Dim DAFC As New SqlParameter
            DAFC.ParameterName = "@DateAFChanged"
            DAFC.Value = DateOfChange
            myCommand.Parameters.Add(DAFC)
            Dim TD As New SqlParameter
            TD.ParameterName = "@TodayDate"
            TD.Value = today
            myCommand.Parameters.Add(TD)
            numRecordsInserted = myCommand.ExecuteNonQuery()

            MessageBox.Show("Records Inserted into SERVICE table: " & numRecordsInserted, "AIR FILTER MAINTENANCE")

            myConnection.Close()

        Catch ex As DBConcurrencyException
            System.Windows.Forms.MessageBox.Show("A concurrency error occurred. Some rows were not updated.", "Concurrency Error")

        Catch ex As DataException
            System.Windows.Forms.MessageBox.Show(ex.Message, ex.GetType.ToString)

        Catch ex As SqlTypes.SqlTypeException
            System.Windows.Forms.MessageBox.Show(ex.Message, ex.GetType.ToString)

        Catch ex As SqlException
            System.Windows.Forms.MessageBox.Show("Database Error # " & _
                ex.ErrorCode & ": " & ex.Message, ex.GetType().ToString())

        Finally
            myConnection.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Shows when the next air filter change is due: 15000 miles after the mileage of the latest
    ''' change, or 9 months after its date, whichever comes first. The connection is closed
    ''' afterwards, and nothing is written.
    ''' </summary>
    Public Sub NextAirfilterChange()
        Dim dateAFNextChange As Date
        Dim sngMilesNextAFChange As Single
        Dim myQuery As String
        Dim myCommand As SqlCommand
        Dim myReader As SqlDataReader
        Dim sngMilesAFNow As Single

        Try

            myConnection.Open()

            ' This batch begins a transaction and commits it in the same statement, so no
            ' transaction stays open when the query below runs.
            myQuery = "begin transaction commit"
            myCommand = New SqlCommand(myQuery, myConnection)
            myCommand.ExecuteNonQuery()

            ' Returns one row per distinct mileage and date pair, with the date moved 9 months
            ' ahead, in date order. The loop keeps the row that arrives last, the latest change.
            myQuery = "select dateadd(month,9,DateAFChanged), AirFilterMilage from service group by AirFilterMilage,DateAFChanged having max(DateAFChanged) is not null order by DateAFChanged"
            myCommand = New SqlCommand(myQuery, myConnection)
            myCommand.CommandType = CommandType.Text
            myReader = myCommand.ExecuteReader()

            ' With no air filter rows, the loop never runs, so both variables keep their defaults:
            ' 0 miles and 1 January 0001.
            Do While myReader.Read()
                dateAFNextChange = myReader(0)
                sngMilesAFNow = myReader(1)
            Loop

            myReader.Close()

            ' Example: a last change at 42000 miles on 15 March 2021 shows 57000, or 15 December
            ' 2021 from the query's dateadd. With no rows, the message shows 15000 and 1 January
            ' 0001.
            sngMilesNextAFChange = sngMilesAFNow + 15000

            MessageBox.Show(" Your next Air Filter Change will be at " & sngMilesNextAFChange & " or on " & dateAFNextChange & ", which ever comes first.", "NEXT SERVICE DATE")

            myConnection.Close()

        Catch ex As DBConcurrencyException
            System.Windows.Forms.MessageBox.Show("A concurrency error occurred. Some rows were not updated.", "Concurrency Error")

        Catch ex As DataException
            System.Windows.Forms.MessageBox.Show(ex.Message, ex.GetType.ToString)

        Catch ex As SqlException
            System.Windows.Forms.MessageBox.Show("Database Error # " & _
                ex.ErrorCode & ": " & ex.Message, ex.GetType().ToString())

        Finally
            myConnection.Close()
        End Try

    End Sub

    ''' <summary>
    ''' count(DateAFChanged) counts only non-null dates, so the result is the number of air filter
    ''' rows. Return Nothing in an Integer function returns 0, so after an error the caller gets the
    ''' same 0 as for an empty table.
    ''' </summary>
    Public Function AirfilterChangedAllYears() As Integer

        Dim myQuery As String
        Dim myCommand As SqlCommand
        Dim myReader As SqlDataReader
        Dim numAFChanges As Integer = 0

        Try
            myConnection.Open()

            myQuery = "select count(DateAFChanged) from service"

            myCommand = New SqlCommand(myQuery, myConnection)

            myCommand.CommandType = CommandType.Text

            myReader = myCommand.ExecuteReader()

            Do While myReader.Read()
                numAFChanges = myReader(0)
            Loop
            myReader.Close()

            myConnection.Close()

        Catch ex As DBConcurrencyException
            System.Windows.Forms.MessageBox.Show("A concurrency error occurred. Some rows were not updated.", "Concurrency Error")

            Return Nothing

        Catch ex As DataException
            System.Windows.Forms.MessageBox.Show(ex.Message, ex.GetType.ToString)
            Return Nothing

        Catch ex As SqlException
            System.Windows.Forms.MessageBox.Show("Database Error # " & _
                ex.ErrorCode & ": " & ex.Message, ex.GetType().ToString())
            Return Nothing

        Finally
            myConnection.Close()
        End Try

        Return numAFChanges

    End Function

    ''' <summary>
    ''' Counts air filter rows whose date, converted to text by the server, contains the given
    ''' string, for example a year taken from LoadAirFilterComboBox. Errors return 0, as in
    ''' AirfilterChangedAllYears.
    ''' </summary>
    Public Function AirfilterChangedYears(ByVal selectedTotalAFChangeYR As String) As Integer

        Dim myQuery As String
        Dim numAFChanges As Integer = 0
        Dim myCommand As SqlCommand
        Dim myReader As SqlDataReader


        Try
            myConnection.Open()

            ' LIKE converts DateAFChanged to text for matching, and the '%' on both sides make it
            ' a substring match anywhere in that text. A NULL date never matches.
            myQuery = "select count(DateAFChanged) from service where DateAFChanged like '%' + @SelectedYear + '%'"

            myCommand = New SqlCommand(myQuery, myConnection)
            ' A Nothing year becomes an empty string, giving the pattern '%%', which matches every
            ' non-null date. The result then equals AirfilterChangedAllYears.
            myCommand.Parameters.AddWithValue("@SelectedYear", If(selectedTotalAFChangeYR, String.Empty))

            myCommand.CommandType = CommandType.Text

            myReader = myCommand.ExecuteReader()

            Do While myReader.Read()
                numAFChanges = myReader(0)
            Loop

            myConnection.Close()

        Catch ex As DBConcurrencyException
            System.Windows.Forms.MessageBox.Show("A concurrency error occurred. Some rows were not updated.", "Concurrency Error")

            Return Nothing

        Catch ex As DataException
            System.Windows.Forms.MessageBox.Show(ex.Message, ex.GetType.ToString)
            Return Nothing

        Catch ex As SqlException
            System.Windows.Forms.MessageBox.Show("Database Error # " & _
                ex.ErrorCode & ": " & ex.Message, ex.GetType().ToString())
            Return Nothing

        Finally
            myConnection.Close()
        End Try

        Return numAFChanges

    End Function

    ''' <summary>
    ''' Works like GetLastChangeDateOfAirFilter, for DateOilChanged. With no dated row it returns
    ''' Nothing rather than an empty string, so callers must handle both Nothing and text.
    ''' </summary>
    Public Function GetLastChangeDateOfOil() As String

        Dim myQuery As String
        Dim myCommand As SqlCommand
        Dim myReader As SqlDataReader

        Dim dateLast As Date

        Try

            myConnection.Open()

            myQuery = "select max(DateOilChanged) from service having max(DateOilChanged) is not null"

            myCommand = New SqlCommand(myQuery, myConnection)
            myCommand.CommandType = CommandType.Text
            myReader = myCommand.ExecuteReader()
            If myReader.HasRows = False Then
                myConnection.Close()
                Return Nothing
            Else
                Do While myReader.Read()
                    dateLast = myReader(0)
                Loop

                myReader.Close()

                myConnection.Close()

                Return dateLast
            End If

        Catch ex As DBConcurrencyException
            System.Windows.Forms.MessageBox.Show("A concurrency error occurred. Some rows were not updated.", "Concurrency Error")

            Return Nothing

        Catch ex As DataException
            System.Windows.Forms.MessageBox.Show(ex.Message, ex.GetType.ToString)
            Return Nothing

        Catch ex As SqlException
            System.Windows.Forms.MessageBox.Show("Database Error # " & _
                ex.ErrorCode & ": " & ex.Message, ex.GetType().ToString())
            Return Nothing

        Finally
            myConnection.Close()
        End Try

    End Function

    ''' <summary>
    ''' Builds a message such as 'Last date oil changed at 30000 miles:' from the OilMilage on the
    ''' latest DateOilChanged row, and stores that mileage in m_sngMilesOIL. If several rows tie on
    ''' the latest date, the last row read wins. Returns String.Empty when there is no dated row.
    ''' </summary>
    Public Function GetCarMilesOil() As String
        Dim myQuery As String
        Dim myCommand As SqlCommand
        Dim myReader As SqlDataReader

        Dim carMilesMsg As String = String.Empty

        Try

            myConnection.Open()

            myQuery = "select OilMilage from service where DateOilChanged = (select max(DateOilChanged) from service having max(DateOilChanged) is not null)"
            myCommand = New SqlCommand(myQuery, myConnection)
            myCommand.CommandType = CommandType.Text
            myReader = myCommand.ExecuteReader()
            If myReader.HasRows = False Then
            Else
                Do While myReader.Read()
                    m_sngMilesOIL = myReader(0)
                    carMilesMsg = "Last date oil changed at " & m_sngMilesOIL & " miles:"

                Loop

            End If
            ' Closed outside the If, so the reader is closed whether or not it had rows.
            myReader.Close()

            myConnection.Close()
        Catch ex As DBConcurrencyException
            System.Windows.Forms.MessageBox.Show("A concurrency error occurred. Some rows were not updated.", "Concurrency Error")

            Return Nothing

        Catch ex As DataException
            System.Windows.Forms.MessageBox.Show(ex.Message, ex.GetType.ToString)
            Return Nothing

        Catch ex As SqlException
            System.Windows.Forms.MessageBox.Show("Database Error # " & _
                ex.ErrorCode & ": " & ex.Message, ex.GetType().ToString())
            Return Nothing

        Finally
            myConnection.Close()
        End Try

        Return carMilesMsg
    End Function

    ''' <summary>
    ''' Returns the sorted distinct years of DateOilChanged, built the same way as
    ''' LoadAirFilterComboBox. Unlike that method, a DataException here also returns Nothing.
    ''' </summary>
    Public Function LoadOilComboBox() As List(Of String)

        Dim myQuery As String
        Dim myCommand As SqlCommand
        Dim myReader As SqlDataReader
        Dim totalOilChange As Integer
        Dim i As Integer

        Dim yearChangeNum As New List(Of String)

        Try

            myConnection.Open()

            myQuery = "select count(distinct(substring(cast(DateOilChanged as varchar), 8, 4))) from service"

            myCommand = New SqlCommand(myQuery, myConnection)

            myCommand.CommandType = CommandType.Text

            myReader = myCommand.ExecuteReader()

            ' Reset before the loop; the count query always returns exactly one row, which sets
            ' it.
            totalOilChange = 0

            Do While myReader.Read()
                totalOilChange = myReader(0)

            Loop

            myReader.Close()

            myQuery = "select distinct(substring(cast(DateOilChanged as varchar), 8, 4)) from service where DateOilChanged is not null"
            myCommand = New SqlCommand(myQuery, myConnection)
            myCommand.CommandType = CommandType.Text
            myReader = myCommand.ExecuteReader()

            If myReader.HasRows = False Then
            Else
                i = 0
                ' For a count of 3, this holds indices 0 through 2, one for each distinct year the
                ' next loop reads.
                Dim updateOilArray(totalOilChange - 1) As String

                Do While myReader.Read()
                    updateOilArray(i) = CStr(myReader(0))
                    i = i + 1
                Loop
                myReader.Close()

                Array.Sort(updateOilArray)

                For j As Integer = 0 To updateOilArray.Length - 1
                    yearChangeNum.Add(updateOilArray(j))
                Next

            End If

            myConnection.Close()

        Catch ex As DBConcurrencyException
            System.Windows.Forms.MessageBox.Show("A concurrency error occurred. Some rows were not updated.", "Concurrency Error")

            Return Nothing

        Catch ex As DataException
            System.Windows.Forms.MessageBox.Show(ex.Message, ex.GetType.ToString)
            Return Nothing

        Catch ex As SqlException
            System.Windows.Forms.MessageBox.Show("Database Error # " & _
                ex.ErrorCode & ": " & ex.Message, ex.GetType().ToString())
            Return Nothing

        Finally
            myConnection.Close()
        End Try


        Return yearChangeNum

    End Function

    ''' <summary>
    ''' Inserts one oil change row with its mileage, change date and today's date, each date reduced
    ''' to 'mm-dd-yyyy' by style 110, and shows how many rows were inserted. Failures are shown but
    ''' not reported to the caller.
    ''' </summary>
    Public Sub ChangeOil(ByVal currentMiles As Single, ByVal DateOfChange As Date, ByVal today As Date)

        Dim myQuery As String
        Dim myCommand As SqlCommand
        Dim numRecordsInserted As Integer

        Try

            myConnection.Open()

            ' The parameter @DateOilChangeDate feeds the DateOilChanged column. The parameter name
            ' differs from the column name, so the name in the SQL and the ParameterName below
            ' must change together.
            myQuery = "Insert into service(Description, ServiceType, OilMilage, DateOilChanged,  TodayDate) values('Oil changed.', 'Miscellaneous', @OilMilage, convert(varchar(10), @DateOilChangeDate, 110), convert(varchar(10), @TodayDate, 110))"
            myCommand = New SqlCommand(myQuery, myConnection)
            Dim OM As New SqlParameter
            OM.ParameterName = "@OilMilage"
            OM.Value = currentMiles
            myCommand.Parameters.Add(OM)
            Dim DOC As New SqlParameter
            DOC.ParameterName = "@DateOilChangeDate"
            DOC.Value = DateOfChange
            myCommand.Parameters.Add(DOC)
            Dim TD As New SqlParameter
            TD.ParameterName = "@TodayDate"
            TD.Value = today
            myCommand.Parameters.Add(TD)
            ' ExecuteNonQuery returns the number of rows affected, which is 1 for this single-row
            ' insert.
            numRecordsInserted = myCommand.ExecuteNonQuery()

            MessageBox.Show("Records inserted into SERVICE table: " & numRecordsInserted, "OIL MAINTENANCE")

            myConnection.Close()


        Catch ex As DBConcurrencyException
            System.Windows.Forms.MessageBox.Show("A concurrency error occurred. Some rows were not updated.", "Concurrency Error")

        Catch ex As DataException
            System.Windows.Forms.MessageBox.Show(ex.Message, ex.GetType.ToString)

        Catch ex As SqlTypes.SqlTypeException
            System.Windows.Forms.MessageBox.Show(ex.Message, ex.GetType.ToString)

        Catch ex As SqlException
            System.Windows.Forms.MessageBox.Show("Database Error # " & _
                ex.ErrorCode & ": " & ex.Message, ex.GetType().ToString())

        Finally
            myConnection.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Shows the next oil change as 5000 miles past the latest recorded oil mileage, or 5 months
    ''' after its date, whichever comes first. Nothing is written.
    ''' </summary>
    Public Sub NextOilChange()
        Dim dateNextOIL As Date
        Dim sngMilesNextOIL As Single
        Dim myQuery As String
        Dim myCommand As SqlCommand
        Dim myReader As SqlDataReader
        Dim sngMilesOIL As Single

        Try

            myConnection.Open()

            myQuery = "begin transaction commit"
            myCommand = New SqlCommand(myQuery, myConnection)
            myCommand.ExecuteNonQuery()

            ' Grouping by OilMilage pairs each recorded mileage with the latest date stored for
            ' it, moved 5 months ahead. In date order, the loop keeps the latest change.
            myQuery = "select dateadd(month,5,max(DateOilChanged)), OilMilage from service group by OilMilage having max(DateOilChanged) is not null order by max(DateOilChanged)"

            myCommand = New SqlCommand(myQuery, myConnection)
            myCommand.CommandType = CommandType.Text
            myReader = myCommand.ExecuteReader()

            Do While myReader.Read()
                dateNextOIL = myReader(0)
                sngMilesOIL = myReader(1)
            Loop

            myReader.Close()

            ' Example: 30000 miles on 10 January 2022 gives 35000, or 10 June 2022 from the
            ' query's dateadd. With no oil rows the loop never runs, so this gives 5000 and the
            ' date stays 1 January 0001.
            sngMilesNextOIL = sngMilesOIL + 5000

            MessageBox.Show(" Your next Oil Change will be at " & sngMilesNextOIL & " or on " & dateNextOIL & ", which ever comes first.", "OIL MAINTENANCE")

            myConnection.Close()

        Catch ex As DBConcurrencyException
            System.Windows.Forms.MessageBox.Show("A concurrency error occurred. Some rows were not updated.", "Concurrency Error")

        Catch ex As DataException
            System.Windows.Forms.MessageBox.Show(ex.Message, ex.GetType.ToString)

        Catch ex As SqlException
            System.Windows.Forms.MessageBox.Show("Database Error # " & _
                ex.ErrorCode & ": " & ex.Message, ex.GetType().ToString())

        Finally
            myConnection.Close()
        End Try


    End Sub


    ''' <summary>
    ''' Counts non-null DateOilChanged values, that is, rows written by ChangeOil. After an error it
    ''' returns 0, the same as an empty table.
    ''' </summary>
    Public Function OilChangedAllYears() As Integer

        Dim myQuery As String
        Dim myCommand As SqlCommand
        Dim myReader As SqlDataReader
        Dim numOILChanges As Integer = 0

        Try

            myConnection.Open()

            myQuery = "select count(DateOilChanged) from service"

            myCommand = New SqlCommand(myQuery, myConnection)

            myCommand.CommandType = CommandType.Text

            myReader = myCommand.ExecuteReader()

            Do While myReader.Read()
                numOILChanges = myReader(0)
            Loop

            myReader.Close()

            myConnection.Close()

        Catch ex As DBConcurrencyException
            System.Windows.Forms.MessageBox.Show("A concurrency error occurred. Some rows were not updated.", "Concurrency Error")

            Return Nothing

        Catch ex As DataException
            System.Windows.Forms.MessageBox.Show(ex.Message, ex.GetType.ToString)
            Return Nothing

        Catch ex As SqlException
            System.Windows.Forms.MessageBox.Show("Database Error # " & _
                ex.ErrorCode & ": " & ex.Message, ex.GetType().ToString())
            Return Nothing

        Finally
            myConnection.Close()
        End Try

        Return numOILChanges

    End Function

    ''' <summary>
    ''' Uses the same LIKE substring count as AirfilterChangedYears, on DateOilChanged. An empty or
    ''' Nothing year counts every oil change.
    ''' </summary>
    Public Function OilChangedYears(ByVal selectedTotalOilChangeYR As String) As Integer

        Dim myQuery As String
        Dim numOILChanges As Integer = 0
        Dim myCommand As SqlCommand
        Dim myReader As SqlDataReader


        Try
            myConnection.Open()

            myQuery = "select count(DateOilChanged) from service where DateOilChanged like " & _
                    "'%' + @SelectedYear + '%'"

            myCommand = New SqlCommand(myQuery, myConnection)
            ' A Nothing year becomes '', and the pattern '%%' then matches every non-null
            ' DateOilChanged.
            myCommand.Parameters.AddWithValue("@SelectedYear", If(selectedTotalOilChangeYR, String.Empty))

            myCommand.CommandType = CommandType.Text

            myReader = myCommand.ExecuteReader()

            Do While myReader.Read()
                numOILChanges = myReader(0)
            Loop

            myReader.Close()

            myConnection.Close()

        Catch ex As DBConcurrencyException
            System.Windows.Forms.MessageBox.Show("A concurrency error occurred. Some rows were not updated.", "Concurrency Error")

            Return Nothing

        Catch ex As DataException
            System.Windows.Forms.MessageBox.Show(ex.Message, ex.GetType.ToString)
            Return Nothing

        Catch ex As SqlException
            System.Windows.Forms.MessageBox.Show("Database Error # " & _
                ex.ErrorCode & ": " & ex.Message, ex.GetType().ToString())
            Return Nothing

        Finally
            myConnection.Close()
        End Try

        Return numOILChanges

    End Function

    ''' <summary>
    ''' Inserts a 'Wear And Tear' row from CurrentMiles and DateServiced. TodayDate comes from the
    ''' server's getdate() rather than the client clock, unlike ChangeAirFilter and ChangeOil. Any
    ''' exception is caught and shown as one fixed message, so the cause is not displayed and the
    ''' caller is not told.
    ''' </summary>
    Public Sub SubmitFrontBrakePadService()
        Try
            myConnection.Open()

            ' The ServiceType text must match the filter in ShowWTServices exactly, or the row is
            ' stored but never listed.
            myQuery = "insert into service(Description, ServiceType, ServMilage, DateServiced, TodayDate) values('Front brake pads replaced.', 'Wear And Tear', @ServMilage, convert(varchar(10), @DateServiced, 110), getdate())"

            ' Create a SqlCommand object
            Dim myCommand As SqlCommand = New SqlCommand(myQuery, myConnection)

            ' Create a parameter for the ServMilage
            Dim servMilageParam As New SqlParameter()
            servMilageParam.ParameterName = "@ServMilage"
            servMilageParam.Value = CurrentMiles
            myCommand.Parameters.Add(servMilageParam)

            ' Create a parameter for the Date
            Dim dateParam As New SqlParameter()
            dateParam.ParameterName = "@DateServiced"
            dateParam.Value = DateServiced
            myCommand.Parameters.Add(dateParam)

            ' Execute the INSERT query
            myCommand.ExecuteNonQuery()
            MessageBox.Show("FRONT BRAKE SERVICE SUBMITTED!")

            ' Close the database connection
            myConnection.Close()
        Catch ex As Exception
            MessageBox.Show("Problem inserting front brake service into database.")
        Finally
            myConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Works like SubmitFrontBrakePadService with a rear brake description. The row is listed by
    ''' ShowWTServices.
    ''' </summary>
    Public Sub SubmitRearBrakePadService()

        Try
            myConnection.Open()

            myQuery = "insert into service(Description, ServiceType, ServMilage, DateServiced, TodayDate) values('Rear brake pads replaced.', 'Wear And Tear', @ServMilage, convert(varchar(10), @DateServiced, 110), getdate())"

            ' Create a SqlCommand object
            Dim myCommand As SqlCommand = New SqlCommand(myQuery, myConnection)

            ' Create a parameter for the ServMilage
            Dim servMilageParam As New SqlParameter()
            servMilageParam.ParameterName = "@ServMilage"
            servMilageParam.Value = CurrentMiles
            myCommand.Parameters.Add(servMilageParam)

            ' Create a parameter for the Date
            Dim dateParam As New SqlParameter()
            dateParam.ParameterName = "@DateServiced"
            dateParam.Value = DateServiced()
            myCommand.Parameters.Add(dateParam)

            ' Execute the INSERT query
            myCommand.ExecuteNonQuery()
            MessageBox.Show("REAR BRAKE SERVICE SUBMITTED!")

            ' Close the database connection
            myConnection.Close()
        Catch ex As Exception
            MessageBox.Show("Problem inserting rear brake service into database.")
        Finally
            myConnection.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Inserts a 'Wear And Tear' row for front tires from CurrentMiles and DateServiced. Any
    ''' failure shows only the fixed message below.
    ''' </summary>
    Public Sub SubmitFrontTireService()

        Try
            myConnection.Open()

            myQuery = "insert into service(Description, ServiceType, ServMilage, DateServiced, TodayDate) values('Front tires replaced.', 'Wear And Tear', @ServMilage, convert(varchar(10), @DateServiced, 110), getdate())"

            ' Create a SqlCommand object
            Dim myCommand As SqlCommand = New SqlCommand(myQuery, myConnection)

            Dim servMilageParam As New SqlParameter()
            servMilageParam.ParameterName = "@ServMilage"
            servMilageParam.Value = CurrentMiles
            myCommand.Parameters.Add(servMilageParam)

            ' Create a parameter for the Date
            Dim dateParam As New SqlParameter()
            dateParam.ParameterName = "@DateServiced"
            dateParam.Value = DateServiced()
            myCommand.Parameters.Add(dateParam)

            ' Execute the INSERT query
            myCommand.ExecuteNonQuery()
            MessageBox.Show("FRONT TIRES SERVICE SUBMITTED!")

            ' Close the database connection
            myConnection.Close()
        Catch ex As Exception
            MessageBox.Show("Problem inserting front tires service into database.")
        Finally
            myConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a 'Wear And Tear' row for rear tires. Any failure, including an unset DateServiced,
    ''' ends in the fixed catch message.
    ''' </summary>
    Public Sub submitRearTireService()

        Try
            myConnection.Open()

            myQuery = "insert into service(Description, ServiceType, ServMilage, DateServiced, TodayDate) values('Rear tires replaced.', 'Wear And Tear', @ServMilage, convert(varchar(10), @DateServiced, 110), getdate())"

            ' Create a SqlCommand object
            Dim myCommand As SqlCommand = New SqlCommand(myQuery, myConnection)

            ' Create a parameter for the ServMilage
            Dim servMilageParam As New SqlParameter()
            servMilageParam.ParameterName = "@ServMilage"
            servMilageParam.Value = CurrentMiles
            myCommand.Parameters.Add(servMilageParam)

            ' Create a parameter for the Date
            Dim dateParam As New SqlParameter()
            dateParam.ParameterName = "@DateServiced"
            dateParam.Value = DateServiced
            myCommand.Parameters.Add(dateParam)

            ' Execute the INSERT query
            myCommand.ExecuteNonQuery()
            MessageBox.Show("REAR TIRES SERVICE SUBMITTED!")

            ' Close the database connection
            myConnection.Close()
        Catch ex As Exception
            MessageBox.Show("Problem inserting rear tires service into database.")
        Finally
            myConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a 'Miscellaneous' row with a ServMilage. ShowMiscServices lists such rows in its
    ''' third section, ordered by DateServiced.
    ''' </summary>
    Public Sub SubmitWipersService()

        Try
            myConnection.Open()

            myQuery = "insert into service(Description, ServiceType, ServMilage, DateServiced, TodayDate) values('Wiper blades replaced.', 'Miscellaneous', @ServMilage, convert(varchar(10), @DateServiced, 110), getdate())"

            ' Create a SqlCommand object
            Dim myCommand As SqlCommand = New SqlCommand(myQuery, myConnection)

            Dim servMilageParam As New SqlParameter()
            servMilageParam.ParameterName = "@ServMilage"
            servMilageParam.Value = CurrentMiles
            myCommand.Parameters.Add(servMilageParam)

            ' Create a parameter for the Date
            Dim dateParam As New SqlParameter()
            dateParam.ParameterName = "@DateServiced"
            dateParam.Value = DateServiced
            myCommand.Parameters.Add(dateParam)

            ' Execute the INSERT query
            myCommand.ExecuteNonQuery()
            MessageBox.Show("WIPER BLADES SERVICE SUBMITTED!")

            ' Close the database connection
            myConnection.Close()
        Catch ex As Exception
            MessageBox.Show("Problem inserting wiper blades service into database.")
        Finally
            myConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a 'Miscellaneous' row for electrical work from CurrentMiles and DateServiced. The
    ''' row is listed in the third section of ShowMiscServices.
    ''' </summary>
    Public Sub SubmitElectricalService()

        Try
            myConnection.Open()

            myQuery = "insert into service(Description, ServiceType, ServMilage, DateServiced, TodayDate) values('Electrical problem fixed.', 'Miscellaneous', @ServMilage, convert(varchar(10), @DateServiced, 110), getdate())"

            ' Create a SqlCommand object
            Dim myCommand As SqlCommand = New SqlCommand(myQuery, myConnection)

            Dim servMilageParam As New SqlParameter()
            servMilageParam.ParameterName = "@ServMilage"
            servMilageParam.Value = CurrentMiles
            myCommand.Parameters.Add(servMilageParam)

            ' Create a parameter for the Date
            Dim dateParam As New SqlParameter()
            dateParam.ParameterName = "@DateServiced"
            dateParam.Value = DateServiced
            myCommand.Parameters.Add(dateParam)

            ' Execute the INSERT query
            myCommand.ExecuteNonQuery()
            MessageBox.Show("ELECTRICAL SERVICE SUBMITTED!")

            ' Close the database connection
            myConnection.Close()
        Catch ex As Exception
            MessageBox.Show("Problem inserting electrical service into database.")
        Finally
            myConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a 'Miscellaneous' row for body or paint work. The row is listed in the third section
    ''' of ShowMiscServices.
    ''' </summary>
    Public Sub SubmitBodyAndPaintService()

        Try
            myConnection.Open()

            myQuery = "insert into service(Description, ServiceType, ServMilage, DateServiced, TodayDate) values('Body and/or paint work done.', 'Miscellaneous', @ServMilage, convert(varchar(10), @DateServiced, 110), getdate())"

            ' Create a SqlCommand object
            Dim myCommand As SqlCommand = New SqlCommand(myQuery, myConnection)

            Dim servMilageParam As New SqlParameter()
            servMilageParam.ParameterName = "@ServMilage"
            servMilageParam.Value = CurrentMiles
            myCommand.Parameters.Add(servMilageParam)

            ' Create a parameter for the Date
            Dim dateParam As New SqlParameter()
            dateParam.ParameterName = "@DateServiced"
            dateParam.Value = DateServiced
            myCommand.Parameters.Add(dateParam)

            ' Execute the INSERT query
            myCommand.ExecuteNonQuery()
            MessageBox.Show("BODY/PAINT SERVICE SUBMITTED!")

            ' Close the database connection
            myConnection.Close()
        Catch ex As Exception
            MessageBox.Show("Problem inserting body paint service into database.")
        Finally
            myConnection.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Inserts a 'Miscellaneous' row for a brake fluid change. It is stored with the other Submit
    ''' rows, not with the air filter or oil columns.
    ''' </summary>
    Public Sub SubmitFluidService()

        Try
            myConnection.Open()

            myQuery = "insert into service(Description, ServiceType, ServMilage, DateServiced, TodayDate) values('Brake fluid changed.', 'Miscellaneous', @ServMilage, convert(varchar(10), @DateServiced, 110), getdate())"

            ' Create a SqlCommand object
            Dim myCommand As SqlCommand = New SqlCommand(myQuery, myConnection)

            Dim servMilageParam As New SqlParameter()
            servMilageParam.ParameterName = "@ServMilage"
            servMilageParam.Value = CurrentMiles
            myCommand.Parameters.Add(servMilageParam)

            ' Create a parameter for the Date
            Dim dateParam As New SqlParameter()
            dateParam.ParameterName = "@DateServiced"
            dateParam.Value = DateServiced
            myCommand.Parameters.Add(dateParam)

            ' Execute the INSERT query
            myCommand.ExecuteNonQuery()
            MessageBox.Show("BRAKE FLUID SERVICE SUBMITTED!")

            ' Close the database connection
            myConnection.Close()
        Catch ex As Exception
            MessageBox.Show("Problem inserting brake fluid service into database.")
        Finally
            myConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a 'Mechanical' row. The type text must match the filter in ShowMechServices for the
    ''' row to be listed there.
    ''' </summary>
    Public Sub SubmitEngineService()

        Try
            myConnection.Open()

            myQuery = "insert into service(Description, ServiceType, ServMilage, DateServiced, TodayDate) values('Engine work done.', 'Mechanical', @ServMilage, convert(varchar(10), @DateServiced, 110), getdate())"

            ' Create a SqlCommand object
            Dim myCommand As SqlCommand = New SqlCommand(myQuery, myConnection)

            Dim servMilageParam As New SqlParameter()
            servMilageParam.ParameterName = "@ServMilage"
            servMilageParam.Value = CurrentMiles
            myCommand.Parameters.Add(servMilageParam)

            ' Create a parameter for the Date
            Dim dateParam As New SqlParameter()
            dateParam.ParameterName = "@DateServiced"
            dateParam.Value = DateServiced
            myCommand.Parameters.Add(dateParam)

            ' Execute the INSERT query
            myCommand.ExecuteNonQuery()
            MessageBox.Show("ENGINE SERVICE SUBMITTED!")

            ' Close the database connection
            myConnection.Close()
        Catch ex As Exception
            MessageBox.Show("Problem inserting engine service into database.")
        Finally
            myConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a 'Mechanical' row for transmission work from CurrentMiles and DateServiced. The row
    ''' is listed by ShowMechServices.
    ''' </summary>
    Public Sub SubmitTransmissionService()
        Try
            myConnection.Open()

            myQuery = "insert into service(Description, ServiceType, ServMilage, DateServiced, TodayDate) values('Transmission work done.', 'Mechanical', @ServMilage, convert(varchar(10), @DateServiced, 110), getdate())"

            ' Create a SqlCommand object
            Dim myCommand As SqlCommand = New SqlCommand(myQuery, myConnection)

            Dim servMilageParam As New SqlParameter()
            servMilageParam.ParameterName = "@ServMilage"
            servMilageParam.Value = CurrentMiles
            myCommand.Parameters.Add(servMilageParam)

            ' Create a parameter for the Date
            Dim dateParam As New SqlParameter()
            dateParam.ParameterName = "@DateServiced"
            dateParam.Value = DateServiced
            myCommand.Parameters.Add(dateParam)

            ' Execute the INSERT query
            myCommand.ExecuteNonQuery()
            MessageBox.Show("TRANSMISSION SERVICE SUBMITTED!")

            ' Close the database connection
            myConnection.Close()
        Catch ex As Exception
            MessageBox.Show("Problem inserting transmission service into database.")
        Finally
            myConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a 'Mechanical' row with the fixed description text in the SQL below. The row is
    ''' listed by ShowMechServices.
    ''' </summary>
    Public Sub SubmitAltinatorService()
        Try
            myConnection.Open()

            myQuery = "insert into service(Description, ServiceType, ServMilage, DateServiced, TodayDate) values('Altinator replaced.', 'Mechanical', @ServMilage, convert(varchar(10), @DateServiced, 110), getdate())"

            ' Create a SqlCommand object
            Dim myCommand As SqlCommand = New SqlCommand(myQuery, myConnection)

            Dim servMilageParam As New SqlParameter()
            servMilageParam.ParameterName = "@ServMilage"
            servMilageParam.Value = CurrentMiles
            myCommand.Parameters.Add(servMilageParam)

            ' Create a parameter for the Date
            Dim dateParam As New SqlParameter()
            dateParam.ParameterName = "@DateServiced"
            dateParam.Value = DateServiced
            myCommand.Parameters.Add(dateParam)

            ' Execute the INSERT query
            myCommand.ExecuteNonQuery()
            MessageBox.Show("ALTINATOR SERVICE SUBMITTED!")

            ' Close the database connection
            myConnection.Close()
        Catch ex As Exception
            MessageBox.Show("Problem inserting altinator service into database.")
        Finally
            myConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a 'Wear And Tear' row whose description is the caller's OtherDescWT text instead of
    ''' a fixed string.
    ''' </summary>
    Public Sub SubmitOtherWTService()

        Try
            myConnection.Open()

            myQuery = "insert into service(Description, ServiceType, ServMilage, DateServiced, TodayDate) values(@Description, 'Wear And Tear', @ServMilage, convert(varchar(10), @DateServiced, 110), getdate())"

            ' Create a SqlCommand object
            Dim myCommand As SqlCommand = New SqlCommand(myQuery, myConnection)

            Dim descParam As New SqlParameter()
            descParam.ParameterName = "@Description"
            ' Set OtherDescWT before calling. A Nothing value leaves the parameter unsupplied, SQL
            ' Server rejects the insert, and the failure lands in the generic catch.
            descParam.Value = OtherDescWT
            myCommand.Parameters.Add(descParam)

            Dim servMilageParam As New SqlParameter()
            servMilageParam.ParameterName = "@ServMilage"
            servMilageParam.Value = CurrentMiles
            myCommand.Parameters.Add(servMilageParam)

            ' Create a parameter for the Date
            Dim dateParam As New SqlParameter()
            dateParam.ParameterName = "@DateServiced"
            dateParam.Value = DateServiced
            myCommand.Parameters.Add(dateParam)

            ' Execute the INSERT query
            myCommand.ExecuteNonQuery()
            MessageBox.Show("OTHER WEAR & TEAR SERVICE SUBMITTED!")

            ' Close the database connection
            myConnection.Close()
        Catch ex As Exception
            MessageBox.Show("Problem inserting other wear and tear services into database.")
        Finally
            myConnection.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Inserts a 'Miscellaneous' row whose description is the caller's OtherDescMisc text.
    ''' </summary>
    Public Sub SubmitOtherMiscService()

        Try
            myConnection.Open()

            myQuery = "insert into service(Description, ServiceType, ServMilage, DateServiced, TodayDate) values(@Description, 'Miscellaneous', @ServMilage, convert(varchar(10), @DateServiced, 110), getdate())"

            ' Create a SqlCommand object
            Dim myCommand As SqlCommand = New SqlCommand(myQuery, myConnection)

            Dim descParam As New SqlParameter()
            descParam.ParameterName = "@Description"
            ' Sent as a parameter, so any quotes in the text are stored as typed rather than
            ' ending the SQL string. A Nothing value makes the insert fail.
            descParam.Value = OtherDescMisc
            myCommand.Parameters.Add(descParam)

            Dim servMilageParam As New SqlParameter()
            servMilageParam.ParameterName = "@ServMilage"
            servMilageParam.Value = CurrentMiles
            myCommand.Parameters.Add(servMilageParam)

            ' Create a parameter for the Date
            Dim dateParam As New SqlParameter()
            dateParam.ParameterName = "@DateServiced"
            dateParam.Value = DateServiced()
            myCommand.Parameters.Add(dateParam)

            ' Execute the INSERT query
            myCommand.ExecuteNonQuery()
            MessageBox.Show("OTHER MISCELLANEOUS SERVICE SUBMITTED!")

            ' Close the database connection
            myConnection.Close()
        Catch ex As Exception
            MessageBox.Show("Problem inserting other miscellaneous services into database.")
        Finally
            myConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a 'Mechanical' row whose description is the caller's OtherDescMech text.
    ''' </summary>
    Public Sub SubmitOtherMechService()

        Try
            myConnection.Open()

            myQuery = "insert into service(Description, ServiceType, ServMilage, DateServiced, TodayDate) values(@Description, 'Mechanical', @ServMilage, convert(varchar(10), @DateServiced, 110), getdate())"

            ' Create a SqlCommand object
            Dim myCommand As SqlCommand = New SqlCommand(myQuery, myConnection)

            Dim descParam As New SqlParameter()
            descParam.ParameterName = "@Description"
            ' A Nothing OtherDescMech leaves @Description unsupplied, and the insert fails into
            ' the catch below.
            descParam.Value = OtherDescMech
            myCommand.Parameters.Add(descParam)

            Dim servMilageParam As New SqlParameter()
            servMilageParam.ParameterName = "@ServMilage"
            servMilageParam.Value = CurrentMiles
            myCommand.Parameters.Add(servMilageParam)

            ' Create a parameter for the Date
            Dim dateParam As New SqlParameter()
            dateParam.ParameterName = "@DateServiced"
            dateParam.Value = DateServiced()
            myCommand.Parameters.Add(dateParam)

            ' Execute the INSERT query
            myCommand.ExecuteNonQuery()
            MessageBox.Show("OTHER MECHANICAL SERVICE SUBMITTED!")

            ' Close the database connection
            myConnection.Close()
        Catch ex As Exception
            MessageBox.Show("Problem inserting other mechanical services into database.")
        Finally
            myConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Builds a ListBox with three sections, each newest first: air filter rows, oil rows, and
    ''' 'Miscellaneous' rows that have a ServMilage. A blank separator item follows each non-empty
    ''' air filter or oil section. For each section, a count query sizes four parallel arrays, a
    ''' second query fills them, and then one line per row is formatted. On any exception it shows
    ''' the message and stack trace and returns an emptied ListBox rather than Nothing.
    ''' </summary>
    Public Function ShowMiscServices() As ListBox
        Dim myQuery As String
        Dim myCommand As SqlCommand
        Dim myReader As SqlDataReader

        Dim tempMscListBox As New ListBox

        Try

            Dim totalAFChange, totalOILChange, totalMiscServ As Integer
            Dim i As Integer

            myConnection.Open()

            ' Counts the rows the next query will return, so the arrays below can be sized.
            myQuery = "select count(*) from service where AirFilterMilage is not null "
            myCommand = New SqlCommand(myQuery, myConnection)
            myCommand.CommandType = CommandType.Text
            myReader = myCommand.ExecuteReader()

            Do While myReader.Read()
                totalAFChange = myReader(0)
            Loop

            myReader.Close()

            myQuery = "select Description, AirFilterMilage, DateAFChanged, ServiceType from service where AirFilterMilage is not null order by DateAFChanged desc"
            myCommand = New SqlCommand(myQuery, myConnection)
            myCommand.CommandType = CommandType.Text
            myReader = myCommand.ExecuteReader()


            i = 0
            ' Dim with the count as its upper bound gives count + 1 elements. For 3 rows, indices
            ' 0 to 3 exist, so index 3 stays Nothing and the IsNot Nothing test below skips it.
            Dim updatedAFDescArray(totalAFChange) As String
            Dim updatedAFMilesArray(totalAFChange) As String
            Dim updatedAFDateArray(totalAFChange) As String
            Dim updatedAFTypeArray(totalAFChange) As String
            Dim yesAirFilter = "N"
            Dim yesOil = "N"

            Do While myReader.Read()
                ' Each column is converted to String on assignment: the mileage as plain digits
                ' and the date in the current culture's text.
                updatedAFDescArray(i) = myReader(0)
                updatedAFMilesArray(i) = myReader(1)
                updatedAFDateArray(i) = myReader(2)
                updatedAFTypeArray(i) = myReader(3)
                i = i + 1
            Loop


            For i = 0 To updatedAFDescArray.Length - 1

                If updatedAFDescArray(i) IsNot Nothing Then

                    ' PadRight(23) widens short descriptions to 23 characters so that the mileage
                    ' text starts at the same character position; longer descriptions are left
                    ' unchanged. FormatNumber with 0 decimals renders '42000' as '42,000' under a
                    ' US culture.
                    tempMscListBox.Items.Add("DESCRIPTION:  " & updatedAFDescArray(i).Trim.PadRight(23, " "c) & _
                                             "       MILAGE ON CAR:  " & FormatNumber(updatedAFMilesArray(i), 0) & _
                                             "      DATE AIR FILTER CHANGED:  " & updatedAFDateArray(i) & _
                                             "    SERVICE TYPE:  " & updatedAFTypeArray(i))
                    yesAirFilter = "Y"
                End If

            Next

            ' The separator is added only if this section added a line, so an empty section leaves
            ' no blank gap.
            If yesAirFilter = "Y" Then
                tempMscListBox.Items.Add(vbCrLf)
            End If

            myReader.Close()

            ' Now add in oil changes
            myQuery = "select count(*) from service where OilMilage is not null "
            myCommand = New SqlCommand(myQuery, myConnection)
            myCommand.CommandType = CommandType.Text
            myReader = myCommand.ExecuteReader()

            Do While myReader.Read()
                totalOILChange = myReader(0)
            Loop

            myReader.Close()

            myQuery = "select Description, OilMilage, DateOilChanged, ServiceType from service where OilMilage is not null order by DateOilChanged desc"
            myCommand = New SqlCommand(myQuery, myConnection)
            myCommand.CommandType = CommandType.Text
            myReader = myCommand.ExecuteReader()


            i = 0
            Dim updatedOILDescArray(totalOILChange) As String
            Dim updatedOILMilesArray(totalOILChange) As String
            Dim updatedOILDateArray(totalOILChange) As String
            Dim updatedOILTypeArray(totalOILChange) As String

            Do While myReader.Read()
                updatedOILDescArray(i) = myReader(0)
                updatedOILMilesArray(i) = myReader(1)
                updatedOILDateArray(i) = myReader(2)
                updatedOILTypeArray(i) = myReader(3)
                i = i + 1
            Loop

            myReader.Close()
            For i = 0 To updatedOILDescArray.Length - 1

                If updatedOILDescArray(i) IsNot Nothing Then
                    ' Only when no air filter line came first, so the list is still empty, is the
                    ' first oil description trimmed and padded; later oil lines use the
                    ' description as read. Clear on the empty list changes nothing.
                    If tempMscListBox.Items.Count = 0 Then

                        tempMscListBox.Items.Clear()

                        tempMscListBox.Items.Add("DESCRIPTION:  " & updatedOILDescArray(i).Trim.PadRight(23, " "c) & _
                                     "       MILAGE ON CAR:  " & FormatNumber(updatedOILMilesArray(i), 0) & _
                                     "      DATE AIR FILTER CHANGED:  " & updatedOILDateArray(i) & _
                                     "    SERVICE TYPE:  " & updatedOILTypeArray(i))
                        yesOil = "Y"
                    Else
                        tempMscListBox.Items.Add("DESCRIPTION:  " & updatedOILDescArray(i) & _
                                                 "       MILAGE ON CAR:  " & FormatNumber(updatedOILMilesArray(i), 0) & _
                                                 "      DATE AIR FILTER CHANGED:  " & updatedOILDateArray(i) & _
                                                 "    SERVICE TYPE:  " & updatedOILTypeArray(i))
                        yesOil = "Y"

                    End If
                End If

            Next

            If yesOil = "Y" Then
                tempMscListBox.Items.Add(vbCrLf)
            End If


            ' The air filter and oil inserts write no ServMilage value. This filter selects rows
            ' that have one, which the 'Miscellaneous' Submit methods write.
            myQuery = "select count(*) from service where ServMilage is not null and ServiceType = 'Miscellaneous'"
            myCommand = New SqlCommand(myQuery, myConnection)
            myCommand.CommandType = CommandType.Text
            myReader = myCommand.ExecuteReader()

            Do While myReader.Read()
                totalMiscServ = myReader(0)
            Loop

            myReader.Close()

            myQuery = "select Description, ServMilage, DateServiced, ServiceType from service where ServMilage is not null and ServiceType = 'Miscellaneous' order by DateServiced desc"
            myCommand = New SqlCommand(myQuery, myConnection)
            myCommand.CommandType = CommandType.Text
            myReader = myCommand.ExecuteReader()

            i = 0

            Dim updatedMscDescArray(totalMiscServ) As String
            Dim updatedMscMilesArray(totalMiscServ) As String
            Dim updatedMscDateArray(totalMiscServ) As String
            Dim updatedMscTypeArray(totalMiscServ) As String

            Do While myReader.Read()
                updatedMscDescArray(i) = myReader(0)
                updatedMscMilesArray(i) = myReader(1)
                updatedMscDateArray(i) = myReader(2)
                updatedMscTypeArray(i) = myReader(3)
                i = i + 1
            Loop
            myReader.Close()

            For i = 0 To updatedMscDescArray.Length - 1
                If updatedMscDescArray(i) IsNot Nothing Then
                    If tempMscListBox.Items.Count = 0 Then
                        tempMscListBox.Items.Clear()
                        tempMscListBox.Items.Add("DESCRIPTION:  " & updatedMscDescArray(i).Trim.PadRight(23, " "c) & _
                                                 "       MILAGE ON CAR:  " & FormatNumber(updatedMscMilesArray(i), 0) & _
                                             "      DATE AIR FILTER CHANGED:  " & updatedMscDateArray(i) & _
                                             "    SERVICE TYPE:  " & updatedMscTypeArray(i))

                    Else
                        tempMscListBox.Items.Add("DESCRIPTION:  " & updatedMscDescArray(i).Trim.PadRight(23, " "c) & _
                                                 "       MILAGE ON CAR:  " & FormatNumber(updatedMscMilesArray(i), 0) & _
                                             "      DATE AIR FILTER CHANGED:  " & updatedMscDateArray(i) & _
                                             "    SERVICE TYPE:  " & updatedMscTypeArray(i))

                    End If
                End If

            Next

            ' Separators follow only non-empty sections, so a count of 0 means all three sections
            ' were empty.
            If tempMscListBox.Items.Count = 0 Then
                MessageBox.Show("There Hasn't Been Any Miscellaneous Work Done On Your Vehicle.")
            End If
            myConnection.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message & vbCrLf & ex.StackTrace, ex.GetType().ToString())
            ' Discards any lines already built, so the caller gets an empty list after an error.
            tempMscListBox.Items.Clear()
        Finally
            myConnection.Close()
        End Try

        Return tempMscListBox

    End Function


    ''' <summary>
    ''' Lists 'Wear And Tear' rows that have a ServMilage, newest DateServiced first, one formatted
    ''' line each. The arrays are sized by a count query, as in ShowMiscServices. On any exception
    ''' it shows the message and stack trace and returns an empty ListBox.
    ''' </summary>
    Public Function ShowWTServices() As ListBox
        Dim myQuery As String
        Dim myCommand As SqlCommand
        Dim myReader As SqlDataReader

        Dim tempWTListBox As New ListBox

        Try

            Dim totalWTservice As Integer
            myConnection.Open()

            myQuery = "select count(*) from service where ServMilage is not null and ServiceType = 'Wear And Tear'"
            myCommand = New SqlCommand(myQuery, myConnection)
            myCommand.CommandType = CommandType.Text
            myReader = myCommand.ExecuteReader()

            Do While myReader.Read()
                totalWTservice = myReader(0)
            Loop

            myReader.Close()

            myQuery = "select Description, ServMilage, DateServiced, ServiceType from service where ServMilage is not null and ServiceType = 'Wear And Tear' order by DateServiced desc"
            myCommand = New SqlCommand(myQuery, myConnection)
            myCommand.CommandType = CommandType.Text
            myReader = myCommand.ExecuteReader()

            Dim i = 0

            Dim updatedWTDescArray(totalWTservice) As String
            Dim updatedWTMilesArray(totalWTservice) As String
            Dim updatedWTDateArray(totalWTservice) As String
            Dim updatedWTTypeArray(totalWTservice) As String

            Do While myReader.Read()
                updatedWTDescArray(i) = myReader(0)
                updatedWTMilesArray(i) = myReader(1)
                updatedWTDateArray(i) = myReader(2)
                updatedWTTypeArray(i) = myReader(3)
                i = i + 1
            Loop
            myReader.Close()
            ' Closed before formatting, because the lines are built from the arrays alone; the
            ' later Close calls then have no effect.
            myConnection.Close()

            For i = 0 To updatedWTDescArray.Length - 1
                ' The extra last element is Nothing, and in VB Nothing = vbNullString is True, so
                ' the loop stops there. A stored empty description also equals vbNullString, so it
                ' ends the list at that row.
                If updatedWTDescArray(i) = vbNullString Then
                    Exit For
                Else
                    tempWTListBox.Items.Add("DESCRIPTION:  " & updatedWTDescArray(i).PadRight(15, " "c) & _
                                      "       MILAGE ON CAR:  " & FormatNumber(updatedWTMilesArray(i), 0) & _
                                  "      DATE SERVICED:  " & updatedWTDateArray(i) & _
                                  "    SERVICE TYPE:  " & updatedWTTypeArray(i))

                End If
            Next

            If tempWTListBox.Items.Count = 0 Then
                MessageBox.Show("There Hasn't Been Any Wear And Tear Work Done On Your " & _
                                "Vehicle.")
            End If

            myConnection.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message & vbCrLf & ex.StackTrace, ex.GetType().ToString())
            tempWTListBox.Items.Clear()
        Finally
            myConnection.Close()
        End Try

        Return tempWTListBox
    End Function

    ''' <summary>
    ''' Lists 'Mechanical' rows the same way as ShowWTServices, padding descriptions to 18
    ''' characters. Unlike the other two Show methods, it returns Nothing after an exception, so
    ''' callers must check for Nothing before using the result.
    ''' </summary>
    Public Function ShowMechServices() As ListBox

        Dim myQuery As String
        Dim myCommand As SqlCommand
        Dim myReader As SqlDataReader

        Dim tempMECListBox As New ListBox

        Try

            Dim totalMECservice As Integer
            myConnection.Open()

            myQuery = "select count(*) from service where ServMilage is not null and ServiceType = 'Mechanical'"
            myCommand = New SqlCommand(myQuery, myConnection)
            myCommand.CommandType = CommandType.Text
            myReader = myCommand.ExecuteReader()

            Do While myReader.Read()
                totalMECservice = myReader(0)
            Loop

            myReader.Close()

            myQuery = "select Description, ServMilage, DateServiced, ServiceType from service where ServMilage is not null and ServiceType = 'Mechanical' order by DateServiced desc"
            myCommand = New SqlCommand(myQuery, myConnection)
            myCommand.CommandType = CommandType.Text
            myReader = myCommand.ExecuteReader()

            Dim i = 0

            Dim updatedMECDescArray(totalMECservice) As String
            Dim updatedMECMilesArray(totalMECservice) As String
            Dim updatedMECDateArray(totalMECservice) As String
            Dim updatedMECTypeArray(totalMECservice) As String

            Do While myReader.Read()
                updatedMECDescArray(i) = myReader(0)
                updatedMECMilesArray(i) = myReader(1)
                updatedMECDateArray(i) = myReader(2)
                updatedMECTypeArray(i) = myReader(3)
                i = i + 1
            Loop

            myReader.Close()
            myConnection.Close()

            For i = 0 To updatedMECDescArray.Length - 1
                If updatedMECDescArray(i) = vbNullString Then
                    Exit For
                Else
                    tempMECListBox.Items.Add("DESCRIPTION:  " & updatedMECDescArray(i).PadRight(18, " "c) & _
                                      "       MILAGE ON CAR:  " & FormatNumber(updatedMECMilesArray(i), 0) & _
                                  "      DATE SERVICED:  " & updatedMECDateArray(i) & _
                                  "    SERVICE TYPE:  " & updatedMECTypeArray(i))

                End If
            Next

            If tempMECListBox.Items.Count = 0 Then
                MessageBox.Show("There Hasn't Been Any Mechancial Work Done On Your " & _
                                "Vehicle.")
                ' The list is already empty at this point, so Clear changes nothing.
                tempMECListBox.Items.Clear()
            End If

            myConnection.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message & vbCrLf & ex.StackTrace, ex.GetType().ToString())
            Return Nothing
        Finally
            myConnection.Close()
        End Try

        Return tempMECListBox
    End Function


    ''' <summary>
    ''' Removes every row from service and then from car, each DELETE committing on its own, and
    ''' reports 'ACCOUNT DELETED'. If the car delete fails, the service rows are already gone, and
    ''' the error message appears instead of the success message.
    ''' </summary>
    Public Sub DeleteAccount()

        Try
            myConnection.Open()
            Dim tempTableQuery As String = "delete from service"
            Dim tempTableQueryCar As String = "delete from car"
            ' This batch begins and commits a transaction in one statement and runs after both
            ' deletes, so it does not group them.
            Dim tempTableQueryTrans As String = "begin transaction commit"
            Dim tempCommand As SqlCommand = New SqlCommand(tempTableQuery, myConnection)
            tempCommand.ExecuteNonQuery()
            Dim tempCommandCar As SqlCommand = New SqlCommand(tempTableQueryCar, myConnection)
            tempCommandCar.ExecuteNonQuery()
            Dim tempCommandTrans As SqlCommand = New SqlCommand(tempTableQueryTrans, myConnection)
            tempCommandTrans.ExecuteNonQuery()
            MessageBox.Show("ACCOUNT DELETED", "User Account")
            myConnection.Close()

        Catch ex As DBConcurrencyException
            System.Windows.Forms.MessageBox.Show("A concurrency error occurred. Some rows were not updated.", "Concurrency Error")

        Catch ex As DataException
            System.Windows.Forms.MessageBox.Show(ex.Message, ex.GetType.ToString)

        Catch ex As SqlException
            System.Windows.Forms.MessageBox.Show("Database Error # " & _
                ex.ErrorCode & ": " & ex.Message, ex.GetType().ToString())

        Finally
            myConnection.Close()
        End Try

    End Sub

    ''' <summary>
    ''' There is no WHERE clause, so every row of service gets the same OilLevel and OilCheckDate.
    ''' OilLevelChecked and LastCheckAndOilLevel take the value from the last checked row they read,
    ''' and that only works while all checked rows carry the same value. If service has no rows,
    ''' nothing is stored, but no exception is raised and the success message still shows.
    ''' </summary>
    Public Sub UpdateFullOil()
        dataError = False
        Try
            myConnection.Open()

            insertOilUpdate = "update service set OilLevel = 'FULL', OilCheckDate = @OilCheckDate"
            Dim myCommand As SqlCommand = New SqlCommand(insertOilUpdate, myConnection)
            ' The date goes as a datetime value, so no culture's text form is involved.
            myCommand.Parameters.AddWithValue("@OilCheckDate", datDate)
            myCommand.ExecuteNonQuery()

            myConnection.Close()

        Catch ex As DBConcurrencyException
            dataError = True
            System.Windows.Forms.MessageBox.Show("A concurrency error occurred. Some rows were not updated.", "Concurrency Error")

        Catch ex As DataException
            dataError = True
            System.Windows.Forms.MessageBox.Show(ex.Message, ex.GetType.ToString)

        Catch ex As SqlException
            dataError = True
            System.Windows.Forms.MessageBox.Show("Database Error # " & _
                ex.ErrorCode & ": " & ex.Message, ex.GetType().ToString())

        Finally
            myConnection.Close()
        End Try

 
        ' Shows success whenever no handled exception has occurred in this call, even if the
        ' update changed no rows.
        If dataError <> True Then
            ' The 2-week interval matches the 14-day limit that LastCheckAndOilLevel uses for a
            ' FULL reading.
            System.Windows.Forms.MessageBox.Show("Oil level of FULL has been inserted " & _
                                                 "into the database on: " & datDate & vbCrLf & vbCrLf & _
                                                 "Please check your oil again in 2 WEEKS.")
        End If
    End Sub

    ''' <summary>
    ''' Sets OilLevel to 'HALF FULL' and OilCheckDate to datDate on every service row, with the same
    ''' dataError steps as UpdateFullOil. Its message asks for a new check in 1 week, matching the
    ''' 7-day limit in LastCheckAndOilLevel.
    ''' </summary>
    Public Sub UpdateHalfOil()
        dataError = False
        Try
            myConnection.Open()

            ' The level text must match the literals that LastCheckAndOilLevel compares against. A
            ' different spelling stores the value, but that method then shows no message for it.
            insertOilUpdate = "update service set OilLevel = 'HALF FULL', OilCheckDate = @OilCheckDate"
            Dim myCommand As SqlCommand = New SqlCommand(insertOilUpdate, myConnection)
            myCommand.Parameters.AddWithValue("@OilCheckDate", datDate)
            myCommand.ExecuteNonQuery()

            myConnection.Close()

        Catch ex As DBConcurrencyException
            dataError = True
            System.Windows.Forms.MessageBox.Show("A concurrency error occurred. Some rows were not updated.", "Concurrency Error")

        Catch ex As DataException
            dataError = True
            System.Windows.Forms.MessageBox.Show(ex.Message, ex.GetType.ToString)

        Catch ex As SqlException
            dataError = True
            System.Windows.Forms.MessageBox.Show("Database Error # " & _
                ex.ErrorCode & ": " & ex.Message, ex.GetType().ToString())

        Finally
            myConnection.Close()
        End Try


        If dataError <> True Then
            System.Windows.Forms.MessageBox.Show("Oil level of HALF FULL has been inserted " & _
                                                 "into the database on: " & datDate & vbCrLf & vbCrLf & _
                                                 "Please check your oil again in 1 WEEK.")
        End If
    End Sub

    ''' <summary>
    ''' Works like UpdateFullOil with 'ADD A QUART'. LastCheckAndOilLevel reports that level without
    ''' a day count.
    ''' </summary>
    Public Sub UpdateAddOil()
        dataError = False
        Try
            myConnection.Open()

            insertOilUpdate = "update service set OilLevel = 'ADD A QUART', OilCheckDate = @OilCheckDate"
            Dim myCommand As SqlCommand = New SqlCommand(insertOilUpdate, myConnection)
            myCommand.Parameters.AddWithValue("@OilCheckDate", datDate)
            myCommand.ExecuteNonQuery()

            myConnection.Close()

        Catch ex As DBConcurrencyException
            dataError = True
            System.Windows.Forms.MessageBox.Show("A concurrency error occurred. Some rows were not updated.", "Concurrency Error")

        Catch ex As DataException
            dataError = True
            System.Windows.Forms.MessageBox.Show(ex.Message, ex.GetType.ToString)

        Catch ex As SqlException
            dataError = True
            System.Windows.Forms.MessageBox.Show("Database Error # " & _
                ex.ErrorCode & ": " & ex.Message, ex.GetType().ToString())

        Finally
            myConnection.Close()
        End Try


        If dataError <> True Then
            System.Windows.Forms.MessageBox.Show("Oil level of ADD A QUART has been inserted " & _
                                                 "into the database on: " & datDate & vbCrLf & vbCrLf & _
                                                 "Please Add 1 quart of oil to your vehicle.")
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the OilCheckDate of the last non-null row read equals today's date.
    ''' With no checked row, the date stays 1 January 0001 and the method returns False. Database
    ''' errors also return False, so a failed read looks the same as an unchecked day.
    ''' </summary>
    Public Function OilLevelChecked() As Boolean
        Dim oilCheckedDate As Date
        Dim dateToday As Date = System.DateTime.Today()
        Dim checkedToday As Boolean
        Dim myQuery As String
        Dim myCommand As SqlCommand
        Dim myReader As SqlDataReader

        Try

            myConnection.Open()

            myQuery = "Select OilCheckDate from service where OilCheckDate is not null"
            myCommand = New SqlCommand(myQuery, myConnection)
            myCommand.CommandType = CommandType.Text
            myReader = myCommand.ExecuteReader
            Do While myReader.Read()
                oilCheckedDate = myReader(0)
            Loop
            myReader.Close()
            ' Date equality also compares the time of day. datDate is a midnight value from Today,
            ' so a date written by the Update methods earlier on the same day matches. Example:
            ' written 3 May and read 3 May gives True; read 4 May gives False.
            If (oilCheckedDate = dateToday) Then
                checkedToday = True
            End If

            myConnection.Close()

            If checkedToday = True Then
                Return True
            Else
                Return False
            End If

        Catch ex As DBConcurrencyException
            System.Windows.Forms.MessageBox.Show("A concurrency error occurred. Some rows were not updated.", "Concurrency Error")

            Return False

        Catch ex As DataException
            System.Windows.Forms.MessageBox.Show(ex.Message, ex.GetType.ToString)

            Return False

        Catch ex As SqlException
            System.Windows.Forms.MessageBox.Show("Database Error #: " & _
                 ex.ErrorCode & ": " & ex.Message, ex.GetType().ToString)

            Return False

        Finally
            myConnection.Close()
        End Try


    End Function

    ''' <summary>
    ''' Finds the last checked OilLevel and its date and shows a reminder: overdue or days left for
    ''' FULL (14 days) and HALF FULL (7 days), an add-oil reminder for ADD A QUART, or a
    ''' never-checked notice. With no service rows, or a level other than these, no message appears.
    ''' </summary>
    Public Sub LastCheckAndOilLevel()
        Dim oilCheck As String = ""
        Dim oilCheckedDate As Date
        Dim dateToday As Date = System.DateTime.Today()
        Dim daysToCheck As Integer

        Dim myQuery As String
        Dim myCommand As SqlCommand
        Dim myReader As SqlDataReader

        ' Reads every row, including never-checked ones, unlike OilLevelChecked, which keeps only
        ' rows with an OilCheckDate.
        myQuery = "Select OilCheckDate, OilLevel from service"


        Try

            myConnection.Open()

            myCommand = New SqlCommand(myQuery, myConnection)
            myCommand.CommandType = CommandType.Text
            myReader = myCommand.ExecuteReader()
            Do While myReader.Read()
                ' A row whose OilLevel is a single space or NULL was recorded after the last check,
                ' so it counts as never checked only while no checked row has been read. The loop
                ' keeps the values from the last checked row read.
                Dim temp As String = myReader(1).ToString()
                If temp.Trim() = "" Then
                    If oilCheck = "" Then oilCheck = "NEVER"
                Else
                    oilCheckedDate = myReader(0)
                    oilCheck = myReader(1)
                End If
            Loop
            myReader.Close()

            ' TimeSpan.Days counts whole days. Example: FULL checked on 1 May with today 10 May
            ' gives 9, so the message says 5 days; on 15 May it gives 14 and the overdue message
            ' shows.
            daysToCheck = dateToday.Subtract(oilCheckedDate).Days

            ' FULL allows 14 days and HALF FULL allows 7; on the 14th or 7th day the check is due.
            If oilCheck = "FULL" And daysToCheck >= 14 Then
                MessageBox.Show("Please check your oil level as soon as possible because it's been" & vbCrLf & _
                                " past 2 weeks since it was last checked.")
            ElseIf oilCheck = "FULL" And daysToCheck < 14 Then
                MessageBox.Show("Your oil level was FULL when it was last checked on " & oilCheckedDate _
                                & "." & vbCrLf & "Please check your oil level in " & 14 - daysToCheck _
                                & " days.")
            ElseIf oilCheck = "HALF FULL" And daysToCheck >= 7 Then
                MessageBox.Show("Your oil level was HALF FULL when it was last checked and it's been over a week since it was checked. " & vbCrLf & "Please check it as soon as possible.")
            ElseIf oilCheck = "HALF FULL" And daysToCheck < 7 Then
                MessageBox.Show("Your oil level was HALF FULL when it was last checked on " & oilCheckedDate _
                                & "." & vbCrLf & "Please check your oil level in " & 7 - daysToCheck _
                                & " days.")
            ElseIf oilCheck = "ADD A QUART" Then
                MessageBox.Show("Your last oil level indicated that you needed to ADD A QUART." & vbCrLf _
                                & "If you didn't add a quart please do so now.")
            ElseIf oilCheck = "NEVER" Then
                MessageBox.Show("Your oil has never been checked and reported for this vehicle." _
                                & vbCrLf & "Please check at your earliest convenience.")
            End If

            myConnection.Close()

        Catch ex As DBConcurrencyException
            System.Windows.Forms.MessageBox.Show("A concurrency error occurred. Some rows were not updated.", "Concurrency Error")

        Catch ex As DataException
            System.Windows.Forms.MessageBox.Show(ex.Message, ex.GetType.ToString)


        Catch ex As SqlException
            System.Windows.Forms.MessageBox.Show("Database Error# " & _
                   ex.ErrorCode & ": " & ex.Message, ex.GetType().ToString)

        Finally
            myConnection.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Returns True when service has no rows at all, counting every kind of row this class writes.
    ''' A caught database error returns False, the same result as a table with rows.
    ''' </summary>
    Public Function FirstTimeServiced() As Boolean
        Dim myQuery As String
        Dim myCommand As SqlCommand
        Dim myReader As SqlDataReader
        Dim numsServicesDone As Integer

        myQuery = "Select count(*) from service"

        Try
            myConnection.Open()
            myCommand = New SqlCommand(myQuery, myConnection)
            myCommand.CommandType = CommandType.Text
            myReader = myCommand.ExecuteReader()
            Do While myReader.Read()
                numsServicesDone = myReader(0)
            Loop
            myReader.Close()
            myConnection.Close()

            ' count(*) returns one row even for an empty table, so numsServicesDone is always set
            ' by the loop when the query succeeds.
            If numsServicesDone = 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As DBConcurrencyException
            System.Windows.Forms.MessageBox.Show("A concurrency eror occurred. Some rows were not updated", "Concurrency Error")

            Return False

        Catch ex As DataException
            System.Windows.Forms.MessageBox.Show(ex.Message, ex.GetType.ToString)

            Return False

        Catch ex As SqlException
            System.Windows.Forms.MessageBox.Show("Data Error# " & ex.ErrorCode & ": " & ex.Message, ex.GetType.ToString)

            Return False

        Finally
            myConnection.Close()
        End Try

    End Function
End Class
