' Stand-in for SQL Server Management Objects (Microsoft.SqlServer.Management.Smo/.Common): only
' the members frmDataHosyu calls. Backup, verify and restore are sent to the server as BACKUP /
' RESTORE statements through System.Data.SqlClient, their values as parameters.
Imports System.Data.SqlClient

Namespace Microsoft.SqlServer.Management.Common

    Public Class ServerConnection
        Public ServerInstance As String = "(local)"
        Public LoginSecure As Boolean = True

        ' TRACE_PC_CONNECTION, when set, replaces the instance and login given here.
        Friend Function ConnectionString() As String
            Dim b As SqlConnectionStringBuilder
            Dim env = Environment.GetEnvironmentVariable("TRACE_PC_CONNECTION")
            If String.IsNullOrEmpty(env) Then
                b = New SqlConnectionStringBuilder() With {.DataSource = ServerInstance, .IntegratedSecurity = LoginSecure}
            Else
                b = New SqlConnectionStringBuilder(env)
            End If
            b.InitialCatalog = "master"
            b.AttachDBFilename = ""
            b.Pooling = False
            Return b.ConnectionString
        End Function

        Friend Sub Execute(sql As String, ParamArray values As Object())
            Using con As New SqlConnection(ConnectionString())
                con.Open()
                Using cmd As New SqlCommand(sql, con)
                    For i = 0 To values.Length - 1
                        cmd.Parameters.AddWithValue("@p" & i, values(i))
                    Next
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        End Sub
    End Class

End Namespace

Namespace Microsoft.SqlServer.Management.Smo

    Public Enum BackupActionType
        Database
    End Enum

    Public Enum RestoreActionType
        Database
    End Enum

    Public Enum BackupTruncateLogType
        Truncate
    End Enum

    Public Enum DeviceType
        File
    End Enum

    Public Class Server
        Public ReadOnly ConnectionContext As New Common.ServerConnection()
    End Class

    Public Class BackupDeviceItem
        Public ReadOnly Name As String

        Public Sub New(name As String, type As DeviceType)
            Me.Name = name
        End Sub
    End Class

    Public Class RelocateFile
        Public LogicalFileName As String
        Public PhysicalFileName As String
    End Class

    Public MustInherit Class BackupRestoreBase
        Public Database As String
        Public PercentCompleteNotification As Integer
        Public ReadOnly Devices As New List(Of BackupDeviceItem)

        ''' <summary>
        ''' Only the first device is used here, while real SMO spreads a backup over, and restores
        ''' from, every device listed in Devices.
        ''' </summary>
        Protected Function DeviceFile() As String
            Return Devices(0).Name
        End Function
    End Class

    Public Class Backup
        Inherits BackupRestoreBase

        Public Action As BackupActionType
        Public Incremental As Boolean
        Public Initialize As Boolean
        Public LogTruncation As BackupTruncateLogType

        Public Sub SqlBackup(srv As Server)
            ' The backup is always written WITH INIT, and Incremental, Initialize and
            ' LogTruncation are ignored. Real SMO makes a differential backup when Incremental is
            ' True and appends to the media when Initialize is False.
            srv.ConnectionContext.Execute("BACKUP DATABASE @p0 TO DISK = @p1 WITH INIT", Database, DeviceFile())
        End Sub
    End Class

    Public Class Restore
        Inherits BackupRestoreBase

        Public Action As RestoreActionType
        Public ReplaceDatabase As Boolean
        Public ReadOnly RelocateFiles As New List(Of RelocateFile)

        ' False, with the server's message, when the file is not a valid backup.
        Public Function SqlVerify(srv As Server, ByRef errorMessage As String) As Boolean
            Try
                srv.ConnectionContext.Execute("RESTORE VERIFYONLY FROM DISK = @p0", DeviceFile())
                Return True
            Catch ex As SqlException
                errorMessage = ex.Message
                Return False
            End Try
        End Function

        Public Sub SqlRestore(srv As Server)
            Dim sql = "RESTORE DATABASE @p0 FROM DISK = @p1"
            Dim values As New List(Of Object) From {Database, DeviceFile()}
            Dim options As New List(Of String)
            If ReplaceDatabase Then options.Add("REPLACE")
            For Each rf In RelocateFiles
                options.Add(String.Format("MOVE @p{0} TO @p{1}", values.Count, values.Count + 1))
                values.Add(rf.LogicalFileName)
                values.Add(rf.PhysicalFileName)
            Next
            If options.Count > 0 Then sql &= " WITH " & String.Join(", ", options)
            srv.ConnectionContext.Execute(sql, values.ToArray())
        End Sub
    End Class

End Namespace
