' Part of the SQL Server stand-in (see Program.vb): runs SQL Server's dialect, as the program writes
' it, in a SQLite file, and keeps the SQL Server behaviour that the program relies on.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Microsoft.Data.Sqlite

Public Enum ColumnType
    Int
    Real
    Float
    DateTime
    NVarChar
End Enum

''' <summary>
''' What one statement gave: rows (Columns is Nothing when it gives none) and the number of rows
''' read or changed (-1 when no number applies).
''' </summary>
Public Class StatementResult
    Public Columns As String()
    Public Types As ColumnType()
    Public ReadOnly Rows As New List(Of Object())
    Public Count As Integer = -1
End Class

Public Class Database
    ' How a datetime is kept in SQLite: text that sorts in time order.
    Private Const Stored As String = "yyyy-MM-dd HH:mm:ss.fff"
    Private Shared ReadOnly StoredForm As New Regex("^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d\.\d{3}$")
    Private Shared ReadOnly Invariant As CultureInfo = CultureInfo.InvariantCulture

    Private ReadOnly connectionString As String
    Private ReadOnly dateColumns As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)

    ''' <summary>
    ''' Opens the SQLite file, creating the tables from the schema when the file is new. Every
    ''' datetime column gets triggers that turn what is written to it into a datetime, as SQL Server
    ''' converts text on insert and update.
    ''' </summary>
    Public Sub New(file As String, schemaFile As String)
        Dim isNew As Boolean = Not IO.File.Exists(file)
        connectionString = "Data Source=" & file
        Using db As SqliteConnection = Open()
            If isNew Then Run(db, IO.File.ReadAllText(schemaFile))
            For Each table As Object() In Query(db, "select name from sqlite_master where type = 'table'")
                Dim columns As New List(Of String)
                For Each column As Object() In Query(db, "select name, type from pragma_table_info('" & CStr(table(0)) & "')")
                    If CStr(column(1)).ToLowerInvariant().Contains("date") Then columns.Add(CStr(column(0)))
                Next
                If columns.Count = 0 Then Continue For
                dateColumns.UnionWith(columns)
                Dim update As String = "update " & CStr(table(0)) & " set " &
                    String.Join(", ", columns.Select(Function(c) c & " = sqlserver_datetime(" & c & ")")) & " where rowid = new.rowid; end;"
                Run(db, "create trigger if not exists " & CStr(table(0)) & "_insert_datetime after insert on " & CStr(table(0)) & " begin " & update &
                    "create trigger if not exists " & CStr(table(0)) & "_update_datetime after update on " & CStr(table(0)) & " begin " & update)
            Next
        End Using
    End Sub

    ''' <summary>
    ''' A connection with SQL Server's functions that the program's statements call.
    ''' </summary>
    Public Function Open() As SqliteConnection
        Dim db As New SqliteConnection(connectionString)
        db.Open()
        db.CreateFunction("getdate", Function() Now.ToString(Stored, Invariant))
        db.CreateFunction("sqlserver_datetime", Function(value As Object) If(IsNull(value), DBNull.Value, CObj(ToStored(value))))
        db.CreateFunction("sqlserver_text", Function(value As Object) If(IsNull(value), DBNull.Value, CObj(DefaultText(ToDate(value)))))
        db.CreateFunction("convert", Function(value As Object, style As Long) If(IsNull(value), DBNull.Value, CObj(ConvertToText(value, style))))
        db.CreateFunction("dateadd", Function(part As String, number As Long, value As Object) If(IsNull(value), DBNull.Value, CObj(AddMonths(part, number, value))))
        Return db
    End Function

    ''' <summary>
    ''' Runs a batch (or the statement of sp_executesql) with its parameters, one result a statement.
    ''' </summary>
    Public Function Execute(db As SqliteConnection, sql As String, parameters As Dictionary(Of String, Object)) As List(Of StatementResult)
        Dim results As New List(Of StatementResult)
        For Each statement As String In Translate(sql, parameters)
            Using command As SqliteCommand = db.CreateCommand()
                command.CommandText = statement
                For Each parameter In parameters
                    command.Parameters.AddWithValue(parameter.Key, If(TypeOf parameter.Value Is Date, CDate(parameter.Value).ToString(Stored, Invariant), parameter.Value))
                Next
                results.Add(Read(command))
            End Using
        Next
        Return results
    End Function

    Private Shared Function Read(command As SqliteCommand) As StatementResult
        Dim result As New StatementResult
        Dim declared As String()
        Using reader As SqliteDataReader = command.ExecuteReader()
            If reader.FieldCount = 0 Then
                result.Count = reader.RecordsAffected
                Return result
            End If
            ReDim declared(reader.FieldCount - 1)
            ReDim result.Columns(reader.FieldCount - 1)
            For i As Integer = 0 To reader.FieldCount - 1
                result.Columns(i) = reader.GetName(i)
                Try
                    declared(i) = reader.GetDataTypeName(i).ToLowerInvariant()
                Catch ex As InvalidOperationException
                    declared(i) = ""
                End Try
            Next
            While reader.Read()
                Dim row(reader.FieldCount - 1) As Object
                reader.GetValues(row)
                result.Rows.Add(row)
            End While
        End Using
        result.Count = result.Rows.Count
        ReDim result.Types(result.Columns.Length - 1)
        For i As Integer = 0 To result.Columns.Length - 1
            Dim column As Integer = i
            result.Types(i) = ColumnTypeOf(declared(i), result.Rows.Select(Function(row) row(column)).Where(Function(v) Not IsNull(v)).ToList())
        Next
        Return result
    End Function

    ''' <summary>
    ''' The SQL Server type of a column: its declared type, or for an expression (max, dateadd, ...)
    ''' the type of its values, where a datetime is text in the stored form.
    ''' </summary>
    Private Shared Function ColumnTypeOf(declared As String, values As List(Of Object)) As ColumnType
        If declared.Contains("date") Then Return ColumnType.DateTime
        If declared.Contains("char") Then Return ColumnType.NVarChar
        If declared = "real" Then Return ColumnType.Real
        If declared.Contains("float") OrElse values.Any(Function(v) TypeOf v Is Double) Then Return ColumnType.Float
        If declared.Contains("int") OrElse (values.Count > 0 AndAlso values.All(Function(v) TypeOf v Is Long)) Then Return ColumnType.Int
        If values.Count > 0 AndAlso values.All(Function(v) StoredForm.IsMatch(CStr(v))) Then Return ColumnType.DateTime
        Return ColumnType.NVarChar
    End Function

    ''' <summary>
    ''' Rewrites SQL Server's dialect into SQLite's, one statement an item. String literals are set
    ''' aside first so that no rewrite touches them.
    ''' </summary>
    Private Function Translate(sql As String, parameters As Dictionary(Of String, Object)) As List(Of String)
        Dim literals As New List(Of String)
        Dim text As String = Regex.Replace(sql, "'(?:[^']|'')*'", Function(m)
                                                                      literals.Add(m.Value)
                                                                      Return ChrW(1) & (literals.Count - 1) & ChrW(2)
                                                                  End Function)
        Const options As RegexOptions = RegexOptions.IgnoreCase
        ' convert(varchar(10), x, 110) becomes convert(x, 110)
        text = Regex.Replace(text, "\bconvert\s*\(\s*n?varchar\s*(?:\(\s*\d+\s*\))?\s*,", "convert(", options)
        ' cast(datetime as varchar) and a datetime compared with like use the default text form
        text = Regex.Replace(text, "\bcast\s*\(\s*(\w+)\s+as\s+n?varchar\s*(?:\(\s*\d+\s*\))?\s*\)",
                             Function(m) If(dateColumns.Contains(m.Groups(1).Value), "sqlserver_text(" & m.Groups(1).Value & ")", "cast(" & m.Groups(1).Value & " as text)"), options)
        text = Regex.Replace(text, "\b(\w+)\s+like\b",
                             Function(m) If(dateColumns.Contains(m.Groups(1).Value), "sqlserver_text(" & m.Groups(1).Value & ") like", m.Value), options)
        text = Regex.Replace(text, "\bsubstring\s*\(", "substr(", options)
        text = Regex.Replace(text, "\bdateadd\s*\(\s*(\w+)\s*,", "dateadd('$1',", options)
        ' + joins strings: a + next to a string literal or a string parameter
        text = Regex.Replace(text, "(\x02|@\w+)?(\s*)\+(\s*)(\x01|@\w+)?",
                             Function(m)
                                 Dim joins As Boolean = {m.Groups(1).Value, m.Groups(4).Value}.Any(Function(operand) operand = ChrW(1) OrElse operand = ChrW(2) OrElse
                                     (parameters.ContainsKey(operand) AndAlso TypeOf parameters(operand) Is String))
                                 Return m.Groups(1).Value & m.Groups(2).Value & If(joins, "||", "+") & m.Groups(3).Value & m.Groups(4).Value
                             End Function)
        ' begin transaction and commit are statements of their own, with or without a semicolon
        text = Regex.Replace(text, "\b(begin\s+tran(?:saction)?|commit(?:\s+tran(?:saction)?)?)\b", ";$1;", options)
        Return text.Split(";"c).Select(Function(s) Regex.Replace(s, "\x01(\d+)\x02", Function(m) literals(CInt(m.Groups(1).Value))).Trim()).Where(Function(s) s <> "").ToList()
    End Function

    Private Shared Function IsNull(value As Object) As Boolean
        Return value Is Nothing OrElse TypeOf value Is DBNull
    End Function

    ''' <summary>
    ''' Reads a datetime as SQL Server does under its default us_english settings: text is read
    ''' month first.
    ''' </summary>
    Public Shared Function ToDate(value As Object) As Date
        Dim result As Date
        If TypeOf value Is Date Then Return CDate(value)
        If Date.TryParseExact(CStr(value), Stored, Invariant, DateTimeStyles.None, result) OrElse
            Date.TryParse(CStr(value), Invariant, DateTimeStyles.None, result) Then Return result
        Throw New FormatException("Conversion failed when converting date and/or time from character string.")
    End Function

    Private Shared Function ToStored(value As Object) As String
        Return ToDate(value).ToString(Stored, Invariant)
    End Function

    ''' <summary>
    ''' SQL Server's default text form of a datetime, "Mar 14 2013 12:00AM": day and hour padded
    ''' with a space, so the year always stands at characters 8 to 11.
    ''' </summary>
    Private Shared Function DefaultText(value As Date) As String
        Return value.ToString("MMM", Invariant) & " " & value.Day.ToString().PadLeft(2) & " " & value.ToString("yyyy", Invariant) & " " &
            value.ToString("%h", Invariant).PadLeft(2) & value.ToString(":mmtt", Invariant)
    End Function

    ''' <summary>
    ''' convert of a datetime to varchar in style 110: mm-dd-yyyy, the time dropped.
    ''' </summary>
    Private Shared Function ConvertToText(value As Object, style As Long) As String
        If style <> 110 Then Throw New FormatException(style & " is not a style that the stand-in serves.")
        Return ToDate(value).ToString("MM-dd-yyyy", Invariant)
    End Function

    ''' <summary>
    ''' dateadd(month, n, date) moves by calendar months, keeping the day where the month has it.
    ''' </summary>
    Private Shared Function AddMonths(part As String, number As Long, value As Object) As String
        If Not {"month", "mm", "m"}.Contains(part.ToLowerInvariant()) Then
            Throw New FormatException("'" & part & "' is not a recognized dateadd option.")
        End If
        Return ToDate(value).AddMonths(CInt(number)).ToString(Stored, Invariant)
    End Function

    Private Shared Sub Run(db As SqliteConnection, sql As String)
        Using command As SqliteCommand = db.CreateCommand()
            command.CommandText = sql
            command.ExecuteNonQuery()
        End Using
    End Sub

    Private Shared Function Query(db As SqliteConnection, sql As String) As List(Of Object())
        Using command As SqliteCommand = db.CreateCommand()
            command.CommandText = sql
            Return Read(command).Rows
        End Using
    End Function
End Class
