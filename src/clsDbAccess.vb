Option Strict Off
Option Explicit On

Imports System.Data.OleDb 'System.Data.OleDbをインポートする
Imports System.Data

'クラス定義
''' <summary>
''' Keeps one queue of SQL strings that ExecuteNonQuery and ExecuteNonQuerySC both run, each as a
''' single transaction, and then empty.
''' </summary>
Public Class clsDbAccess

    Public DBMSType As String            'DBMSType
    Public DbConnectionStr As String     'コネクションストリング
    Public LastErrInf As String          '最新のエラーログ出力情報
    Public ErrMsg As String = ""         'エラーログ出力文字列
    '--Const
    '----------------------------------
    '--Module Veribale
    '----------------------------------
    '--ＤＢ通信用
    Private poSQLCol As Collection = Nothing
    '--Access
    Private poOleDa As OleDbDataAdapter = Nothing
    Private poOLeCon As OleDbConnection = Nothing
    Private poOleTrn As OleDbTransaction = Nothing
    Private poOleCmd As OleDbCommand = Nothing
    '--MSSQL
    Private poSCDa As System.Data.SqlClient.SqlDataAdapter = Nothing
    Private poSCCon As System.Data.SqlClient.SqlConnection = Nothing
    Private poSCTrn As System.Data.SqlClient.SqlTransaction = Nothing
    Private poSCCmd As System.Data.SqlClient.SqlCommand = Nothing

    '--DB関連
    '----------------------------------
    '--
    '-- 機能  ：データセット取得
    '--
    '-- 戻り値： TRUE :取得出来た場合
    '--          FALSE:取得出来なかった場合
    '-- 機能説明：GetDataSetをコールすることでSQLの結果（DataSet型）を取得する
    '--
    '-- 備考  ：なし
    '-- 
    Public Function GetDataSet(ByVal asSQL As String, ByRef aoDataSet As DataSet, Optional ByVal asDataSetName As String = "DataSetTable") As Boolean
        ' Stays False unless Fill finishes; on failure LastErrInf gets the exception text and
        ' ErrMsg names the connection string.
        GetDataSet = False
        Try
            Select Case DBMSType
                Case P_DBMS_TYPE_ACCESS
                    poOleDa = Nothing
                    ' The adapter opens and closes its own connection around Fill, so no
                    ' connection is left open here.
                    poOleDa = New System.Data.OleDb.OleDbDataAdapter(asSQL, DbConnectionStr)
                    ' A new DataSet replaces whatever the caller passed in, so tables from earlier
                    ' calls are not kept.
                    aoDataSet = New System.Data.DataSet
                    poOleDa.Fill(aoDataSet)
                Case P_DBMS_TYPE_MSSQL
                    poSCCon = Nothing
                    poSCDa = New System.Data.SqlClient.SqlDataAdapter(asSQL, DbConnectionStr)
                    aoDataSet = New System.Data.DataSet
                    poSCDa.Fill(aoDataSet)
            End Select
            Return True
        Catch ex As Exception
            LastErrInf = ex.ToString
            ErrMsg = "ＤＢ接続時エラー発生 : " & DbConnectionStr
        End Try
    End Function
    '----------------------------------
    '--
    '-- 機能  ：キューイング
    '--
    '-- 戻り値： TRUE :成功の場合
    '--          FALSE:失敗の場合
    '-- 機能説明：sqlQueueingをコールすることでSQLをキューイングする
    '--
    '-- 備考  ：なし
    '-- 
    Public Function SqlQueueing(ByVal asSQL As String) As Boolean
        ' The queue is created on first use, and statements run in the order they were added.
        If (poSQLCol Is Nothing) Then
            poSQLCol = New Collection()
        End If
        '--指定されたSQL文をコレクションに登録する
        poSQLCol.Add(asSQL)
        SqlQueueing = True
    End Function

    '----------------------------------
    '--
    '-- 機能  ：ＤＢ更新ＳＱＬ発行
    '--
    '-- 戻り値： TRUE :成功の場合
    '--          FALSE:失敗の場合
    '-- 機能説明：sqlQueueingをコールすることでSQL発行する
    '--
    '-- 備考  ：なし
    '-- 
    Public Function ExecuteNonQuery() As Boolean
        Dim lpI As Integer

        '--初期化
        ExecuteNonQuery = True

        poOLeCon = New OleDbConnection
        poOLeCon.ConnectionString = DbConnectionStr
        ' A call with nothing queued runs an empty transaction, and no transaction of an earlier
        ' call is rolled back on failure.
        If poSQLCol Is Nothing Then poSQLCol = New Collection()
        poOleTrn = Nothing
        '--コレクションに登録されているすべてのＳＱＬ文を発行する
        Try
            poOLeCon.Open()
            ' All queued statements share this transaction, so either every one commits or the
            ' first failure rolls back all of them.
            poOleTrn = poOLeCon.BeginTransaction
            poOleCmd = New OleDbCommand()
            poOleCmd.Connection = poOLeCon
            poOleCmd.Transaction = poOleTrn
            ' Each statement gets 5 seconds on this path; the SqlClient path keeps the SqlCommand
            ' default of 30 seconds.
            poOleCmd.CommandTimeout = 5

            ' Collection is 1-based, so the loop runs from 1 to Count.
            For lpI = 1 To poSQLCol.Count
                poOleCmd.CommandText = poSQLCol.Item(lpI)               'SQL文をコマンドにセットする
                poOleCmd.ExecuteNonQuery()                              'ＳＱＬ発行
            Next
            poOleTrn.Commit() '～ｺﾐｯﾄ()
            poOLeCon.Close()
        Catch ex As Exception
            '--エラー発生
            ' There is no transaction when Open or BeginTransaction failed, and a failed Commit
            ' may leave one that cannot be rolled back; the connection is closed either way.
            Try
                If poOleTrn IsNot Nothing Then poOleTrn.Rollback() 'ﾛｰﾙﾊﾞｯｸ()
            Catch
            End Try
            poOLeCon.Close()
            LastErrInf = ex.ToString
            ' lpI holds the index of the failing statement, so ErrMsg names that statement; a
            ' failure at Open, BeginTransaction or Commit (lpI outside the queue) gives the message.
            ErrMsg = "ＤＢ更新エラー : " & If(lpI >= 1 AndAlso lpI <= poSQLCol.Count, poSQLCol.Item(lpI), ex.Message)
            ExecuteNonQuery = False
        End Try
        ' The queue is emptied after both commit and rollback, so failed statements are not run
        ' again on the next call.
        poSQLCol.Clear()
    End Function


    Public Function ExecuteNonQuerySC() As Boolean
        Dim lpI As Integer

        '--初期化
        ExecuteNonQuerySC = True

        poSCCon = New System.Data.SqlClient.SqlConnection()
        poSCCon.ConnectionString = DbConnectionStr
        If poSQLCol Is Nothing Then poSQLCol = New Collection()
        poSCTrn = Nothing
        '--コレクションに登録されているすべてのＳＱＬ文を発行する
        Try
            poSCCon.Open()
            poSCTrn = poSCCon.BeginTransaction
            poSCCmd = New System.Data.SqlClient.SqlCommand()
            poSCCmd.Connection = poSCCon
            poSCCmd.Transaction = poSCTrn

            For lpI = 1 To poSQLCol.Count
                poSCCmd.CommandText = poSQLCol.Item(lpI)                'SQL文をコマンドにセットする
                poSCCmd.ExecuteNonQuery()                               'ＳＱＬ発行
            Next
            poSCTrn.Commit() '～ｺﾐｯﾄ()
            poSCCon.Close()
        Catch ex As Exception
            '--エラー発生
            Try
                If poSCTrn IsNot Nothing Then poSCTrn.Rollback() 'ﾛｰﾙﾊﾞｯｸ()
            Catch
            End Try
            poSCCon.Close()
            LastErrInf = ex.ToString
            ErrMsg = "ＤＢ更新エラー : " & If(lpI >= 1 AndAlso lpI <= poSQLCol.Count, poSQLCol.Item(lpI), ex.Message)
            ExecuteNonQuerySC = False
        End Try
        poSQLCol.Clear()
    End Function

    ''' <summary>
    ''' Runs one statement in its own transaction and leaves the queue untouched; ErrMsg also
    ''' carries the full exception text.
    ''' </summary>
    Public Function NoQueExecuteNonQuerySC(ByVal sSql As String) As Boolean

        NoQueExecuteNonQuerySC = True

        poSCCon = New System.Data.SqlClient.SqlConnection()
        poSCCon.ConnectionString = DbConnectionStr
        poSCTrn = Nothing
        Try
            poSCCon.Open()
            poSCTrn = poSCCon.BeginTransaction
            poSCCmd = New System.Data.SqlClient.SqlCommand()
            poSCCmd.Connection = poSCCon
            poSCCmd.Transaction = poSCTrn
            poSCCmd.CommandText = sSql                'SQL文をコマンドにセットする
            poSCCmd.ExecuteNonQuery()                 'ＳＱＬ発行
            poSCTrn.Commit() '～ｺﾐｯﾄ()
            poSCCon.Close()
        Catch ex As Exception
            '--エラー発生
            Try
                If poSCTrn IsNot Nothing Then poSCTrn.Rollback() 'ﾛｰﾙﾊﾞｯｸ()
            Catch
            End Try
            poSCCon.Close()
            LastErrInf = ex.ToString
            ErrMsg = "ＤＢ更新エラー : " & sSql & " : " & ex.ToString
            NoQueExecuteNonQuerySC = False
        End Try
    End Function

    Public Function ClearPoolSC() As Boolean
        ClearPoolSC = False
        poSCCon = New System.Data.SqlClient.SqlConnection()
        poSCCon.ConnectionString = DbConnectionStr
        Try
            ' Drops pooled connections whose connection string matches DbConnectionStr; the new
            ' connection object only carries that string and is never opened. Any exception is
            ' ignored and the result stays False.
            System.Data.SqlClient.SqlConnection.ClearPool(poSCCon)
            ClearPoolSC = True
        Catch ex As Exception

        End Try
    End Function


    '----------------------------------
    '--
    '-- 機能  ：エラーログ
    '--
    '-- 戻り値： 無し
    '-- 機能説明：エラーログを失敗番号とともに記録する
    '--
    '-- 備考  ：なし
    '-- 
    Public Function ErrLog(ByVal sConStr As String, ByVal sID As String, ByVal sErr As String)
        ' Overwrites DBMSType and DbConnectionStr on this instance, so later calls on it use SQL
        ' Server and sConStr.
        DBMSType = P_DBMS_TYPE_MSSQL
        DbConnectionStr = sConStr
        Dim ssql As String = "INSERT INTO ErrLog VALUES( "
        ' Doubling single quotes keeps the ID and message inside their string literals. With no
        ' column list, ErrLog must have exactly three columns: time, ID, then message.
        ssql = ssql + "GETDATE(), '" + Replace(sID, "'", "''") + "', '" + Replace(sErr, "'", "''") + "' )"
        ErrLog = NoQueExecuteNonQuerySC(ssql)
    End Function

End Class
