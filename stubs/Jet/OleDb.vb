' Stand-in for System.Data.OleDb with the Jet 4.0 provider ("Microsoft.Jet.OLEDB.4.0"): the practice file (.mdb)
' is an SQLite file read through Mono.Data.Sqlite. The Access SQL the program sends is rewritten for SQLite
' (Jet.Translate), the Jet database password is kept in the file's table MSysPassword and checked on Open,
' FillSchema reports Jet's column sizes and a file that is no database raises Jet's French error text.
Imports System.Data.Common
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable
        Public Property ConnectionString As String
        Friend Cn As SqliteConnection

        Public Sub Open()
            Cn = Jet.OpenFile(Jet.Part(ConnectionString, "Data Source"), Jet.Part(ConnectionString, "Jet OLEDB:Database Password"))
        End Sub

        Public Sub Close()
            If Cn IsNot Nothing Then Cn.Dispose()
            Cn = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New(cmdText As String)
            CommandText = cmdText
        End Sub

        Public Sub New(cmdText As String, connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Using c = ToSqlite()
                Return c.ExecuteNonQuery()
            End Using
        End Function

        ' The SQLite command: the text rewritten, the parameters bound in order to the "?" marks as Jet does.
        Friend Function ToSqlite() As SqliteCommand
            Dim c As New SqliteCommand(Jet.Translate(CommandText, Connection.Cn), Connection.Cn)
            For Each p In Parameters
                c.Parameters.Add(New SqliteParameter With {.Value = p.Value})
            Next
            Return c
        End Function
    End Class

    Public Class OleDbParameter
        Public Property ParameterName As String
        Public Property Value As Object

        Public Sub New(name As String, value As Object)
            ParameterName = name
            Me.Value = value
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Inherits Collections.Generic.List(Of OleDbParameter)

        Public Function AddWithValue(parameterName As String, value As Object) As OleDbParameter
            Dim p As New OleDbParameter(parameterName, value)
            Add(p)
            Return p
        End Function
    End Class

    Public Class OleDbDataAdapter
        Public Property SelectCommand As OleDbCommand

        Public Sub New()
        End Sub

        Public Sub New(selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub

        ' Non-queries (UPDATE, INSERT, DDL) run here too and add no table.
        Public Function Fill(dataSet As DataSet) As Integer
            Return Fill(dataSet, "Table")
        End Function

        Public Function Fill(dataSet As DataSet, srcTable As String) As Integer
            Dim existed = dataSet.Tables.Contains(srcTable)
            Using c = SelectCommand.ToSqlite(), a As New SqliteDataAdapter(c)
                Fill = a.Fill(dataSet, srcTable)
            End Using
            ' Jet names a computed column Expr1000, Expr1001... (the code maps Expr1000 to "Patient").
            If existed OrElse Not dataSet.Tables.Contains(srcTable) Then Return Fill
            Dim n = 1000
            For Each col As DataColumn In dataSet.Tables(srcTable).Columns
                If Not Regex.IsMatch(col.ColumnName, "^\w+$") Then col.ColumnName = "Expr" & n : n += 1
            Next
        End Function

        ' Jet reports a Memo column with MaxLength 536870910 (SQLite gives Integer.MaxValue), a Text(n) column with n.
        Public Function FillSchema(dataSet As DataSet, schemaType As SchemaType, srcTable As String) As DataTable()
            Dim tables As DataTable()
            Using c = SelectCommand.ToSqlite(), a As New SqliteDataAdapter(c)
                tables = a.FillSchema(dataSet, schemaType, srcTable)
            End Using
            For Each t In tables
                For Each col As DataColumn In t.Columns
                    If col.DataType Is GetType(String) AndAlso col.MaxLength > 255 Then col.MaxLength = 536870910
                Next
            Next
            Return tables
        End Function
    End Class

    ' The Jet side: opening a file, rewriting Access SQL, the Jet functions year/month/now.
    Friend NotInheritable Class Jet
        Const I As RegexOptions = RegexOptions.IgnoreCase

        Shared Sub New()
            SqliteFunction.RegisterFunction(GetType(JetYear))
            SqliteFunction.RegisterFunction(GetType(JetMonth))
            SqliteFunction.RegisterFunction(GetType(JetNow))
        End Sub

        ' One value of a connection string ("Data Source", "Jet OLEDB:Database Password"), "" if absent.
        Friend Shared Function Part(connectionString As String, key As String) As String
            Dim b As New DbConnectionStringBuilder With {.ConnectionString = connectionString}
            Dim v As Object = Nothing
            Return If(b.TryGetValue(key, v), CStr(v), "")
        End Function

        ' The program writes Windows paths; here "\" becomes the system's separator unless the file exists as named.
        Friend Shared Function FilePath(path As String) As String
            If IO.File.Exists(path) Then Return path
            Return path.Replace("\"c, IO.Path.DirectorySeparatorChar)
        End Function

        ' Opens an existing file (never creates one), checks it is a database and that the password matches.
        Friend Shared Function OpenFile(path As String, password As String) As SqliteConnection
            path = FilePath(path)
            If Not IO.File.Exists(path) Then Throw New IO.FileNotFoundException("Fichier '" & path & "' introuvable.")
            Dim cn As New SqliteConnection(New SqliteConnectionStringBuilder With {.DataSource = path, .FailIfMissing = True}.ToString)
            Dim stored As String = ""
            Try
                If New IO.FileInfo(path).Length = 0 Then Throw New IO.InvalidDataException()
                cn.Open()
                If CLng(Scalar(cn, "SELECT count(*) FROM sqlite_master WHERE name='MSysPassword'")) > 0 Then
                    stored = Convert.ToString(Scalar(cn, "SELECT pwd FROM MSysPassword"))
                End If
            Catch ex As Exception
                cn.Dispose()
                Throw New Exception("Format de base de données '" & path & "' non reconnu.", ex)
            End Try
            If stored <> "" AndAlso stored <> password Then
                cn.Dispose()
                Throw New Exception("Mot de passe non valide.")
            End If
            Return cn
        End Function

        Friend Shared Function Scalar(cn As SqliteConnection, sql As String, ParamArray values As Object()) As Object
            Using c As New SqliteCommand(sql, cn)
                For Each v In values
                    c.Parameters.Add(New SqliteParameter With {.Value = v})
                Next
                Return c.ExecuteScalar()
            End Using
        End Function

        ' Access SQL to SQLite. String, "…" and #date# literals are set aside first so that no rewrite touches them.
        Friend Shared Function Translate(sql As String, cn As SqliteConnection) As String
            Dim lits As New Collections.Generic.List(Of String)
            Dim s = Regex.Replace(sql, "'[^']*(?:''[^']*)*'|""[^""]*(?:""""[^""]*)*""|#[^#'\r\n]*#",
                Function(m)
                    Dim v = m.Value, body = v.Substring(1, v.Length - 2)
                    If v(0) = "#"c Then
                        v = "'" & Date.Parse(body, CultureInfo.InvariantCulture).ToString("yyyy-MM-dd HH:mm:ss") & "'"
                    ElseIf v(0) = """"c Then
                        v = "'" & body.Replace("""""", """").Replace("'", "''") & "'"
                    End If
                    lits.Add(v)
                    Return ChrW(1) & (lits.Count - 1) & ChrW(2)
                End Function)
            s = Regex.Replace(s, "\s*(?:\+(?=\s*\x01)|(?<=\x02\s*)\+|&)\s*", " || ")       ' string concatenation
            s = Regex.Replace(s, "(=\s*)\b(On|Off)\b", Function(m) m.Groups(1).Value & If(m.Groups(2).Value.Length = 2, "1", "0"), I)
            s = Regex.Replace(s, "\bDELETE\s+\*", "DELETE", I)
            s = Regex.Replace(s, "\bnow\b(?!\s*\()", "now()", I)
            s = Regex.Replace(s, "(?<![\w.\x01])(\d+(?:\.\d+)?)(?=[A-Za-z_])", "$1 ")       ' "2018and" -> "2018 and"
            s = Regex.Replace(s, "\bBETWEEN\s+(\x01\d+\x02|[\d.]+)\s+AND\s+(\x01\d+\x02|[\d.]+)", "BETWEEN min($1, $2) AND max($1, $2)", I)  ' Jet takes the bounds in either order
            If Regex.IsMatch(s, "^\s*(CREATE|ALTER)\s", I) Then
                s = Regex.Replace(s, "\bcounter\b", "INTEGER", I)                            ' INTEGER PRIMARY KEY auto-numbers
                s = Regex.Replace(s, "\bmemo\b", "LONGTEXT", I)                              ' MEMO would get numeric affinity
            End If
            s = Regex.Replace(s, "[\s;]+$", "")
            Dim top = Regex.Match(s, "^(\s*SELECT\s+(?:DISTINCT\s+)?)TOP\s+(\d+)\s*,?", I)
            If top.Success Then s = top.Groups(1).Value & s.Substring(top.Length)
            If Regex.IsMatch(s, "^\s*SELECT\s+DISTINCT\b", I) AndAlso Not Regex.IsMatch(s, "\bORDER\s+BY\b", I) Then s &= " ORDER BY 1"
            If top.Success Then s &= " LIMIT " & top.Groups(2).Value
            Dim alter = Regex.Match(s, "^\s*ALTER\s+TABLE\s+(\w+)\s+ALTER\s+COLUMN\s+(\w+)\s+(.+)$", I)
            If alter.Success Then s = AlterColumn(cn, alter.Groups(1).Value, alter.Groups(2).Value, alter.Groups(3).Value)
            Return Regex.Replace(s, "\x01(\d+)\x02", Function(m) lits(CInt(m.Groups(1).Value)))
        End Function

        ' Jet's ALTER COLUMN (a new size or Memo): SQLite stores any length, so only the declared type changes.
        Private Shared Function AlterColumn(cn As SqliteConnection, table As String, column As String, type As String) As String
            Dim ddl = Scalar(cn, "SELECT sql FROM sqlite_master WHERE type='table' AND name=? COLLATE NOCASE", table)
            If ddl Is Nothing Then Return "ALTER TABLE " & table & " ALTER COLUMN " & column   ' fails as on Jet
            ddl = Regex.Replace(CStr(ddl), "([(,]\s*\[?" & column & "\]?\s+)\w+(\s*\(\s*\d+\s*\))?", "${1}" & type, I)
            Dim version = CLng(Scalar(cn, "PRAGMA schema_version")) + 1
            Scalar(cn, "PRAGMA writable_schema=1")
            Scalar(cn, "UPDATE sqlite_master SET sql=? WHERE type='table' AND name=? COLLATE NOCASE", ddl, table)
            Scalar(cn, "PRAGMA writable_schema=0")
            Return "PRAGMA schema_version=" & version
        End Function

        ' Year()/Month() of a date stored as ISO text; Null gives Null.
        Friend Shared Function DatePart(v As Object, part As Char) As Object
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
            Dim d = If(TypeOf v Is Date, CDate(v), Date.Parse(CStr(v), CultureInfo.InvariantCulture))
            Return If(part = "y"c, d.Year, d.Month)
        End Function
    End Class

    <SqliteFunction(Name:="year", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetYear
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            Return Jet.DatePart(args(0), "y"c)
        End Function
    End Class

    <SqliteFunction(Name:="month", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetMonth
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            Return Jet.DatePart(args(0), "m"c)
        End Function
    End Class

    <SqliteFunction(Name:="now", Arguments:=0, FuncType:=FunctionType.Scalar)>
    Friend Class JetNow
        Inherits SqliteFunction
        Public Overrides Function Invoke(args As Object()) As Object
            Return Date.Now.ToString("yyyy-MM-dd HH:mm:ss")
        End Function
    End Class

End Namespace
