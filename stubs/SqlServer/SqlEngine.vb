' Part of the SQL Server stand-in: the databases (one SQLite file each), the T-SQL that SQLite
' lacks, and BACKUP / RESTORE, whose backup file is a plain SQL script.
Imports System.Globalization

''' <summary>An error reported to the client as an ERROR token, as SQL Server numbers it.</summary>
Public Class TdsError
    Inherits Exception

    Public ReadOnly Number As Integer

    Public Sub New(number As Integer, message As String)
        MyBase.New(message)
        Me.Number = number
    End Sub
End Class

Public Class SqlEngine

    Private Const ScriptHeader As String = "-- SQL Server stand-in backup"
    Private Shared ReadOnly GetDate As New Regex("\GGETDATE\s*\(\s*\)", RegexOptions.IgnoreCase)
    Private ReadOnly dataDir As String

    Public Sub New(dataDir As String)
        Me.dataDir = Path.GetFullPath(dataDir)
        Directory.CreateDirectory(Me.dataDir)
        If Not Exists("master") Then Open("master").Dispose()
    End Sub

    Private Function FileOf(db As String) As String
        If db = "" OrElse db.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 OrElse db.StartsWith(".") Then
            Throw New TdsError(911, "Database '" & db & "' does not exist. Make sure that the name is entered correctly.")
        End If
        Return Path.Combine(dataDir, db.ToUpperInvariant() & ".sqlite")
    End Function

    Public Function Exists(db As String) As Boolean
        Return File.Exists(FileOf(db))
    End Function

    ''' <summary>Opens (creating when missing) a database, with T-SQL's LIKE in place of SQLite's.</summary>
    Public Function Open(db As String) As SqliteConnection
        Dim con As New SqliteConnection("Data Source=" & FileOf(db) & ";Pooling=False")
        con.Open()
        con.CreateFunction("like", Function(pattern As String, value As String) TsqlLike(value, pattern))
        Return con
    End Function

    ' T-SQL LIKE: % and _ wildcards and [ ] character ranges ([^ ] negated), case-insensitive.
    Public Shared Function TsqlLike(value As String, pattern As String) As Boolean
        If value Is Nothing OrElse pattern Is Nothing Then Return False
        Dim rx As New StringBuilder("^")
        Dim i = 0
        While i < pattern.Length
            Dim c = pattern(i)
            Dim close = If(c = "["c, pattern.IndexOf("]"c, i + 1), -1)
            If c = "%"c Then
                rx.Append(".*")
            ElseIf c = "_"c Then
                rx.Append(".")
            ElseIf close > i Then
                Dim body = pattern.Substring(i + 1, close - i - 1)
                rx.Append("[")
                If body.StartsWith("^") Then rx.Append("^") : body = body.Substring(1)
                For Each ch In body
                    rx.Append(If(ch = "-"c, "-", Regex.Escape(ch.ToString()).Replace("]", "\]")))
                Next
                rx.Append("]")
                i = close
            Else
                rx.Append(Regex.Escape(c.ToString()))
            End If
            i += 1
        End While
        ' Matching is always case-insensitive in this stub, whereas SQL Server's LIKE follows the
        ' collation of its operands and tells case apart under a case-sensitive collation.
        Return Regex.IsMatch(value, rx.Append("$").ToString(), RegexOptions.IgnoreCase Or RegexOptions.Singleline)
    End Function

    ''' <summary>
    ''' Rewrites the T-SQL this program sends into SQLite's: N'…' literals, dbo. names, GETDATE(),
    ''' and OPENROWSET(BULK N'file', SINGLE_BLOB), whose file is read here and bound as a parameter.
    ''' </summary>
    Public Function Translate(sql As String, cmd As SqliteCommand) As String
        Dim bulk As New Regex("OPENROWSET\s*\(\s*BULK\s+N?'((?:[^']|'')*)'\s*,\s*SINGLE_BLOB\s*\)", RegexOptions.IgnoreCase)
        sql = bulk.Replace(sql,
            Function(m)
                Dim file = LocalPath(m.Groups(1).Value.Replace("''", "'"))
                If Not IO.File.Exists(file) Then
                    Throw New TdsError(4860, "Cannot bulk load. The file """ & m.Groups(1).Value & """ does not exist or you don't have file access rights.")
                End If
                Dim name = "@bulk" & cmd.Parameters.Count
                cmd.Parameters.AddWithValue(name, IO.File.ReadAllBytes(file))
                Return "(SELECT " & name & " AS BULKCOLUMN)"
            End Function)

        Dim out As New StringBuilder()
        Dim i = 0
        While i < sql.Length
            Dim c = sql(i)
            If c = "'"c Then
                Dim j = i + 1
                Do While j < sql.Length
                    If sql(j) = "'"c Then
                        If j + 1 < sql.Length AndAlso sql(j + 1) = "'"c Then j += 1 Else Exit Do
                    End If
                    j += 1
                Loop
                j = Math.Min(j, sql.Length - 1)
                out.Append(sql, i, j - i + 1)
                i = j + 1
                Continue While
            End If
            Dim wordStart = (i = 0 OrElse Not (Char.IsLetterOrDigit(sql(i - 1)) OrElse sql(i - 1) = "_"c))
            If wordStart AndAlso (c = "N"c OrElse c = "n"c) AndAlso i + 1 < sql.Length AndAlso sql(i + 1) = "'"c Then
                i += 1
            ElseIf wordStart AndAlso String.Compare(sql, i, "dbo.", 0, 4, StringComparison.OrdinalIgnoreCase) = 0 Then
                i += 4
            ElseIf wordStart AndAlso GetDate.Match(sql, i).Success Then
                ' GETDATE() becomes SQLite text in local time to the whole second, while SQL
                ' Server returns a datetime value that carries fractional seconds.
                out.Append("datetime('now','localtime')")
                i += GetDate.Match(sql, i).Length
            Else
                out.Append(c)
                i += 1
            End If
        End While
        Return out.ToString()
    End Function

    ' A path named by the client, on this machine: backslashes are separators.
    Public Shared Function LocalPath(file As String) As String
        Return file.Replace("\"c, "/"c)
    End Function

    ''' <summary>Writes a database as a SQL script: its tables' definitions and rows.</summary>
    Public Sub Backup(db As String, file As String)
        If Not Exists(db) Then Throw New TdsError(911, "Database '" & db & "' does not exist. Make sure that the name is entered correctly.")
        Dim script As New StringBuilder(ScriptHeader & " of " & db & vbLf)
        Using con = Open(db)
            Dim tables As New List(Of String)
            Using cmd = con.CreateCommand()
                cmd.CommandText = "SELECT name, sql FROM sqlite_master WHERE sql IS NOT NULL AND name NOT LIKE 'sqlite[_]%' ORDER BY type DESC, rowid"
                Using r = cmd.ExecuteReader()
                    While r.Read()
                        script.Append(r.GetString(1)).Append(";" & vbLf)
                        If r.GetString(1).StartsWith("CREATE TABLE", StringComparison.OrdinalIgnoreCase) Then tables.Add(r.GetString(0))
                    End While
                End Using
            End Using
            For Each t In tables
                Using cmd = con.CreateCommand()
                    cmd.CommandText = "SELECT * FROM """ & t.Replace("""", """""") & """"
                    Using r = cmd.ExecuteReader()
                        While r.Read()
                            Dim values(r.FieldCount - 1) As String
                            For c = 0 To r.FieldCount - 1
                                values(c) = Literal(r.GetValue(c))
                            Next
                            script.Append("INSERT INTO """ & t & """ VALUES(" & String.Join(",", values) & ");" & vbLf)
                        End While
                    End Using
                End Using
            Next
        End Using
        Dim target = LocalPath(file)
        Try
            IO.File.WriteAllText(target, script.ToString(), New UTF8Encoding(False))
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
            Throw New TdsError(3201, "Cannot open backup device '" & file & "'. Operating system error: " & ex.Message & vbLf & "BACKUP DATABASE is terminating abnormally.")
        End Try
    End Sub

    Private Shared Function Literal(v As Object) As String
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return "NULL"
        If TypeOf v Is Byte() Then Return "X'" & Convert.ToHexString(DirectCast(v, Byte())) & "'"
        If TypeOf v Is Double Then Return DirectCast(v, Double).ToString("R", CultureInfo.InvariantCulture)
        If TypeOf v Is Long Then Return DirectCast(v, Long).ToString(CultureInfo.InvariantCulture)
        Return "'" & v.ToString().Replace("'", "''") & "'"
    End Function

    ''' <summary>Reads a backup script and checks that it runs (in memory); the script on success.</summary>
    Public Function Verify(file As String) As String
        Dim script As String = Nothing
        Try
            script = IO.File.ReadAllText(LocalPath(file))
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
            Throw New TdsError(3201, "Cannot open backup device '" & file & "'. Operating system error: " & ex.Message & vbLf & "RESTORE VERIFYONLY is terminating abnormally.")
        End Try
        Try
            If Not script.StartsWith(ScriptHeader) Then Throw New FormatException()
            Using con As New SqliteConnection("Data Source=:memory:")
                con.Open()
                Using cmd = con.CreateCommand()
                    cmd.CommandText = script
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is SqliteException
            Throw New TdsError(3241, "The media family on device '" & file & "' is incorrectly formed. SQL Server cannot process this media family." & vbLf & "RESTORE VERIFYONLY is terminating abnormally.")
        End Try
        Return script
    End Function

    ''' <summary>Replaces a database (made when missing) with the one in a backup script.</summary>
    Public Sub Restore(db As String, file As String)
        Dim script = Verify(file)
        Using con = Open(db)
            Using tran = con.BeginTransaction()
                Dim drops As New List(Of String)
                Using cmd = con.CreateCommand()
                    cmd.Transaction = tran
                    cmd.CommandText = "SELECT name FROM sqlite_master WHERE type = 'table' AND name NOT LIKE 'sqlite[_]%'"
                    Using r = cmd.ExecuteReader()
                        While r.Read()
                            drops.Add("DROP TABLE """ & r.GetString(0).Replace("""", """""") & """;")
                        End While
                    End Using
                    ' Restoring always replaces an existing database of that name here, and
                    ' nothing is checked about the backup's source database; only the ordinary
                    ' tables are dropped before the script runs.
                    cmd.CommandText = String.Join(vbLf, drops) & vbLf & script
                    cmd.ExecuteNonQuery()
                End Using
                tran.Commit()
            End Using
        End Using
    End Sub

End Class
