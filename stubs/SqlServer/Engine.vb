' Part of the SQL Server stand-in: runs the T-SQL that the program and its schema use on SQLite
' (Mono.Data.Sqlite over Debian's libsqlite3). It translates only the forms they need: the dbo.
' prefix and three-part column names, '+' between strings, ISNULL, SCOPE_IDENTITY, TRUNCATE
' TABLE, the schema's column types and identity keys, SET options, stored procedures from the
' schema file, and the implicit nvarchar-to-number conversion of a parameter compared with a
' number column.
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

''' <summary>
''' Reads the schema's CREATE TABLE and CREATE PROCEDURE batches into in-memory table and procedure
''' descriptions, and creates the SQLite tables only when the database file is new. Each statement
''' of a batch is then rewritten for SQLite, and its @ parameters are bound from the given values.
''' One lock makes every call to Execute run alone on the single shared connection. SET NOCOUNT,
''' FMTONLY and NO_BROWSETABLE are kept in the caller's SessionState.
''' </summary>
Public Enum ColumnType
    Int
    Bit
    Float
    DateTime
    Text
    Binary
End Enum

''' <summary>An error that reaches the client as a SQL Server error.</summary>
Public Class SqlError
    Inherits Exception
    Public ReadOnly Number As Integer
    Public ReadOnly Severity As Integer
    Public Procedure As String = ""
    Public Sub New(ByVal number As Integer, ByVal message As String, Optional ByVal severity As Integer = 16)
        MyBase.New(message)
        Me.Number = number
        Me.Severity = severity
    End Sub
End Class

Public Class SessionState
    Public NoCount As Boolean
    Public FmtOnly As Boolean
    Public BrowseTable As Boolean
    Public Function MemberwiseCloneState() As Object
        Return MemberwiseClone()
    End Function
End Class

Public Class ResultColumn
    Public Name As String
    Public Type As ColumnType
    Public BaseTable As String
    Public IsKey As Boolean
    Public IsIdentity As Boolean
    Public NotNull As Boolean
End Class

Public Class StatementResult
    Public Columns As List(Of ResultColumn)
    Public Rows As New List(Of Object())
    Public RowCount As Integer
    Public BrowseTable As Boolean
End Class

Public Class TableColumn
    Public Name As String
    Public SqlType As String
    Public IsIdentity As Boolean
    Public IsKey As Boolean
    Public NotNull As Boolean
End Class

Public Class ProcParameter
    Public Name As String
    Public SqlType As String
    Public HasDefault As Boolean
    Public DefaultValue As Object
End Class

Public Class Procedure
    Public Name As String
    Public Parameters As New List(Of ProcParameter)
    Public Body As String
End Class

Public Class Engine

    Private Const DATE_FORMAT As String = "yyyy-MM-dd HH:mm:ss.fff"
    Private ReadOnly db As SqliteConnection
    Private ReadOnly tables As New Dictionary(Of String, List(Of TableColumn))(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly procs As New Dictionary(Of String, Procedure)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly gate As New Object

    Public Sub New(ByVal dbFile As String, ByVal schemaFile As String)
        Dim create As Boolean = Not File.Exists(dbFile)
        db = New SqliteConnection("Data Source=" & dbFile)
        db.Open()
        For Each batch As String In Regex.Split(File.ReadAllText(schemaFile), "^\s*GO\s*$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
            Dim m As Match = Regex.Match(batch, "CREATE\s+TABLE\s+(?:dbo\.)?(\w+)\s*\((.*)\)", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If m.Success Then
                Dim ddl As String = ReadTable(m.Groups(1).Value, m.Groups(2).Value)
                If create Then Run(ddl)
                Continue For
            End If
            m = Regex.Match(batch, "CREATE\s+PROC(?:EDURE)?\s+(?:dbo\.)?(\w+)(.*?)\bAS\b\s*(.*)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If m.Success Then ReadProcedure(m.Groups(1).Value, m.Groups(2).Value, m.Groups(3).Value)
        Next
    End Sub

    Private Sub Run(ByVal sql As String)
        Using cmd As New SqliteCommand(sql, db)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Function ReadTable(ByVal name As String, ByVal body As String) As String
        Dim cols As New List(Of TableColumn)
        Dim ddl As New List(Of String)
        For Each line As String In Regex.Split(body, ",(?![^(]*\))")
            Dim m As Match = Regex.Match(line.Trim, "^(\w+)\s+(\w+(?:\s*\(\s*(?:\d+|max)\s*\))?)(.*)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If Not m.Success Then Continue For
            Dim c As New TableColumn With {.Name = m.Groups(1).Value, .SqlType = m.Groups(2).Value.ToLower}
            Dim rest As String = m.Groups(3).Value
            c.IsIdentity = Regex.IsMatch(rest, "\bIDENTITY\b", RegexOptions.IgnoreCase)
            c.IsKey = Regex.IsMatch(rest, "\bPRIMARY\s+KEY\b", RegexOptions.IgnoreCase)
            c.NotNull = c.IsKey OrElse Regex.IsMatch(rest, "\bNOT\s+NULL\b", RegexOptions.IgnoreCase)
            cols.Add(c)
            If c.IsIdentity Then
                ' Unlike a SQL Server identity column, this SQLite key also accepts an explicit
                ' value in an INSERT without IDENTITY_INSERT being on, and it becomes the table's
                ' primary key even where the schema declares none.
                ddl.Add(c.Name & " INTEGER PRIMARY KEY AUTOINCREMENT")
            Else
                ' NOCASE folds only ASCII letters, so text with accented letters still compares
                ' case-sensitively here, unlike SQL Server's case-insensitive collations.
                Dim collate As String = If(c.SqlType.Contains("char"), " COLLATE NOCASE", "")
                ' SQLite does not enforce the declared length, so an over-long literal is stored
                ' whole where SQL Server rejects the INSERT or UPDATE with a truncation error.
                ddl.Add(c.Name & " " & Regex.Replace(c.SqlType, "\(\s*max\s*\)", "") & If(Regex.IsMatch(rest, "\bNOT\s+NULL\b", RegexOptions.IgnoreCase), " NOT NULL", "") & If(c.IsKey, " PRIMARY KEY", "") & collate)
            End If
        Next
        tables(name) = cols
        Return "CREATE TABLE " & name & " (" & String.Join(", ", ddl) & ")"
    End Function

    Private Sub ReadProcedure(ByVal name As String, ByVal parameters As String, ByVal body As String)
        Dim p As New Procedure With {.Name = name}
        For Each m As Match In Regex.Matches(parameters, "@(\w+)\s+(\w+(?:\s*\(\s*(?:\d+|max)\s*\))?)(\s*=\s*('(?:[^']|'')*'|[-\w.]+))?", RegexOptions.IgnoreCase)
            Dim pp As New ProcParameter With {.Name = m.Groups(1).Value, .SqlType = m.Groups(2).Value.ToLower, .HasDefault = m.Groups(3).Success}
            If pp.HasDefault Then
                Dim d As String = m.Groups(4).Value
                pp.DefaultValue = If(d.ToUpper = "NULL", CObj(DBNull.Value), If(d.StartsWith("'"), d.Substring(1, d.Length - 2).Replace("''", "'"), CObj(d)))
            End If
            p.Parameters.Add(pp)
        Next
        body = body.Trim
        Dim be As Match = Regex.Match(body, "^BEGIN\b(.*)\bEND\s*;?\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        If be.Success Then body = be.Groups(1).Value
        p.Body = body
        procs(name) = p
    End Sub

    ''' <summary>Runs a named procedure with the parameters of an RPC request, bound by name.</summary>
    Public Function RunProcedure(ByVal name As String, ByVal args As List(Of KeyValuePair(Of String, Object)), ByVal state As SessionState) As List(Of StatementResult)
        name = Regex.Replace(name, "^(\[?dbo\]?\.)", "", RegexOptions.IgnoreCase).Trim("["c, "]"c)
        Dim p As Procedure = Nothing
        If Not procs.TryGetValue(name, p) Then Throw New SqlError(2812, "Could not find stored procedure '" & name & "'.")
        Dim given As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        For Each a As KeyValuePair(Of String, Object) In args
            Dim key As String = a.Key.TrimStart("@"c)
            If Not p.Parameters.Exists(Function(x) String.Compare(x.Name, key, True) = 0) Then
                Throw New SqlError(8145, "@" & key & " is not a parameter for procedure " & p.Name & ".") With {.Procedure = p.Name}
            End If
            given(key) = a.Value
        Next
        Dim values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        For Each pp As ProcParameter In p.Parameters
            Dim v As Object = Nothing
            If Not given.TryGetValue(pp.Name, v) Then
                If Not pp.HasDefault Then Throw New SqlError(201, "Procedure or function '" & p.Name & "' expects parameter '@" & pp.Name & "', which was not supplied.") With {.Procedure = p.Name}
                v = pp.DefaultValue
            End If
            values("@" & pp.Name) = ConvertTo(v, pp.SqlType)
        Next
        Try
            Return Execute(p.Body, values, state)
        Catch ex As SqlError
            ex.Procedure = p.Name
            Throw
        End Try
    End Function

    ''' <summary>A value converted as SQL Server converts it into a parameter of that type.</summary>
    Private Shared Function ConvertTo(ByVal v As Object, ByVal sqlType As String) As Object
        If v Is Nothing OrElse IsDBNull(v) Then Return DBNull.Value
        Dim inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
        Try
            Select Case TypeOf_(sqlType)
                Case ColumnType.Int
                    ' A string for a bigint parameter also goes through Integer.Parse, so a value
                    ' outside the 32-bit range fails here with error 8115, while SQL Server
                    ' accepts it.
                    If TypeOf v Is String Then Return Integer.Parse(CStr(v).Trim, inv)
                    If TypeOf v Is Boolean Then Return If(CBool(v), 1, 0)
                    Return Convert.ToInt64(v)
                Case ColumnType.Float
                    If TypeOf v Is String Then Return Double.Parse(CStr(v).Trim, inv)
                    Return Convert.ToDouble(v)
                Case ColumnType.Bit
                    If TypeOf v Is String Then Return If(CStr(v).Trim = "0" OrElse CStr(v).Trim.ToLower = "false", 0, 1)
                    Return If(Convert.ToDouble(v) <> 0, 1, 0)
                Case ColumnType.DateTime
                    Return Convert.ToDateTime(v, inv)
                Case ColumnType.Binary
                    Return v
                Case Else
                    Dim s As String = If(TypeOf v Is Date, CDate(v).ToString(DATE_FORMAT), Convert.ToString(v, inv))
                    Dim m As Match = Regex.Match(sqlType, "\((\d+)\)")
                    If m.Success AndAlso s.Length > CInt(m.Groups(1).Value) Then s = s.Substring(0, CInt(m.Groups(1).Value))
                    Return s
            End Select
        Catch ex As FormatException
            Throw New SqlError(8114, "Error converting data type nvarchar to " & sqlType & ".")
        Catch ex As OverflowException
            Throw New SqlError(8115, "Arithmetic overflow error converting expression to data type " & sqlType & ".")
        End Try
    End Function

    Private Shared Function TypeOf_(ByVal sqlType As String) As ColumnType
        Dim t As String = sqlType.ToLower
        If t.StartsWith("int") OrElse t = "bigint" OrElse t = "smallint" OrElse t = "tinyint" OrElse t = "integer" Then Return ColumnType.Int
        If t = "bit" OrElse t = "boolean" Then Return ColumnType.Bit
        If t.StartsWith("float") OrElse t = "real" OrElse t.StartsWith("decimal") OrElse t.StartsWith("numeric") OrElse t = "double" Then Return ColumnType.Float
        If t.StartsWith("datetime") OrElse t = "date" OrElse t = "smalldatetime" Then Return ColumnType.DateTime
        If t.Contains("binary") OrElse t = "image" OrElse t = "blob" Then Return ColumnType.Binary
        Return ColumnType.Text
    End Function

    ''' <summary>Runs a T-SQL batch (or a procedure body) and returns one result per statement.</summary>
    Public Function Execute(ByVal sql As String, ByVal params As Dictionary(Of String, Object), ByVal state As SessionState) As List(Of StatementResult)
        Dim results As New List(Of StatementResult)
        SyncLock gate
            For Each statement As String In SplitStatements(sql)
                Dim s As String = statement.Trim
                If s = "" Then Continue For
                Dim m As Match = Regex.Match(s, "^SET\s+(\w+)\s+(ON|OFF)$", RegexOptions.IgnoreCase)
                If m.Success Then
                    Dim isOn As Boolean = m.Groups(2).Value.ToUpper = "ON"
                    Select Case m.Groups(1).Value.ToUpper
                        Case "NOCOUNT" : state.NoCount = isOn
                        Case "FMTONLY" : state.FmtOnly = isOn
                        Case "NO_BROWSETABLE" : state.BrowseTable = isOn
                    End Select
                    Continue For
                End If
                ' Any other SET is skipped without effect, including an assignment to a variable
                ' such as SET @x = 1, where SQL Server would carry it out.
                If Regex.IsMatch(s, "^SET\s", RegexOptions.IgnoreCase) Then Continue For
                m = Regex.Match(s, "^TRUNCATE\s+TABLE\s+(?:\[?dbo\]?\.)?\[?(\w+)\]?$", RegexOptions.IgnoreCase)
                If m.Success Then
                    If Not tables.ContainsKey(m.Groups(1).Value) Then Throw New SqlError(4701, "Cannot find the object """ & m.Groups(1).Value & """ because it does not exist or you do not have permissions.")
                    If Not state.FmtOnly Then
                        Run("DELETE FROM " & m.Groups(1).Value)
                        Run("DELETE FROM sqlite_sequence WHERE name = '" & m.Groups(1).Value.Replace("'", "''") & "'")
                    End If
                    results.Add(New StatementResult With {.RowCount = -1})
                    Continue For
                End If
                results.Add(RunStatement(Translate(s), params, state))
            Next
        End SyncLock
        Return results
    End Function

    Private Function RunStatement(ByVal sql As String, ByVal params As Dictionary(Of String, Object), ByVal state As SessionState) As StatementResult
        Dim isSelect As Boolean = Regex.IsMatch(sql, "^\(*\s*SELECT\b", RegexOptions.IgnoreCase)
        Dim result As New StatementResult With {.BrowseTable = state.BrowseTable}
        If state.FmtOnly AndAlso Not isSelect Then Return result
        Dim values As Dictionary(Of String, Object) = ConvertComparedParameters(sql, params)
        Using cmd As New SqliteCommand(sql, db)
            For Each m As Match In Regex.Matches(sql, "@\w+")
                If cmd.Parameters.Contains(m.Value) Then Continue For
                Dim v As Object = Nothing
                If Not values.TryGetValue(m.Value, v) Then Throw New SqlError(137, "Must declare the scalar variable """ & m.Value & """.")
                If TypeOf v Is Date Then v = CDate(v).ToString(DATE_FORMAT)
                If TypeOf v Is Boolean Then v = If(CBool(v), 1, 0)
                cmd.Parameters.Add(New SqliteParameter(m.Value, If(v, DBNull.Value)))
            Next
            Try
                Using reader As SqliteDataReader = cmd.ExecuteReader()
                    If reader.FieldCount = 0 Then
                        result.RowCount = reader.RecordsAffected
                        Return result
                    End If
                    Dim baseTable As String = SingleTable(sql)
                    result.Columns = New List(Of ResultColumn)
                    Dim declared As New List(Of String)
                    For i As Integer = 0 To reader.FieldCount - 1
                        Dim c As New ResultColumn With {.Name = reader.GetName(i)}
                        Dim decl As String = ""
                        Try
                            decl = reader.GetDataTypeName(i)
                        Catch ex As Exception
                        End Try
                        Dim tc As TableColumn = Nothing
                        If baseTable IsNot Nothing Then tc = tables(baseTable).Find(Function(x) String.Compare(x.Name, c.Name, True) = 0)
                        If tc IsNot Nothing AndAlso decl <> "" AndAlso TypeOf_(decl) = TypeOf_(tc.SqlType) Then
                            c.BaseTable = baseTable
                            c.IsKey = tc.IsKey
                            c.IsIdentity = tc.IsIdentity
                            c.NotNull = tc.NotNull
                            decl = tc.SqlType
                        End If
                        declared.Add(decl)
                        result.Columns.Add(c)
                    Next
                    While reader.Read()
                        ' Under FMTONLY SQLite still runs the SELECT and fetches its first row,
                        ' where SQL Server returns only the metadata without running the query.
                        If state.FmtOnly Then Exit While
                        Dim row(reader.FieldCount - 1) As Object
                        For i As Integer = 0 To reader.FieldCount - 1
                            row(i) = ReadValue(reader, i)
                        Next
                        result.Rows.Add(row)
                    End While
                    For i As Integer = 0 To result.Columns.Count - 1
                        result.Columns(i).Type = ColumnTypeOf(declared(i), result.Rows, i)
                        For Each row As Object() In result.Rows
                            row(i) = ToColumnValue(row(i), result.Columns(i).Type)
                        Next
                    Next
                End Using
            Catch ex As SqliteException
                Throw Translated(ex)
            End Try
        End Using
        Return result
    End Function

    Private Shared Function ReadValue(ByVal reader As SqliteDataReader, ByVal i As Integer) As Object
        If reader.IsDBNull(i) Then Return DBNull.Value
        Try
            Return reader.GetValue(i)
        Catch ex As Exception
            Return reader.GetString(i)
        End Try
    End Function

    Private Shared Function ColumnTypeOf(ByVal decl As String, ByVal rows As List(Of Object()), ByVal i As Integer) As ColumnType
        If decl <> "" AndAlso decl.ToLower <> "integer" Then
            Dim t As ColumnType = TypeOf_(decl)
            ' A declared number column that holds text (a CASE over it, say) is sent as text.
            If t = ColumnType.Text OrElse Not rows.Exists(Function(r) TypeOf r(i) Is String AndAlso Not IsNumeric(r(i))) Then Return t
        End If
        For Each r As Object() In rows
            Dim v As Object = r(i)
            If v Is Nothing OrElse IsDBNull(v) Then Continue For
            If TypeOf v Is Long OrElse TypeOf v Is Integer Then Return ColumnType.Int
            If TypeOf v Is Double OrElse TypeOf v Is Single OrElse TypeOf v Is Decimal Then Return ColumnType.Float
            If TypeOf v Is Byte() Then Return ColumnType.Binary
            If TypeOf v Is Boolean Then Return ColumnType.Bit
            If TypeOf v Is Date Then Return ColumnType.DateTime
            Return ColumnType.Text
        Next
        Return If(decl.ToLower = "integer", ColumnType.Int, ColumnType.Text)
    End Function

    Private Shared Function ToColumnValue(ByVal v As Object, ByVal t As ColumnType) As Object
        If v Is Nothing OrElse IsDBNull(v) Then Return DBNull.Value
        Select Case t
            Case ColumnType.DateTime
                If TypeOf v Is String Then Return Date.Parse(CStr(v), Globalization.CultureInfo.InvariantCulture)
            Case ColumnType.Binary
                If TypeOf v Is String Then Return Text.Encoding.UTF8.GetBytes(CStr(v))
        End Select
        Return v
    End Function

    ''' <summary>The table of a plain single-table SELECT, whose columns can carry key information.</summary>
    Private Function SingleTable(ByVal sql As String) As String
        Dim m As Match = Regex.Match(sql, "\bFROM\s+\[?(\w+)\]?(\s+(?:WHERE|ORDER|GROUP)\b.*|\s*)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        If Not m.Success OrElse Not tables.ContainsKey(m.Groups(1).Value) Then Return Nothing
        For Each t As String In tables.Keys
            If String.Compare(t, m.Groups(1).Value, True) = 0 Then Return t
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' A string parameter compared with a number column is converted as SQL Server converts it
    ''' implicitly; text that is not a number of that type fails with error 245.
    ''' </summary>
    Private Function ConvertComparedParameters(ByVal sql As String, ByVal params As Dictionary(Of String, Object)) As Dictionary(Of String, Object)
        Dim values As New Dictionary(Of String, Object)(params, StringComparer.OrdinalIgnoreCase)
        Dim code As String = String.Join(" ", Segments(sql).Where(Function(x) Not x.StartsWith("'")))
        For Each m As Match In Regex.Matches(code, "([\w\[\]\.]+)\s*(?:=|<>|!=|<=|>=|<|>)\s*(@\w+)|(@\w+)\s*(?:=|<>|!=|<=|>=|<|>)\s*([\w\[\]\.]+)")
            Dim col As String = If(m.Groups(1).Success, m.Groups(1).Value, m.Groups(4).Value)
            Dim p As String = If(m.Groups(2).Success, m.Groups(2).Value, m.Groups(3).Value)
            Dim v As Object = Nothing
            If Not values.TryGetValue(p, v) OrElse Not TypeOf v Is String Then Continue For
            col = col.Substring(col.LastIndexOf("."c) + 1).Trim("["c, "]"c)
            Dim sqlType As String = Nothing
            For Each t As List(Of TableColumn) In tables.Values
                Dim tc As TableColumn = t.Find(Function(x) String.Compare(x.Name, col, True) = 0)
                If tc IsNot Nothing Then sqlType = tc.SqlType : Exit For
            Next
            If sqlType Is Nothing OrElse TypeOf_(sqlType) = ColumnType.Text OrElse TypeOf_(sqlType) = ColumnType.Binary OrElse TypeOf_(sqlType) = ColumnType.DateTime Then Continue For
            Try
                values(p) = ConvertTo(v, sqlType)
            Catch ex As SqlError
                Throw New SqlError(245, "Conversion failed when converting the nvarchar value '" & CStr(v) & "' to data type " & sqlType & ".")
            End Try
        Next
        Return values
    End Function

    Private Shared Function Translated(ByVal ex As SqliteException) As SqlError
        Dim msg As String = ex.Message
        Dim m As Match = Regex.Match(msg, "no such table: (?:main\.)?(\w+)")
        If m.Success Then Return New SqlError(208, "Invalid object name '" & m.Groups(1).Value & "'.")
        m = Regex.Match(msg, "no such column: ([\w\.]+)")
        If m.Success Then Return New SqlError(207, "Invalid column name '" & m.Groups(1).Value.Substring(m.Groups(1).Value.LastIndexOf("."c) + 1) & "'.")
        m = Regex.Match(msg, "near ""([^""]*)"": syntax error")
        If m.Success Then Return New SqlError(102, "Incorrect syntax near '" & m.Groups(1).Value & "'.")
        m = Regex.Match(msg, "NOT NULL constraint failed: (\w+)\.(\w+)")
        If m.Success Then Return New SqlError(515, "Cannot insert the value NULL into column '" & m.Groups(2).Value & "', table 'TensoTester.dbo." & m.Groups(1).Value & "'; column does not allow nulls. INSERT fails.")
        m = Regex.Match(msg, "UNIQUE constraint failed: (\w+)")
        If m.Success Then Return New SqlError(2627, "Violation of PRIMARY KEY constraint 'PK_" & m.Groups(1).Value & "'. Cannot insert duplicate key in object 'dbo." & m.Groups(1).Value & "'.", 14)
        ' Any other SQLite error reaches the client as error 50000 with SQLite's own message, not
        ' the number SQL Server would send.
        Return New SqlError(50000, msg)
    End Function

    ''' <summary>The text cut into string literals (starting with a quote) and code between them.</summary>
    Private Shared Function Segments(ByVal sql As String) As List(Of String)
        Dim parts As New List(Of String)
        Dim i As Integer = 0
        Dim start As Integer = 0
        While i < sql.Length
            If sql(i) = "'"c Then
                If i > start Then parts.Add(sql.Substring(start, i - start))
                Dim j As Integer = i + 1
                While j < sql.Length
                    If sql(j) = "'"c Then
                        If j + 1 < sql.Length AndAlso sql(j + 1) = "'"c Then j += 2 : Continue While
                        Exit While
                    End If
                    j += 1
                End While
                parts.Add(sql.Substring(i, Math.Min(j + 1, sql.Length) - i))
                i = j + 1
                start = i
            Else
                i += 1
            End If
        End While
        If start < sql.Length Then parts.Add(sql.Substring(start))
        Return parts
    End Function

    Private Shared Function SplitStatements(ByVal sql As String) As List(Of String)
        Dim statements As New List(Of String)
        Dim current As New Text.StringBuilder
        For Each part As String In Segments(sql)
            If part.StartsWith("'") Then
                current.Append(part)
                Continue For
            End If
            Dim pieces() As String = part.Split(";"c)
            For k As Integer = 0 To pieces.Length - 1
                If k > 0 Then
                    statements.Add(current.ToString)
                    current.Clear()
                End If
                current.Append(pieces(k))
            Next
        Next
        statements.Add(current.ToString)
        ' SqlClient puts SET options before and after the statement without a semicolon.
        Dim result As New List(Of String)
        For Each s As String In statements
            Dim m As Match = Regex.Match(s, "^\s*(SET\s+\w+\s+(?:ON|OFF))\s+(\S.*)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            While m.Success
                result.Add(m.Groups(1).Value)
                s = m.Groups(2).Value
                m = Regex.Match(s, "^\s*(SET\s+\w+\s+(?:ON|OFF))\s+(\S.*)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            End While
            Dim after As New List(Of String)
            m = Regex.Match(s, "^(.*\S)\s+(SET\s+\w+\s+(?:ON|OFF))\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            While m.Success AndAlso Not Regex.IsMatch(m.Groups(1).Value, "^\s*(UPDATE\s+\S+|SET\s+\w+)\s*$", RegexOptions.IgnoreCase)
                after.Insert(0, m.Groups(2).Value)
                s = m.Groups(1).Value
                m = Regex.Match(s, "^(.*\S)\s+(SET\s+\w+\s+(?:ON|OFF))\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            End While
            result.Add(s)
            result.AddRange(after)
        Next
        Return result
    End Function

    ''' <summary>T-SQL forms of the program and the schema, rewritten for SQLite.</summary>
    Private Shared Function Translate(ByVal sql As String) As String
        Dim parts As List(Of String) = Segments(sql)
        For k As Integer = 0 To parts.Count - 1
            If parts(k).StartsWith("'") Then Continue For
            Dim s As String = parts(k)
            s = Regex.Replace(s, "\[?\bdbo\]?\.", "", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "\bISNULL\s*\(", "IFNULL(", RegexOptions.IgnoreCase)
            ' last_insert_rowid() gives the last row inserted on the shared connection into any
            ' table, even by an earlier statement or batch. SCOPE_IDENTITY gives NULL when the
            ' current scope has inserted no identity value.
            s = Regex.Replace(s, "\bSCOPE_IDENTITY\s*\(\s*\)", "last_insert_rowid()", RegexOptions.IgnoreCase)
            ' '+' next to a string literal joins strings.
            If k > 0 AndAlso parts(k - 1).StartsWith("'") Then s = Regex.Replace(s, "^(\s*)\+", "$1||")
            ' A '+' between two columns or parameters that hold strings stays SQLite's numeric
            ' addition, where SQL Server would join the strings.
            If k < parts.Count - 1 AndAlso parts(k + 1).StartsWith("'") Then s = Regex.Replace(s, "\+(\s*)$", "||$1")
            s = Regex.Replace(s, "\bN$", "")
            parts(k) = s
        Next
        Return String.Join("", parts).Trim
    End Function

End Class
