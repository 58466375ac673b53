' Stand-in for the Jet OLE DB provider (System.Data.OleDb): OleDbConnection, OleDbCommand and
' OleDbDataAdapter with only the members TripTotal calls. They hand the program's Jet SQL to SQLite
' through Mono.Data.Sqlite. JetSql below translates the Jet dialect (? and @name parameters, TOP n,
' #date#, True/False, Format, UCase, Jet column types) and keeps Jet's storage rules: dates are kept
' as sortable 'yyyy-MM-dd HH:mm:ss' text and read back as DateTime, text written into NUMBER, DATETIME
' and Bit columns is converted by the current culture, Bit is stored -1/0, text compares without case.
Imports System.Collections.Generic
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Public Property ConnectionString As String = ""
        Friend Sqlite As SqliteConnection

        Public ReadOnly Property State As ConnectionState
            Get
                If Sqlite Is Nothing Then Return ConnectionState.Closed
                Return Sqlite.State
            End Get
        End Property

        Public Sub Open()
            Dim path As String = JetSql.DataSource(ConnectionString)
            ' A missing file raises a plain Exception here, unlike System.Data.OleDb, which raises
            ' an OleDbException for it.
            If Not File.Exists(path) Then Throw New Exception("Could not find file '" & path & "'.")
            JetSql.RegisterFunctions()
            Sqlite = New SqliteConnection("Data Source=" & path & ";Version=3")
            Sqlite.Open()
        End Sub

        Public Sub Close()
            If Sqlite IsNot Nothing Then
                Sqlite.Dispose()
                Sqlite = Nothing
            End If
        End Sub

        ' Starts a local transaction. Until it ends, every command on this connection must carry it.
        Public Function BeginTransaction() As OleDbTransaction
            ' A second call simply replaces the pending transaction here, unlike
            ' System.Data.OleDb, which refuses parallel transactions with an
            ' InvalidOperationException. On a closed connection this line reaches a Nothing SQLite
            ' connection instead of giving the real class's InvalidOperationException.
            Pending = New OleDbTransaction With {.Connection = Me, .Sqlite = Sqlite.BeginTransaction()}
            Return Pending
        End Function
        Friend Pending As OleDbTransaction

        ' Lets go of the pooled connections, so that the file can be deleted.
        Public Shared Sub ReleaseObjectPool()
            SqliteConnection.ClearAllPools()
        End Sub
    End Class

    ' Once committed or rolled back it has no connection, and a command carrying it carries none.
    Public Class OleDbTransaction
        Friend Connection As OleDbConnection
        Friend Sqlite As SqliteTransaction

        Public Sub Commit()
            Sqlite.Commit()
            Connection.Pending = Nothing
            Connection = Nothing
        End Sub

        Public Sub Rollback()
            Sqlite.Rollback()
            Connection.Pending = Nothing
            Connection = Nothing
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Names As New List(Of String)
        Friend ReadOnly Values As New List(Of Object)

        ''' <summary>
        ''' This returns nothing, unlike the real AddWithValue, which returns the OleDbParameter it
        ''' added.
        ''' </summary>
        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Names.Add(parameterName)
            Values.Add(value)
        End Sub

        Public Sub Clear()
            Names.Clear()
            Values.Clear()
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Public Property CommandText As String = ""
        ''' <summary>
        ''' This is never read, so every command runs as plain text, whereas the real class also
        ''' acts on StoredProcedure and TableDirect.
        ''' </summary>
        Public Property CommandType As Global.System.Data.CommandType = Global.System.Data.CommandType.Text
        Public Property Connection As OleDbConnection
        Public Property Transaction As OleDbTransaction
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Function ExecuteNonQuery() As Integer
            Using command As SqliteCommand = JetSql.Prepare(Me)
                Try
                    Dim count As Integer = command.ExecuteNonQuery()
                    JetSql.AfterDdl(command.Connection, CommandText)
                    Return count
                Catch ex As SqliteException
                    Throw JetSql.Failure(ex)
                End Try
            End Using
        End Function

        ' Nothing when no row comes back, DBNull for a NULL value.
        Public Function ExecuteScalar() As Object
            Dim table As New DataTable
            JetSql.Load(Me, table)
            If table.Rows.Count = 0 Then Return Nothing
            Return table.Rows(0)(0)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Public Property SelectCommand As OleDbCommand

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand
            SelectCommand.CommandText = selectCommandText
            SelectCommand.Connection = selectConnection
        End Sub

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Return JetSql.Load(SelectCommand, dataTable)
        End Function

        ' Fills the table of that name, making it when the data set has none.
        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Dim table As DataTable = dataSet.Tables(srcTable)
            If table Is Nothing Then table = dataSet.Tables.Add(srcTable)
            Return JetSql.Load(SelectCommand, table)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ' The translation from Jet to SQLite, shared by the classes above.
    Friend NotInheritable Class JetSql
        Friend Const IsoDate As String = "yyyy-MM-dd HH:mm:ss"
        Private Shared Registered As Boolean

        Friend Shared Function DataSource(ByVal connectionString As String) As String
            For Each part As String In connectionString.Split(";"c)
                Dim pair() As String = part.Split(New Char() {"="c}, 2)
                If pair.Length = 2 AndAlso String.Equals(pair(0).Trim(), "Data Source", StringComparison.OrdinalIgnoreCase) Then
                    Return pair(1).Trim().Replace("\", "/")
                End If
            Next
            Throw New ArgumentException("The connection string names no Data Source.")
        End Function

        Friend Shared Sub RegisterFunctions()
            If Registered Then Return
            SqliteFunction.RegisterFunction(GetType(JetFormat))
            SqliteFunction.RegisterFunction(GetType(JetUCase))
            SqliteFunction.RegisterFunction(GetType(JetCDate))
            SqliteFunction.RegisterFunction(GetType(JetCDbl))
            SqliteFunction.RegisterFunction(GetType(JetCBool))
            Registered = True
        End Sub

        ' Makes the SQLite command: translated text and the parameter values bound to it.
        Friend Shared Function Prepare(ByVal source As OleDbCommand) As SqliteCommand
            If source.Connection Is Nothing OrElse source.Connection.Sqlite Is Nothing Then
                Throw New InvalidOperationException("The command requires an open and available Connection. The connection's current state is closed.")
            End If
            Dim carried As OleDbTransaction = source.Transaction
            If carried IsNot Nothing AndAlso carried.Connection Is Nothing Then carried = Nothing
            If carried IsNot source.Connection.Pending Then
                Throw New InvalidOperationException("The command must carry the connection's pending transaction, and only that one.")
            End If
            Dim command As New SqliteCommand(source.Connection.Sqlite)
            command.CommandText = Translate(source.CommandText, source.Parameters, command)
            Return command
        End Function

        Private Shared Function Translate(ByVal sql As String, ByVal params As OleDbParameterCollection, ByVal command As SqliteCommand) As String
            Dim result As New StringBuilder
            Dim isCreateTable As Boolean = Regex.IsMatch(sql, "^\s*CREATE\s+TABLE\b", RegexOptions.IgnoreCase)
            Dim hasUnion As Boolean = Regex.IsMatch(sql, "\bUNION\b", RegexOptions.IgnoreCase)
            Dim limit As String = Nothing
            Dim lastWord As String = ""
            Dim lastName As String = ""
            Dim inOrderBy As Boolean = False
            Dim orderTerm As Boolean = False
            Dim nextPosition As Integer = 0
            Dim i As Integer = 0
            While i < sql.Length
                Dim c As Char = sql(i)
                Dim j As Integer
                If c = "'"c Then
                    ' A text literal is copied as it is; '' inside stays doubled.
                    j = i + 1
                    While j < sql.Length AndAlso Not (sql(j) = "'"c AndAlso (j + 1 >= sql.Length OrElse sql(j + 1) <> "'"c))
                        j += If(sql(j) = "'"c, 2, 1)
                    End While
                    result.Append(sql, i, Math.Min(j + 1, sql.Length) - i)
                    i = j + 1
                ElseIf c = "["c Then
                    j = sql.IndexOf("]"c, i)
                    If j < 0 Then j = sql.Length - 1
                    result.Append(sql, i, j - i + 1)
                    i = j + 1
                ElseIf c = "#"c Then
                    ' #date# literal, read month first whatever the culture, as Jet reads it.
                    j = sql.IndexOf("#"c, i + 1)
                    If j < 0 Then Throw New Exception("Syntax error in date in query expression '" & sql.Substring(i) & "'.")
                    Dim value As Object = ToIsoDate(sql.Substring(i + 1, j - i - 1), CultureInfo.InvariantCulture)
                    If value Is Nothing Then Throw New Exception("Syntax error in date in query expression '" & sql.Substring(i, j - i + 1) & "'.")
                    result.Append("'").Append(value).Append("'")
                    i = j + 1
                ElseIf c = "?"c OrElse (c = "@"c AndAlso i + 1 < sql.Length AndAlso (Char.IsLetter(sql(i + 1)) OrElse sql(i + 1) = "_"c)) Then
                    ' ? takes the next parameter by position; @name takes the parameter of that name,
                    ' or the next by position when none is named so.
                    Dim index As Integer = -1
                    j = i + 1
                    If c = "@"c Then
                        While j < sql.Length AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c)
                            j += 1
                        End While
                        Dim name As String = sql.Substring(i, j - i)
                        ' A parameter found here by name is bound by name, unlike
                        ' System.Data.OleDb, which ignores names in the command text and binds
                        ' strictly in the order the parameters were added. A command whose @names
                        ' were added out of order therefore gets different values here than under
                        ' the real provider.
                        index = params.Names.FindIndex(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase))
                    End If
                    If index < 0 Then
                        index = nextPosition
                        nextPosition += 1
                    End If
                    If index >= params.Values.Count Then Throw New Exception("No value given for one or more required parameters.")
                    Dim bound As String = "@jetp" & command.Parameters.Count
                    command.Parameters.AddWithValue(bound, ToSqlite(params.Values(index)))
                    result.Append(bound)
                    i = j
                ElseIf Char.IsLetter(c) OrElse c = "_"c Then
                    j = i
                    While j < sql.Length AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c)
                        j += 1
                    End While
                    Dim word As String = sql.Substring(i, j - i)
                    Dim name As String = word
                    Dim upper As String = word.ToUpperInvariant()
                    Dim k As Integer = j
                    While k < sql.Length AndAlso Char.IsWhiteSpace(sql(k))
                        k += 1
                    End While
                    Dim isCall As Boolean = k < sql.Length AndAlso sql(k) = "("c
                    Dim afterDot As Boolean = i > 0 AndAlso sql(i - 1) = "."c
                    If isCall AndAlso upper = "FORMAT" Then
                        word = "jet_format"
                    ElseIf isCall AndAlso upper = "UCASE" Then
                        word = "jet_ucase"
                    ElseIf Not afterDot AndAlso Not isCall AndAlso upper = "TRUE" Then
                        word = "-1"
                    ElseIf Not afterDot AndAlso Not isCall AndAlso upper = "FALSE" Then
                        word = "0"
                    ElseIf upper = "TOP" AndAlso (lastWord = "SELECT" OrElse lastWord = "DISTINCT") Then
                        ' SELECT TOP n becomes LIMIT n at the end of the statement.
                        Dim m As Match = Regex.Match(sql.Substring(j), "^\s*(\d+)")
                        If m.Success Then
                            ' LIMIT n stops at exactly n rows, whereas Jet's TOP n also returns
                            ' any rows tied with the last one on the ORDER BY values.
                            limit = m.Groups(1).Value
                            j += m.Length
                            word = ""
                        End If
                    ElseIf isCreateTable AndAlso upper = "NUMBER" Then
                        word = "DOUBLE"
                    ElseIf isCreateTable AndAlso upper = "MEMO" Then
                        ' SQLite's NOCASE folds only the ASCII letters A to Z, so accented letters
                        ' still compare with case here, unlike Jet.
                        word = "TEXT COLLATE NOCASE"
                    ElseIf isCreateTable AndAlso upper = "TEXT" Then
                        ' TEXT(n) keeps Jet's size limit, checked on every write.
                        Dim m As Match = Regex.Match(sql.Substring(j), "^\s*\(\s*(\d+)\s*\)")
                        word = "TEXT COLLATE NOCASE"
                        If m.Success Then word &= " CHECK(length([" & lastName & "])<=" & m.Groups(1).Value & ")"
                        j += m.Length
                    End If
                    ' An ORDER BY name means the table's column, as in Jet, even when a result column
                    ' has it as alias (Format(d,...) AS d ... ORDER BY d): +name makes SQLite look
                    ' at the columns first and keeps their collation.
                    If orderTerm Then result.Append("+")
                    orderTerm = False
                    result.Append(word)
                    If upper = "BY" AndAlso lastWord = "ORDER" AndAlso Not hasUnion Then
                        inOrderBy = True
                        orderTerm = True
                    End If
                    If word <> "" Then lastWord = upper
                    lastName = name
                    i = j
                Else
                    If c = ","c Then
                        orderTerm = inOrderBy
                    ElseIf Not Char.IsWhiteSpace(c) Then
                        orderTerm = False
                    End If
                    ' Jet's / always divides as floating point, SQLite's drops the fraction of two
                    ' integers.
                    result.Append(If(c = "/"c, "*1.0/", CStr(c)))
                    i += 1
                End If
            End While
            If limit IsNot Nothing Then Return result.ToString().TrimEnd() & " LIMIT " & limit
            Return result.ToString()
        End Function

        Private Shared Function ToSqlite(ByVal value As Object) As Object
            If value Is Nothing Then Return DBNull.Value
            If TypeOf value Is DateTime Then Return CType(value, DateTime).ToString(IsoDate, CultureInfo.InvariantCulture)
            If TypeOf value Is Boolean Then Return If(CBool(value), -1, 0)
            If TypeOf value Is Decimal OrElse TypeOf value Is Single Then Return Convert.ToDouble(value)
            Return value
        End Function

        ' After CREATE TABLE, triggers make Jet's conversions of every value written to a DATETIME,
        ' NUMBER or Bit column, and refuse a value Jet could not convert.
        Friend Shared Sub AfterDdl(ByVal connection As SqliteConnection, ByVal sql As String)
            Dim m As Match = Regex.Match(sql, "^\s*CREATE\s+TABLE\s+(\w+)", RegexOptions.IgnoreCase)
            If Not m.Success Then Return
            Dim table As String = m.Groups(1).Value
            Dim sets As New List(Of String)
            Dim checks As New StringBuilder
            Using info As New SqliteCommand("PRAGMA table_info([" & table & "])", connection)
                Using reader As SqliteDataReader = info.ExecuteReader()
                    While reader.Read()
                        Dim column As String = "[" & reader.GetString(1) & "]"
                        Dim convert As String = ConversionFor(reader.GetString(2))
                        If convert IsNot Nothing Then
                            sets.Add(column & "=" & convert & "(" & column & ")")
                            checks.Append("SELECT RAISE(ABORT,'Data type mismatch in criteria expression.') WHERE NEW." & column & " IS NOT NULL AND " & convert & "(NEW." & column & ") IS NULL;")
                        End If
                    End While
                End Using
            End Using
            If sets.Count = 0 Then Return
            For Each action As String In New String() {"INSERT", "UPDATE"}
                Dim trigger As String = "CREATE TRIGGER [jet_" & table & "_" & action & "] AFTER " & action & " ON [" & table & "] BEGIN " & _
                    checks.ToString() & "UPDATE [" & table & "] SET " & String.Join(",", sets) & " WHERE rowid=NEW.rowid; END"
                Using command As New SqliteCommand(trigger, connection)
                    command.ExecuteNonQuery()
                End Using
            Next
        End Sub

        Private Shared Function ConversionFor(ByVal declared As String) As String
            Dim columnType As Type = TypeForDeclared(declared)
            If columnType Is GetType(DateTime) Then Return "jet_cdate"
            If columnType Is GetType(Double) Then Return "jet_cdbl"
            If columnType Is GetType(Boolean) Then Return "jet_cbool"
            Return Nothing
        End Function

        ' The .NET type a declared column type reads back as; Nothing for an expression.
        Private Shared Function TypeForDeclared(ByVal declared As String) As Type
            Dim d As String = If(declared, "").ToUpperInvariant()
            If d = "" Then Return Nothing
            If d.Contains("INT") Then Return GetType(Integer)
            If d.Contains("CHAR") OrElse d.Contains("TEXT") OrElse d.Contains("CLOB") Then Return GetType(String)
            If d.Contains("DATE") OrElse d.Contains("TIME") Then Return GetType(DateTime)
            If d.StartsWith("BIT") OrElse d.Contains("BOOL") Then Return GetType(Boolean)
            If d.Contains("DOUB") OrElse d.Contains("REAL") OrElse d.Contains("FLOA") OrElse d.Contains("NUM") Then Return GetType(Double)
            Return Nothing
        End Function

        ' Runs the command and adds its rows to the table, making the columns the table lacks. A
        ' column's type comes from its declared type, else from the values; an empty table takes the
        ' new types.
        Friend Shared Function Load(ByVal source As OleDbCommand, ByVal table As DataTable) As Integer
            Dim names As New List(Of String)
            Dim types As New List(Of Type)
            Dim rows As New List(Of Object())
            Using command As SqliteCommand = Prepare(source)
                Try
                    Using reader As SqliteDataReader = command.ExecuteReader()
                        For c As Integer = 0 To reader.FieldCount - 1
                            names.Add(reader.GetName(c))
                            types.Add(TypeForDeclared(reader.GetDataTypeName(c)))
                        Next
                        While reader.Read()
                            Dim values(reader.FieldCount - 1) As Object
                            reader.GetValues(values)
                            rows.Add(values)
                        End While
                    End Using
                Catch ex As SqliteException
                    Throw JetSql.Failure(ex)
                End Try
            End Using

            Dim wasEmpty As Boolean = table.Rows.Count = 0
            Dim ordinals(names.Count - 1) As Integer
            Dim used As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            For c As Integer = 0 To names.Count - 1
                If types(c) Is Nothing Then types(c) = TypeFromValues(rows, c)
                ' An expression with no alias is named as Jet names it.
                If Not Regex.IsMatch(names(c), "^\w+$") Then names(c) = "Expr" & (1000 + c)
                Dim name As String = names(c)
                Dim suffix As Integer = 0
                While used.Contains(name)
                    suffix += 1
                    name = names(c) & suffix
                End While
                used.Add(name)
                Dim column As DataColumn = table.Columns(name)
                If column Is Nothing Then
                    column = table.Columns.Add(name, types(c))
                ElseIf wasEmpty AndAlso column.DataType IsNot types(c) AndAlso types(c) IsNot GetType(Object) Then
                    Try
                        column.DataType = types(c)
                    Catch ex As Exception
                    End Try
                End If
                ordinals(c) = column.Ordinal
            Next

            table.BeginLoadData()
            For Each values As Object() In rows
                Dim row(table.Columns.Count - 1) As Object
                For c As Integer = 0 To names.Count - 1
                    row(ordinals(c)) = ToColumnType(values(c), types(c))
                Next
                table.LoadDataRow(row, True)
            Next
            table.EndLoadData()
            Return rows.Count
        End Function

        Private Shared Function TypeFromValues(ByVal rows As List(Of Object()), ByVal c As Integer) As Type
            Dim found As Type = Nothing
            For Each values As Object() In rows
                Dim value As Object = values(c)
                If value Is Nothing OrElse value Is DBNull.Value Then Continue For
                Dim t As Type = value.GetType()
                If t Is GetType(Long) Then t = If(CLng(value) >= Integer.MinValue AndAlso CLng(value) <= Integer.MaxValue, GetType(Integer), GetType(Long))
                If found Is Nothing OrElse found Is t Then
                    found = t
                ElseIf IsNumber(found) AndAlso IsNumber(t) Then
                    found = If(found Is GetType(Double) OrElse t Is GetType(Double), GetType(Double), GetType(Long))
                Else
                    Return GetType(Object)
                End If
            Next
            Return If(found, GetType(Object))
        End Function

        Private Shared Function IsNumber(ByVal t As Type) As Boolean
            Return t Is GetType(Integer) OrElse t Is GetType(Long) OrElse t Is GetType(Double)
        End Function

        Private Shared Function ToColumnType(ByVal value As Object, ByVal columnType As Type) As Object
            If value Is Nothing OrElse value Is DBNull.Value Then Return DBNull.Value
            If columnType Is GetType(Object) OrElse value.GetType() Is columnType Then Return value
            If columnType Is GetType(Boolean) Then Return Convert.ToDouble(value, CultureInfo.InvariantCulture) <> 0
            If columnType Is GetType(DateTime) AndAlso TypeOf value Is String Then
                Return DateTime.ParseExact(CStr(ToIsoDate(value)), IsoDate, CultureInfo.InvariantCulture)
            End If
            Return Convert.ChangeType(value, columnType, CultureInfo.InvariantCulture)
        End Function

        ' Jet's reading of a value as a date: text in the given culture, else the current one (or
        ' invariant), or a number of days since 30 Dec 1899. Gives the ISO text, or Nothing when it is no date.
        Friend Shared Function ToIsoDate(ByVal value As Object, Optional ByVal culture As CultureInfo = Nothing) As Object
            Dim result As DateTime
            If TypeOf value Is String Then
                Dim text As String = CStr(value).Trim()
                If Not DateTime.TryParseExact(text, IsoDate, CultureInfo.InvariantCulture, DateTimeStyles.None, result) AndAlso _
                   Not DateTime.TryParse(text, If(culture, CultureInfo.CurrentCulture), DateTimeStyles.AllowWhiteSpaces, result) AndAlso _
                   Not DateTime.TryParse(text, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, result) Then
                    Return Nothing
                End If
            ElseIf TypeOf value Is Double OrElse TypeOf value Is Long Then
                result = DateTime.FromOADate(Convert.ToDouble(value))
            Else
                Return Nothing
            End If
            Return result.ToString(IsoDate, CultureInfo.InvariantCulture)
        End Function

        Friend Shared Function Failure(ByVal ex As SqliteException) As Exception
            Dim lines() As String = ex.Message.Split(New Char() {ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            Dim message As String = lines(lines.Length - 1)
            If message.StartsWith("UNIQUE constraint failed") Then
                message = "The changes you requested to the table were not successful because they would create duplicate values in the index, primary key, or relationship (" & message & ")."
            ElseIf message.StartsWith("CHECK constraint failed") Then
                message = "The field is too small to accept the amount of data you attempted to add. Try inserting or pasting less data."
            End If
            ' Failures come out as a plain Exception with the SQLite exception inside, not as the
            ' OleDbException that System.Data.OleDb throws, so a Catch for OleDbException does not
            ' see them.
            Return New Exception(message, ex)
        End Function
    End Class

    ' Format(value, pattern) with a .NET date or number pattern in the current culture, as Jet
    ' formats with the regional settings.
    <SqliteFunction(Name:="jet_format", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class JetFormat
        Inherits SqliteFunction
        ''' <summary>
        ''' The pattern is read as a .NET format string, unlike Jet's Format, where "yyyy-mm-dd"
        ''' means year, month and day and minutes are written "nn". Here mm gives minutes and MM the
        ''' month.
        ''' </summary>
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Dim value As Object = args(0)
            Dim pattern As String = Convert.ToString(args(1), CultureInfo.InvariantCulture)
            If value Is Nothing OrElse value Is DBNull.Value Then Return DBNull.Value
            Dim number As Double
            If TypeOf value Is Long OrElse TypeOf value Is Double Then
                Return Convert.ToDouble(value).ToString(pattern, CultureInfo.CurrentCulture)
            End If
            Dim text As String = CStr(value)
            Dim asDate As DateTime
            If DateTime.TryParseExact(text, JetSql.IsoDate, CultureInfo.InvariantCulture, DateTimeStyles.None, asDate) Then
                Return asDate.ToString(pattern, CultureInfo.CurrentCulture)
            End If
            If Double.TryParse(text, NumberStyles.Any, CultureInfo.CurrentCulture, number) Then
                Return number.ToString(pattern, CultureInfo.CurrentCulture)
            End If
            Return text
        End Function
    End Class

    <SqliteFunction(Name:="jet_ucase", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetUCase
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If TypeOf args(0) Is String Then Return CStr(args(0)).ToUpper(CultureInfo.CurrentCulture)
            Return args(0)
        End Function
    End Class

    ' The conversions the triggers apply to DATETIME, NUMBER and Bit columns; NULL when Jet could
    ' not convert the value.
    <SqliteFunction(Name:="jet_cdate", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetCDate
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Return If(JetSql.ToIsoDate(args(0)), DBNull.Value)
        End Function
    End Class

    <SqliteFunction(Name:="jet_cdbl", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetCDbl
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Dim number As Double
            If TypeOf args(0) Is Long OrElse TypeOf args(0) Is Double Then Return Convert.ToDouble(args(0))
            If TypeOf args(0) Is String AndAlso _
               (Double.TryParse(CStr(args(0)), NumberStyles.Any, CultureInfo.CurrentCulture, number) OrElse _
                Double.TryParse(CStr(args(0)), NumberStyles.Any, CultureInfo.InvariantCulture, number)) Then
                Return number
            End If
            Return DBNull.Value
        End Function
    End Class

    <SqliteFunction(Name:="jet_cbool", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetCBool
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Dim number As Double
            Dim flag As Boolean
            If TypeOf args(0) Is Long OrElse TypeOf args(0) Is Double Then Return If(Convert.ToDouble(args(0)) <> 0, -1, 0)
            If TypeOf args(0) Is String Then
                If Boolean.TryParse(CStr(args(0)).Trim(), flag) Then Return If(flag, -1, 0)
                If Double.TryParse(CStr(args(0)), NumberStyles.Any, CultureInfo.CurrentCulture, number) Then Return If(number <> 0, -1, 0)
            End If
            Return DBNull.Value
        End Function
    End Class

End Namespace
