''' <summary>
''' Wraps the reads and writes of the customer, panel-maker, panel-model and measurement tables in
''' Boolean-returning methods. Each method builds a SQL string, passes it to the one clsDbAccess
''' object created in the constructor, and copies results into ByRef arguments. Reads use GetDataSet
''' and look only at Tables(0) of a fresh DataSet, while writes use NoQueExecuteNonQuerySC. When a
''' database call fails, most methods copy the access object's LastErrInf and ErrMsg into the public
''' fields of the same names, for the caller to read after a False result. The Update methods run a
''' COUNT query first and then choose INSERT or UPDATE from its result, and Disconnect clears the
''' connection pool at the end.
''' </summary>
Public Class clsSqlmdl

    'エラー情報
    Public LastErrInf As String
    ''' <summary>
    ''' Methods write LastErrInf and ErrMsg only when a database call fails, and nothing in this
    ''' class resets them. After a later success they still hold the earlier failure, so read them
    ''' only right after a method returns False. When the final write of an Update method fails,
    ''' that failure is reported through its sMsg argument instead of these fields.
    ''' </summary>
    Public ErrMsg As String

    ''' <summary>
    ''' Every method shares this one access object, which holds the connection string and DBMS type
    ''' set in New, so each instance of this class works against a single database.
    ''' </summary>
    Private clsDBO As clsDbAccess

    ''' <summary>
    ''' The connection settings must be in place before any query runs. The fixed
    ''' P_DBMS_CONNECTION_STRING is the default. If the environment variable is missing,
    ''' GetEnvironmentVariable returns Nothing, and Nothing compares equal to "" in Visual Basic, so
    ''' the default stays in place.
    ''' </summary>
    Public Sub New()

        'SqlClient利用時のクラスと接続文字列定義
        clsDBO = New clsDbAccess
        clsDBO.DbConnectionStr = P_DBMS_CONNECTION_STRING
        ' TRACE_PC_CONNECTION, when set, replaces the fixed string (a SQL login on another server).
        If Environment.GetEnvironmentVariable("TRACE_PC_CONNECTION") <> "" Then
            clsDBO.DbConnectionStr = Environment.GetEnvironmentVariable("TRACE_PC_CONNECTION")
        End If
        ' The DBMS type is set after either connection string, so the environment override changes
        ' where the connection goes but not the DBMS type the access object is told to use.
        clsDBO.DBMSType = P_DBMS_TYPE_MSSQL
    End Sub

    'SQL文字列リテラル用のエスケープ
    Private Function EscapeSql(ByVal sValue As String) As String
        ' Doubles every single quote, so a value can sit inside a '...' literal without ending it
        ' early. For example, it's becomes it''s, which the server reads back as it's. The methods
        ' below pass quoted user values through here before concatenating them into SQL.
        Return Replace(sValue, "'", "''")
    End Function

#Region "　顧客情報"
    '******************************************
    '　機能　：顧客情報の最大コードを数値で取得
    '　戻り値：True = 取得成功
    '　　　　：False = 取得失敗
    '　　Arg1(OUT)  ：顧客情報コード
    '******************************************
    Public Function GetKokyakuMaxCode(ByRef sCode As String) As Boolean

        Dim dsResult As New DataSet
        Dim bRet As Boolean
        Dim strSql As String

        bRet = False

        strSql = "SELECT MAX(顧客番号) AS 顧客番号 "
        strSql = strSql & "FROM M_顧客情報 "
        strSql = strSql & "ORDER BY 顧客番号 "

        ' MAX over the whole table always returns one row, which holds NULL when the table is
        ' empty. That case yields "0000" and still returns True, so False here means the query
        ' itself failed. The result is returned as text in sCode.
        If clsDBO.GetDataSet(strSql, dsResult, "DataSetTable") Then
            If dsResult.Tables(0).Rows.Count >= 1 Then
                If IsDBNull(dsResult.Tables(0).Rows(0).Item("顧客番号")) Then
                    sCode = "0000"
                Else
                    sCode = dsResult.Tables(0).Rows(0).Item("顧客番号")
                End If
                bRet = True
            End If
        Else
            LastErrInf = clsDBO.LastErrInf
            ErrMsg = clsDBO.ErrMsg
        End If

        Return bRet

    End Function

    '******************************************
    '　機能　：顧客If(Client)の名称を取得
    '　戻り値：True = 取得成功
    '　　　　：False = 取得失敗
    '　　Arg1(IN)   ：仮名称でのInitial位置　　　　　 
    '　　Arg2(OUT)  ：顧客情報
    '******************************************
    Public Function GetKokyakuName(ByVal iIdx As Integer, _
                                   ByRef sArrLst As ArrayList) As Boolean

        Dim dsResult As New DataSet
        Dim bRet As Boolean
        Dim strSql As String
        Dim clsD As New clsDefine
        ' The LIKE pattern is taken from clsDefine.P_KANA_PARA at position iIdx, so iIdx must be a
        ' valid index into it. The pattern goes into the SQL as it stands.
        Dim sKanaPara As String = clsD.P_KANA_PARA(iIdx)
        Dim intLp As Integer

        bRet = False

        strSql = "SELECT 顧客番号, 顧客名称 "
        strSql = strSql & "FROM M_顧客情報 "
        strSql = strSql & "WHERE 顧客仮名名称 LIKE '" & sKanaPara & "' "
        strSql = strSql & "ORDER BY 顧客仮名名称"

        If clsDBO.GetDataSet(strSql, dsResult, "DataSetTable") Then
            If dsResult.Tables(0).Rows.Count >= 1 Then
                ' Each match is appended to the caller's list as "code,name", in kana-name order.
                ' The list is not cleared first, so a second call without clearing adds the
                ' entries again. When nothing matches, the method still returns True and adds
                ' nothing.
                For intLp = 0 To dsResult.Tables(0).Rows.Count - 1
                    sArrLst.Add(dsResult.Tables(0).Rows(intLp).Item("顧客番号") & "," & dsResult.Tables(0).Rows(intLp).Item("顧客名称"))
                Next
            End If
        Else
            LastErrInf = clsDBO.LastErrInf
            ErrMsg = clsDBO.ErrMsg
            GoTo Err_Exit
        End If

        bRet = True

Err_Exit:

        Return bRet

    End Function

    '******************************************
    '　機能　：顧客If(Client)の情報を指定のコードから取得
    '　戻り値：True = 取得成功
    '　　　　：False = 取得失敗
    '　　Arg1(IN)   ：KOKYAKU情報
    '******************************************
    Public Function GetKokyakuInf(ByRef tKokyaku As clsDefine.KOKYAKU) As Boolean

        Dim dsResult As New DataSet
        Dim bRet As Boolean
        Dim strSql As String
        Dim clsD As New clsDefine

        bRet = False
        strSql = "SELECT * "
        strSql = strSql & "FROM M_顧客情報 "
        ' tKokyaku is both the key (sKokyakuNo) and the output. On a hit, its fields are
        ' overwritten from the first row. With no hit, it is left as it was and False is returned.
        strSql = strSql & "WHERE 顧客番号 = '" & EscapeSql(tKokyaku.sKokyakuNo) & "'"

        If clsDBO.GetDataSet(strSql, dsResult, "DataSetTable") Then
            If dsResult.Tables(0).Rows.Count >= 1 Then
                tKokyaku.sKokyakuNo = dsResult.Tables(0).Rows(0).Item("顧客番号")
                tKokyaku.sKokyakuName = dsResult.Tables(0).Rows(0).Item("顧客名称")
                tKokyaku.sKanaName = dsResult.Tables(0).Rows(0).Item("顧客仮名名称")
                tKokyaku.sSetti = dsResult.Tables(0).Rows(0).Item("設置場所")

                ' The installation date is read with a NULL check, and NULL becomes "". This
                ' matches UpdateKokyaku, which stores a blank date as NULL, so a record survives a
                ' read-and-write round trip.
                If Not IsDBNull(dsResult.Tables(0).Rows(0).Item("設置日")) Then
                    tKokyaku.sSettibi = dsResult.Tables(0).Rows(0).Item("設置日")
                Else
                    tKokyaku.sSettibi = ""
                End If

                tKokyaku.sYuubin = dsResult.Tables(0).Rows(0).Item("郵便番号")
                tKokyaku.sJyuusyo = dsResult.Tables(0).Rows(0).Item("住所")
                tKokyaku.sTel1 = dsResult.Tables(0).Rows(0).Item("電話番号１")
                tKokyaku.sTel2 = dsResult.Tables(0).Rows(0).Item("電話番号２")
                tKokyaku.sMail = dsResult.Tables(0).Rows(0).Item("メールアドレス")
                tKokyaku.sPanelMaker = dsResult.Tables(0).Rows(0).Item("パネルメーカーコード")
                tKokyaku.sPanelKata = dsResult.Tables(0).Rows(0).Item("パネル型式")
                tKokyaku.sPawakonMaker = dsResult.Tables(0).Rows(0).Item("パワコンメーカー")
                tKokyaku.sTourokubi = dsResult.Tables(0).Rows(0).Item("登録日")
                bRet = True
            End If
        Else
            LastErrInf = clsDBO.LastErrInf
            ErrMsg = clsDBO.ErrMsg
        End If

        Return bRet

    End Function

    '******************************************
    '　機能　：顧客(Client)情報の内容チェック
    '　戻り値：True = 登録・更新OK
    '　　　　：False = 更新ＮＧ
    '　　Arg1(IN)   ：顧客情報
    '　　Arg2(OUT)  ：更新メッセージ
    '******************************************
    Public Function UpdateKokyaku(ByVal tKokyaku As clsDefine.KOKYAKU, _
                                  ByRef sMsg As String) As Boolean

        Dim dsResult As New DataSet
        Dim sSql As String = String.Empty
        Dim sExecSql As String
        Dim bRet As Boolean
        Dim intLp As Integer

        bRet = False
        ' sMsg is cleared at the start, so after a False result an empty sMsg means the existence
        ' query failed, and the details are then in LastErrInf and ErrMsg.
        sMsg = ""

        'コードの存在をチェック
        sExecSql = "SELECT COUNT(*) AS 件数 "
        sExecSql = sExecSql & "FROM M_顧客情報 "
        sExecSql = sExecSql & "WHERE 顧客番号 = '" & EscapeSql(tKokyaku.sKokyakuNo) & "'"

        'SQL実行
        If clsDBO.GetDataSet(sExecSql, dsResult, "DataSetTable") Then

            If dsResult.Tables(0).Rows.Count >= 1 Then

                'データセット内容でSQLを設定
                For intLp = 0 To dsResult.Tables(0).Rows.Count - 1
                    ' COUNT(*) returns exactly one row, so this loop runs once. It picks UPDATE
                    ' when the customer number already exists and INSERT otherwise. The Else
                    ' branch that reports a registration error is reached only if the query
                    ' returns no rows at all.
                    If dsResult.Tables(0).Rows(intLp).Item("件数") > 0 Then
                        sSql = "UPDATE"
                    Else
                        sSql = "INSERT"
                    End If
                Next
            Else
                sMsg = "顧客情報 登録時エラー"
                GoTo Err_Exit
            End If
        Else
            LastErrInf = clsDBO.LastErrInf
            ErrMsg = clsDBO.ErrMsg
            GoTo Err_Exit
        End If

        Select Case sSql

            Case "INSERT"

                ' The INSERT names no columns, so the values must follow the table's column order:
                ' number, name, kana name, location, installation date, postal code, address,
                ' phone 1, phone 2, mail, panel maker code, panel model, power conditioner maker,
                ' registration date. Adding or reordering a table column changes what this
                ' statement means.
                sExecSql = "INSERT INTO M_顧客情報 VALUES( "
                sExecSql = sExecSql & "'" & EscapeSql(tKokyaku.sKokyakuNo) & "', "
                sExecSql = sExecSql & "'" & EscapeSql(tKokyaku.sKokyakuName) & "', "
                sExecSql = sExecSql & "'" & EscapeSql(tKokyaku.sKanaName) & "',"
                sExecSql = sExecSql & "'" & EscapeSql(tKokyaku.sSetti) & "',"
                ' A blank or whitespace-only installation date is stored as SQL NULL instead of an
                ' empty string. Trim is called on sSettibi, so it must not be Nothing.
                If Not tKokyaku.sSettibi.Trim = "" Then
                    sExecSql = sExecSql & "'" & EscapeSql(tKokyaku.sSettibi) & "',"
                Else
                    sExecSql = sExecSql & "NULL,"
                End If

                sExecSql = sExecSql & "'" & EscapeSql(tKokyaku.sYuubin) & "',"
                sExecSql = sExecSql & "'" & EscapeSql(tKokyaku.sJyuusyo) & "',"
                sExecSql = sExecSql & "'" & EscapeSql(tKokyaku.sTel1) & "',"
                sExecSql = sExecSql & "'" & EscapeSql(tKokyaku.sTel2) & "',"
                sExecSql = sExecSql & "'" & EscapeSql(tKokyaku.sMail) & "',"
                sExecSql = sExecSql & "'" & EscapeSql(tKokyaku.sPanelMaker) & "',"
                sExecSql = sExecSql & "'" & EscapeSql(tKokyaku.sPanelKata) & "',"
                sExecSql = sExecSql & "'" & EscapeSql(tKokyaku.sPawakonMaker) & "',"
                sExecSql = sExecSql & "'" & EscapeSql(tKokyaku.sTourokubi) & "')"

                If clsDBO.NoQueExecuteNonQuerySC(sExecSql) Then
                    bRet = True
                Else
                    sMsg = "顧客情報 新規登録時、エラー発生"
                End If

            Case "UPDATE"

                ' The UPDATE rewrites every column except the customer number, which serves only
                ' as the key. Fields left blank in tKokyaku overwrite the stored values with empty
                ' strings, and a blank date overwrites the stored one with NULL.
                sExecSql = "UPDATE M_顧客情報 SET "
                sExecSql = sExecSql & "顧客名称 = '" & EscapeSql(tKokyaku.sKokyakuName) & "', "
                sExecSql = sExecSql & "顧客仮名名称 = '" & EscapeSql(tKokyaku.sKanaName) & "', "
                sExecSql = sExecSql & "設置場所 = '" & EscapeSql(tKokyaku.sSetti) & "', "
                If Not tKokyaku.sSettibi.Trim = "" Then
                    sExecSql = sExecSql & "設置日 = '" & EscapeSql(tKokyaku.sSettibi) & "',"
                Else
                    sExecSql = sExecSql & "設置日 = NULL,"
                End If
                sExecSql = sExecSql & "郵便番号 = '" & EscapeSql(tKokyaku.sYuubin) & "', "
                sExecSql = sExecSql & "住所 = '" & EscapeSql(tKokyaku.sJyuusyo) & "', "
                sExecSql = sExecSql & "電話番号１ = '" & EscapeSql(tKokyaku.sTel1) & "', "
                sExecSql = sExecSql & "電話番号２ = '" & EscapeSql(tKokyaku.sTel2) & "', "
                sExecSql = sExecSql & "メールアドレス = '" & EscapeSql(tKokyaku.sMail) & "', "
                sExecSql = sExecSql & "パネルメーカーコード = '" & EscapeSql(tKokyaku.sPanelMaker) & "', "
                sExecSql = sExecSql & "パネル型式 = '" & EscapeSql(tKokyaku.sPanelKata) & "', "
                sExecSql = sExecSql & "パワコンメーカー = '" & EscapeSql(tKokyaku.sPawakonMaker) & "', "
                sExecSql = sExecSql & "登録日 = '" & EscapeSql(tKokyaku.sTourokubi) & "' "
                sExecSql = sExecSql & "WHERE 顧客番号 = '" & EscapeSql(tKokyaku.sKokyakuNo) & "'"


                ' A failed write sets only sMsg. LastErrInf and ErrMsg are not copied in this
                ' branch.
                If clsDBO.NoQueExecuteNonQuerySC(sExecSql) Then
                    bRet = True
                Else
                    sMsg = "顧客情報 更新時、エラー発生"
                End If

        End Select

Err_Exit:

        Return bRet

    End Function

    '******************************************
    '　機能　：顧客(Client)情報の削除
    '　戻り値：True = 削除成功
    '　　　　：False = 削除失敗
    '　　Arg1(IN)   ：顧客コード
    '******************************************
    Public Function DeleteKokyakuInf(ByVal sKokyakuCode As String) As Boolean

        Dim bRet As Boolean
        Dim strSql As String

        bRet = False

        strSql = "DELETE FROM  M_顧客情報 "
        ' Only the customer row is removed here; T_計測管理 rows with the same customer number are not
        ' touched. CheckKeisokuKanri reports whether any such rows exist.
        strSql = strSql & "WHERE 顧客番号 = '" & EscapeSql(sKokyakuCode) & "'"

        If clsDBO.NoQueExecuteNonQuerySC(strSql) Then
            bRet = True
        Else
            LastErrInf = clsDBO.LastErrInf
            ErrMsg = clsDBO.ErrMsg
        End If

        Return bRet

    End Function
#End Region


#Region "　パネルメーカー"
    '******************************************
    '　機能　：パネルメーカー名を取得
    '　戻り値：True = 取得成功
    '　　　　：False = 取得失敗
    '　　Arg1(OUT)  ：メーカーコード,メーカー名称
    '******************************************
    Public Function SetPanelMakerName(ByRef sArrLst As ArrayList) As Boolean

        Dim dsResult As New DataSet
        Dim bRet As Boolean
        Dim strSql As String
        Dim clstp As New clsDefine
        Dim intLp As Integer

        bRet = False

        strSql = "SELECT パネルメーカーコード, パネルメーカー名称 "
        strSql = strSql & "FROM M_パネルメーカー "
        strSql = strSql & "ORDER BY パネルメーカーコード"

        ' Every maker is appended to the caller's list as "code,name", in code order, without
        ' clearing the list first. An empty table still gives True, so False means only that the
        ' query failed.
        If clsDBO.GetDataSet(strSql, dsResult, "DataSetTable") Then
            If dsResult.Tables(0).Rows.Count >= 1 Then
                For intLp = 0 To dsResult.Tables(0).Rows.Count - 1
                    sArrLst.Add(dsResult.Tables(0).Rows(intLp).Item("パネルメーカーコード") & "," & dsResult.Tables(0).Rows(intLp).Item("パネルメーカー名称"))
                Next
            End If
            bRet = True
        Else
            LastErrInf = clsDBO.LastErrInf
            ErrMsg = clsDBO.ErrMsg
        End If

        Return bRet

    End Function
    '******************************************
    '　機能　：パネルメーカー名称チェック
    '　戻り値：True = 登録済み
    '　　　　：False = 未登録
    '　　Arg1(IN)   ：パネルメーカー
    '******************************************
    Public Function ChkMakerPanelName(ByVal sPanelName As String) As Boolean

        Dim dsResult As New DataSet
        Dim bRet As Boolean
        Dim strSql As String
        Dim intLp As Integer

        bRet = False

        strSql = "SELECT COUNT(*) AS 件数 "
        strSql = strSql & "FROM M_パネルメーカー "
        ' This matches on the maker name, not the code. COUNT(*) gives one row, and True means at
        ' least one maker has exactly this name. A failed query also returns False; only in that
        ' case are LastErrInf and ErrMsg updated.
        strSql = strSql & "WHERE パネルメーカー名称 = '" & EscapeSql(sPanelName) & "'"

        If clsDBO.GetDataSet(strSql, dsResult, "DataSetTable") Then
            If dsResult.Tables(0).Rows.Count >= 1 Then
                For intLp = 0 To dsResult.Tables(0).Rows.Count - 1
                    If dsResult.Tables(0).Rows(intLp).Item("件数") > 0 Then
                        bRet = True
                    End If
                Next
            End If
        Else
            LastErrInf = clsDBO.LastErrInf
            ErrMsg = clsDBO.ErrMsg
        End If

        Return bRet

    End Function

    '******************************************
    '　機能　：パネルメーカーの内容チェック
    '　戻り値：True = 登録・更新OK
    '　　　　：False = 更新ＮＧ
    '　　Arg1(IN)   ：パネルメーカーコード
    '　　Arg2(IN)   ：パネルメーカー名称
    '　　Arg3(OUT)  ：更新メッセージ
    '******************************************
    Public Function UpdatePanelMaker(ByVal sPanelCode As String, _
                                     ByVal sPanelName As String, _
                                     ByRef sMsg As String) As Boolean


        Dim dsResult As New DataSet
        Dim sSql As String = String.Empty
        Dim sExecSql As String
        Dim bRet As Boolean
        Dim intLp As Integer

        bRet = False
        sMsg = ""

        'コードの存在をチェック
        sExecSql = "SELECT COUNT(*) AS 件数 "
        sExecSql = sExecSql & "FROM M_パネルメーカー "
        ' The upsert is keyed by maker code. An existing code gets only its name changed. A new
        ' code is inserted as the two positional values code and name, so the table's column order
        ' must stay code first, then name.
        sExecSql = sExecSql & "WHERE パネルメーカーコード = '" & EscapeSql(sPanelCode) & "'"

        'SQL実行
        If clsDBO.GetDataSet(sExecSql, dsResult, "DataSetTable") Then

            If dsResult.Tables(0).Rows.Count >= 1 Then

                'データセット内容でSQLを設定
                For intLp = 0 To dsResult.Tables(0).Rows.Count - 1
                    If dsResult.Tables(0).Rows(intLp).Item("件数") > 0 Then
                        sSql = "UPDATE"
                    Else
                        sSql = "INSERT"
                    End If
                Next
            Else
                ' sMsg is set only on this path and when the final write fails. When the existence
                ' query itself fails, sMsg stays empty and the error fields carry the details.
                sMsg = "コード登録チェック時エラー"
                GoTo Err_Exit
            End If
        Else
            LastErrInf = clsDBO.LastErrInf
            ErrMsg = clsDBO.ErrMsg
            GoTo Err_Exit
        End If

        Select Case sSql

            Case "INSERT"

                sExecSql = "INSERT INTO M_パネルメーカー VALUES( '" & EscapeSql(sPanelCode) & "','" & EscapeSql(sPanelName) & "')"

                If clsDBO.NoQueExecuteNonQuerySC(sExecSql) Then
                    bRet = True
                Else
                    sMsg = "パネルメーカー 新規登録時、エラー発生"
                End If

            Case "UPDATE"

                sExecSql = "UPDATE M_パネルメーカー SET "
                sExecSql = sExecSql & "パネルメーカー名称 = '" & EscapeSql(sPanelName) & "' "
                sExecSql = sExecSql & "WHERE パネルメーカーコード = '" & EscapeSql(sPanelCode) & "'"


                If clsDBO.NoQueExecuteNonQuerySC(sExecSql) Then
                    bRet = True
                Else
                    sMsg = "パネルメーカー 更新時、エラー発生"
                End If

        End Select

Err_Exit:

        Return bRet


    End Function

#End Region


#Region "　パネル形式"
    '******************************************
    '　機能　：パネルメーカー名を取得
    '　戻り値：True = 取得成功
    '　　　　：False = 取得失敗
    '　　Arg1(IN)   ：メーカーコード
    '　　Arg2(OUT)  ：メーカー名称
    '******************************************
    Public Function GetPanelMakerName(ByVal sPanelCode As String, _
                                      ByRef sMakerName As String) As Boolean

        Dim dsResult As New DataSet
        Dim bRet As Boolean
        Dim strSql As String
        Dim clstp As New clsDefine

        bRet = False

        strSql = "SELECT パネルメーカー名称 "
        strSql = strSql & "FROM M_パネルメーカー "
        strSql = strSql & "WHERE パネルメーカーコード = '" & EscapeSql(sPanelCode) & "'"

        If clsDBO.GetDataSet(strSql, dsResult, "DataSetTable") Then
            ' If no maker has this code, sMakerName is left unchanged and False is returned, the
            ' same result as a failed query. Only the failed query updates LastErrInf and ErrMsg.
            If dsResult.Tables(0).Rows.Count >= 1 Then
                sMakerName = dsResult.Tables(0).Rows(0).Item("パネルメーカー名称")
                bRet = True
            End If
        Else
            LastErrInf = clsDBO.LastErrInf
            ErrMsg = clsDBO.ErrMsg
        End If

        Return bRet

    End Function
    '******************************************
    '　機能　：パネル型式の内容チェック
    '　戻り値：True = 登録・更新OK
    '　　　　：False = 更新ＮＧ
    '　　Arg1(IN)   ：チェックパネル型式
    '　　Arg2(OUT)  ：更新メッセージ
    '******************************************
    Public Function UpdatePanelKatasiki(ByVal PanelInf As clsDefine.PANEL, _
                                        ByRef sMsg As String) As Boolean

        Dim dsResult As New DataSet
        Dim sSql As String = String.Empty
        Dim sExecSql As String
        Dim bRet As Boolean
        Dim intLp As Integer

        bRet = False
        sMsg = ""

        'コードの存在をチェック
        sExecSql = "SELECT COUNT(*) AS 件数 "
        sExecSql = sExecSql & "FROM M_パネル情報 "
        ' The existence check uses the panel model alone, ignoring the maker. An existing model
        ' therefore keeps its maker; only its four electrical values are updated. Changing the
        ' maker is done separately by ChangePanelMaker.
        sExecSql = sExecSql & "WHERE パネル形式 = '" & EscapeSql(PanelInf.sPanelKata) & "'"

        'SQL実行
        If clsDBO.GetDataSet(sExecSql, dsResult, "DataSetTable") Then

            If dsResult.Tables(0).Rows.Count >= 1 Then

                'データセット内容でSQLを設定
                For intLp = 0 To dsResult.Tables(0).Rows.Count - 1
                    If dsResult.Tables(0).Rows(intLp).Item("件数") > 0 Then
                        sSql = "UPDATE"
                    Else
                        sSql = "INSERT"
                    End If
                Next
            Else
                sMsg = "パネル型式 登録時エラー"
                GoTo Err_Exit
            End If
        Else
            LastErrInf = clsDBO.LastErrInf
            ErrMsg = clsDBO.ErrMsg
            GoTo Err_Exit
        End If

        Select Case sSql

            Case "INSERT"

                sExecSql = "INSERT INTO M_パネル情報 VALUES( '" _
                                      & EscapeSql(PanelInf.sPanelKata) & "','" _
                                      & EscapeSql(PanelInf.sPanelMaker) & "',"
                ' The four Single values are concatenated without quotes, so they go in as numeric
                ' literals after the two quoted text values. The INSERT order is model, maker,
                ' 短絡電流, 開放電圧, 直列抵抗, 曲線因子.
                sExecSql = sExecSql & PanelInf.fTanraku & "," _
                                    & PanelInf.fKaihou & "," _
                                    & PanelInf.fTyokuretu & "," _
                                    & PanelInf.fKyokusen & ")"

                If clsDBO.NoQueExecuteNonQuerySC(sExecSql) Then
                    bRet = True
                Else
                    sMsg = "パネル情報 新規登録時、エラー発生"
                End If

            Case "UPDATE"

                sExecSql = "UPDATE M_パネル情報 SET "
                sExecSql = sExecSql & "短絡電流 = " & PanelInf.fTanraku & ", "
                sExecSql = sExecSql & "開放電圧 = " & PanelInf.fKaihou & ", "
                sExecSql = sExecSql & "直列抵抗 = " & PanelInf.fTyokuretu & ", "
                sExecSql = sExecSql & "曲線因子 = " & PanelInf.fKyokusen & " "
                sExecSql = sExecSql & "WHERE パネル形式 = '" & EscapeSql(PanelInf.sPanelKata) & "'"

                If clsDBO.NoQueExecuteNonQuerySC(sExecSql) Then
                    bRet = True
                Else
                    sMsg = "パネル情報 更新時、エラー発生"
                End If

        End Select

Err_Exit:

        Return bRet

    End Function
    '******************************************
    '　機能　：パネルメーカーの変更
    '　戻り値：True = 登録・更新OK
    '　　　　：False = 更新ＮＧ
    '　　Arg1(IN)   ：変更を行うパネル形式
    '　　Arg2(IN)   ：変更前パネルメーカー
    '　　Arg3(IN)   ：変更後パネルメーカー
    '******************************************
    Public Function ChangePanelMaker(ByVal sPanelKata As String, _
                                     ByVal sFromCode As String, _
                                     ByVal sToCode As String) As Boolean

        Dim bRet As Boolean
        Dim strSql As String

        bRet = False

        strSql = "UPDATE M_パネル情報 SET "
        strSql = strSql & "パネルメーカーコード = '" & EscapeSql(sToCode) & "' "
        strSql = strSql & "WHERE パネル形式 = '" & EscapeSql(sPanelKata) & "' AND "
        ' The WHERE clause needs both the model and the current maker code. If the model is now
        ' under a different maker than sFromCode, no row matches and nothing is changed.
        strSql = strSql & "パネルメーカーコード = '" & EscapeSql(sFromCode) & "'"

        If clsDBO.NoQueExecuteNonQuerySC(strSql) Then
            bRet = True
        Else
            LastErrInf = clsDBO.LastErrInf
            ErrMsg = clsDBO.ErrMsg
        End If

        Return bRet

    End Function

    '******************************************
    '　機能　：パネル型式の削除
    '　戻り値：True = 削除成功
    '　　　　：False = 削除失敗
    '　　Arg1(IN)   ：パネル型式コード
    '******************************************
    Public Function DeletePanelInf(ByVal sPanelCode As String) As Boolean

        Dim bRet As Boolean
        Dim strSql As String

        bRet = False

        strSql = "DELETE FROM  M_パネル情報 "
        ' Although named sPanelCode, the argument is compared with the panel model column, so it
        ' deletes the model's row, not a maker.
        strSql = strSql & "WHERE パネル形式 = '" & EscapeSql(sPanelCode) & "'"

        If clsDBO.NoQueExecuteNonQuerySC(strSql) Then
            bRet = True
        Else
            LastErrInf = clsDBO.LastErrInf
            ErrMsg = clsDBO.ErrMsg
        End If

        Return bRet

    End Function

    '******************************************
    '　機能　：パネル情報(Panel)情報を指定のメーカーコードから取得
    '　戻り値：True = 取得成功
    '　　　　：False = 取得失敗
    '　　Arg1(IN)   ：指定メーカーコード
    '　　Arg2(OUT)  : パネル情報
    '　　Arg3(OUT)  : 件数
    '******************************************
    Public Function GetPanelInf(ByVal sMakerCode As String, _
                              ByRef tPanelInf() As clsDefine.PANEL, _
                              ByRef iCount As Integer) As Boolean

        Dim dsResult As New DataSet
        Dim bRet As Boolean
        Dim sSql As String

        bRet = False
        sSql = "SELECT * FROM M_パネル情報 "
        sSql = sSql & "WHERE パネルメーカーコード ='" & EscapeSql(sMakerCode) & "'"
        ' iCount is reset to 0 before the query, so on return it always equals the number of rows
        ' copied. With no matching rows, the array passed in is untouched and False is returned.
        iCount = 0

        If clsDBO.GetDataSet(sSql, dsResult, "DataSetTable") Then
            If dsResult.Tables(0).Rows.Count >= 1 Then
                For Lp As Integer = 0 To dsResult.Tables(0).Rows.Count - 1
                    ' ReDim Preserve resizes the array to exactly iCount + 1 elements on each row.
                    ' After n rows it holds indices 0 to n-1, and any longer array passed in is
                    ' cut down to that size.
                    ReDim Preserve tPanelInf(iCount)
                    With tPanelInf(iCount)
                        .sPanelKata = dsResult.Tables(0).Rows(Lp).Item("パネル形式")
                        .sPanelMaker = dsResult.Tables(0).Rows(Lp).Item("パネルメーカーコード")
                        ' A NULL electrical value becomes Single.NaN, so callers can tell "not set"
                        ' from any measured value, -1 included.
                        If IsDBNull(dsResult.Tables(0).Rows(Lp).Item("短絡電流")) Then
                            .fTanraku = Single.NaN
                        Else
                            .fTanraku = dsResult.Tables(0).Rows(Lp).Item("短絡電流")
                        End If
                        If IsDBNull(dsResult.Tables(0).Rows(Lp).Item("開放電圧")) Then
                            .fKaihou = Single.NaN
                        Else
                            .fKaihou = dsResult.Tables(0).Rows(Lp).Item("開放電圧")
                        End If
                        If IsDBNull(dsResult.Tables(0).Rows(Lp).Item("直列抵抗")) Then
                            .fTyokuretu = Single.NaN
                        Else
                            .fTyokuretu = dsResult.Tables(0).Rows(Lp).Item("直列抵抗")
                        End If
                        If IsDBNull(dsResult.Tables(0).Rows(Lp).Item("曲線因子")) Then
                            .fKyokusen = Single.NaN
                        Else
                            .fKyokusen = dsResult.Tables(0).Rows(Lp).Item("曲線因子")
                        End If
                    End With
                    iCount += 1
                    ' bRet becomes True only inside the loop, so True means at least one panel was
                    ' returned. It is not just a sign that the query ran.
                    bRet = True
                Next
            End If
        Else
            LastErrInf = clsDBO.LastErrInf
            ErrMsg = clsDBO.ErrMsg
        End If

        Return bRet

    End Function

    '******************************************
    '　機能　：パネル情報(Panel)のパネル型式を取得
    '　戻り値：True = 取得成功
    '　　　　：False = 取得失敗
    '　　Arg1(IN)   ：パネルメーカーコード
    '　　Arg2(OUT)  ：パネル情報
    '******************************************
    Public Function GetPanelInfKatasiki(ByVal sPanelCode As String, _
                                        ByRef tPanelInf As clsDefine.PANEL) As Boolean

        Dim dsResult As New DataSet
        Dim bRet As Boolean
        Dim sSql As String

        bRet = False
        sSql = "SELECT * FROM M_パネル情報 "
        sSql = sSql & "WHERE パネル形式 ='" & EscapeSql(sPanelCode) & "'"

        If clsDBO.GetDataSet(sSql, dsResult, "DataSetTable") Then
            ' Only the first matching row is used. When the model is not found, tPanelInf is left
            ' as it was and False is returned.
            If dsResult.Tables(0).Rows.Count >= 1 Then
                tPanelInf.sPanelKata = dsResult.Tables(0).Rows(0).Item("パネル形式")
                tPanelInf.sPanelMaker = dsResult.Tables(0).Rows(0).Item("パネルメーカーコード")
                ' A NULL value becomes -1 here (GetPanelInf uses Single.NaN instead).
                If IsDBNull(dsResult.Tables(0).Rows(0).Item("短絡電流")) Then
                    tPanelInf.fTanraku = -1
                Else
                   tPanelInf.fTanraku = dsResult.Tables(0).Rows(0).Item("短絡電流")
                End If
                If IsDBNull(dsResult.Tables(0).Rows(0).Item("開放電圧")) Then
                    tPanelInf.fKaihou = -1
                Else
                   tPanelInf.fKaihou = dsResult.Tables(0).Rows(0).Item("開放電圧")
                End If
                If IsDBNull(dsResult.Tables(0).Rows(0).Item("直列抵抗")) Then
                    tPanelInf.fTyokuretu = -1
                Else
                   tPanelInf.fTyokuretu = dsResult.Tables(0).Rows(0).Item("直列抵抗")
                End If
                If IsDBNull(dsResult.Tables(0).Rows(0).Item("曲線因子")) Then
                    tPanelInf.fKyokusen = -1
                Else
                   tPanelInf.fKyokusen = dsResult.Tables(0).Rows(0).Item("曲線因子")
                End If
                bRet = True
            End If
        Else
            LastErrInf = clsDBO.LastErrInf
            ErrMsg = clsDBO.ErrMsg
        End If

        Return bRet

    End Function
#End Region


#Region "　計測管理データ"
    '******************************************
    '　機能　：計測管理情報チェック
    '　戻り値：True = 登録データ有り
    '　　　　：False = 登録データ無し
    '　　Arg1(IN)   ：ディレクトリ日付
    '　　Arg2(IN)   ：ファイル名
    '　　Arg3(OUT)  ：顧客名称
    '******************************************
    Public Function ChkKeisokuKanri(ByVal sDir As String, _
                                    ByVal sName As String, _
                                    ByRef sKokyakuName As String) As Boolean

        Dim dsResult As New DataSet
        Dim bRet As Boolean
        Dim strSql As String
        Dim intLp As Integer

        bRet = False

        strSql = "SELECT 顧客番号 , "
        ' The scalar subquery looks up the customer name for each measurement row. The outer
        ' filter is on measurement date and file name only, so the match can belong to any
        ' customer.
        strSql = strSql & "(SELECT 顧客名称 FROM M_顧客情報 WHERE T_計測管理.顧客番号 = M_顧客情報.顧客番号) AS 顧客名称 "
        strSql = strSql & "FROM T_計測管理 "
        strSql = strSql & "WHERE 計測日 = '" & EscapeSql(sDir) & "' AND ファイル名称 = '" & EscapeSql(sName) & "' "

        If clsDBO.GetDataSet(strSql, dsResult, "DataSetTable") Then
            If dsResult.Tables(0).Rows.Count >= 1 Then
                ' If several rows match, each pass overwrites sKokyakuName, so the last row's name
                ' is the one returned. True means at least one row matched.
                For intLp = 0 To dsResult.Tables(0).Rows.Count - 1
                    sKokyakuName = dsResult.Tables(0).Rows(intLp).Item("顧客名称")
                    bRet = True
                Next
            End If
        Else
            LastErrInf = clsDBO.LastErrInf
            ErrMsg = clsDBO.ErrMsg
        End If

        Return bRet

    End Function
    '******************************************
    '　機能　：計測管理情報を登録
    '　戻り値：True = 登録成功
    '　　　　：False = 登録失敗
    '　　Arg1(IN)   ：顧客コード
    '　　Arg2(IN)   ：ディレクトリ名称 
    '　　Arg3(IN)   ：ファイル名称
    '******************************************
    Public Function MakeKeisokuKanriData(ByVal sKanriNo As String, _
                                         ByVal sDir As String, _
                                         ByVal sName As String) As Boolean

        Dim bRet As Boolean
        Dim strBase As String = Application.StartupPath & "\.." & "\CSV\"
        ' The file is expected under a CSV folder beside the program folder. For a startup folder
        ' X, the path is X\..\CSV\<sDir>\<sName>.
        Dim strSave As String = strBase & sDir & "\" & sName
        ' strKind is the two characters that start eight from the end of the file name. For
        ' example, XXXXAB12.csv has 12 characters, so Substring(4, 2) gives AB. A name shorter
        ' than eight characters makes Substring throw before any SQL is built.
        Dim strKind As String = sName.Substring(sName.Length - 8, 2)
        Dim strSql As String

        bRet = False

        strSql = "INSERT INTO T_計測管理 (顧客番号, 計測日, ファイル名称, ＣＳＶファイル, 種別, 登録日) "

        strSql = strSql & "SELECT "
        strSql = strSql & "'" & EscapeSql(sKanriNo) & "' AS 顧客番号, "
        strSql = strSql & "'" & EscapeSql(sDir) & "' AS 計測日, "
        strSql = strSql & "'" & EscapeSql(sName) & "' AS ファイル名称, "
        strSql = strSql & "BULKCOLUMN AS ＣＳＶファイル, "
        strSql = strSql & "'" & EscapeSql(strKind) & "' AS 種別, "
        ' The registration date is today in the custom format yyyy/MM/dd. In .NET custom formats,
        ' '/' is the current culture's date separator, so the stored text follows the machine's
        ' culture settings.
        strSql = strSql & "'" & Today.ToString("yyyy/MM/dd") & "' AS 登録日 "
        ' OPENROWSET with BULK and SINGLE_BLOB is read by SQL Server itself. The path must
        ' therefore be reachable from the database server, and the whole file arrives as the
        ' single column BULKCOLUMN, which is stored as the CSV column.
        strSql = strSql & "FROM OPENROWSET(BULK N'" & EscapeSql(strSave) & "',SINGLE_BLOB) AS ＣＳＶファイル"


        If clsDBO.NoQueExecuteNonQuerySC(strSql) Then
            bRet = True
        Else
            LastErrInf = clsDBO.LastErrInf
            ErrMsg = clsDBO.ErrMsg
            ' Unlike the other methods, this one also shows the error in a message box, which
            ' waits for the user before the method returns False.
            MsgBox(ErrMsg.ToString)
        End If

        Return bRet

    End Function


    Public Function GetKeisokuKanriKok(ByVal sKanriNo As String, _
                                       ByRef sDate() As String, _
                                       ByRef sName() As String) As Boolean

        Dim dsResult As New DataSet
        Dim bRet As Boolean
        Dim SqlStr As String
        Dim intLp1 As Integer
        Dim intLp2 As Integer

        bRet = False

        ' Lists every (measurement date, file name) pair for one customer, ordered by date and
        ' then file. sDate and sName are parallel arrays grown to the row count. With no rows,
        ' both arrays are left as passed in, but True is still returned.
        SqlStr = "SELECT 計測日 ,ファイル名称 "
        SqlStr = SqlStr & "FROM T_計測管理 "
        SqlStr = SqlStr & "WHERE 顧客番号 = '" & EscapeSql(sKanriNo) & "' "
        SqlStr = SqlStr & "ORDER BY 計測日, ファイル名称"

        If clsDBO.GetDataSet(SqlStr, dsResult, "DataSetTable") Then

            If dsResult.Tables(0).Rows.Count >= 1 Then

                intLp1 = 0

                For intLp2 = 0 To dsResult.Tables(0).Rows.Count - 1
                    ReDim Preserve sDate(intLp1)
                    ReDim Preserve sName(intLp1)
                    sDate(intLp1) = dsResult.Tables(0).Rows(intLp2).Item("計測日")
                    sName(intLp1) = dsResult.Tables(0).Rows(intLp2).Item("ファイル名称")
                    intLp1 = intLp1 + 1

                Next
            End If
            bRet = True
        Else
            LastErrInf = clsDBO.LastErrInf
            ErrMsg = clsDBO.ErrMsg
        End If

        Return bRet

    End Function

    '******************************************
    '　機能　：計測管理(KeisokuKanri)情報の削除
    '　戻り値：True = 削除成功
    '　　　　：False = 削除失敗
    '　　Arg1(IN)   ：顧客コード
    '　　Arg2(IN)   ：計測日
    '　　Arg3(IN)   ：ファイル名
    '******************************************
    Public Function DeleteKeisokuKanri(ByVal sKanriNo As String, _
                                    ByRef sDate As String, _
                                    ByRef sFileName As String) As Boolean

        Dim bRet As Boolean
        Dim strSql As String

        bRet = False

        strSql = "DELETE FROM T_計測管理 "
        ' All three values must match for a row to be deleted. sDate and sFileName are declared
        ' ByRef, but they are only read here.
        strSql = strSql & "WHERE 顧客番号 = '" & EscapeSql(sKanriNo) & "' AND "
        strSql = strSql & "計測日 = '" & EscapeSql(sDate) & "' AND "
        strSql = strSql & "ファイル名称 = '" & EscapeSql(sFileName) & "' "

        If clsDBO.NoQueExecuteNonQuerySC(strSql) Then
            bRet = True
        Else
            LastErrInf = clsDBO.LastErrInf
            ErrMsg = clsDBO.ErrMsg
        End If

        Return bRet

    End Function

    '******************************************
    '　機能　：計測ファイル登録済みチェック
    '　戻り値：True = 登録済み
    '　　　　：False = 未登録
    '　　Arg1(IN)   ：計測ディレクトリ名
    '　　Arg2(IN)   ：計測ファイル名
    '******************************************
    Public Function chkTourokuSumi(ByVal sDir As String, _
                                    ByVal sName As string) As Boolean

        Dim dsResult As New DataSet
        Dim bRet As Boolean
        Dim strSql As String
        Dim intLp As Integer

        bRet = False

        strSql = "SELECT COUNT(*) AS 件数 "
        strSql = strSql & "FROM T_計測管理 "
        ' The filter has no customer number, so the same date and file registered under any
        ' customer makes this True.
        strSql = strSql & "WHERE 計測日 = '" & EscapeSql(sDir) & "' AND "
        strSql = strSql & "ファイル名称 = '" & EscapeSql(sName) & "' "

        If clsDBO.GetDataSet(strSql, dsResult, "DataSetTable") Then
            If dsResult.Tables(0).Rows.Count >= 1 Then
                For intLp = 0 To dsResult.Tables(0).Rows.Count - 1
                    If dsResult.Tables(0).Rows(intLp).Item("件数") > 0 Then
                        bRet = True
                    End If
                Next
            End If

        Else
            LastErrInf = clsDBO.LastErrInf
            ErrMsg = clsDBO.ErrMsg

        End If

        Return bRet

    End Function

    Public Function GetKeisokuMonth(ByVal sCode As String, _
                                    ByVal sMonthPtn As String, _
                                    ByRef sarkeisoku() As String) As Boolean

        Dim dsResult As New DataSet
        Dim bRet As Boolean
        Dim SqlStr As String
        Dim Sqlwhere As String
        Dim inti As Integer
        Dim intLp As Integer

        bRet = False

        ' An empty sCode searches all customers. Otherwise, only that customer's rows are
        ' searched. sMonthPtn is used as a LIKE pattern on 計測日, so it must carry its own
        ' wildcards.
        If sCode = "" Then
            Sqlwhere = "WHERE 計測日 LIKE '" & EscapeSql(sMonthPtn) & "' "

        Else
            Sqlwhere = "WHERE 顧客番号 = '" & EscapeSql(sCode) & "' AND 計測日 LIKE '" & EscapeSql(sMonthPtn) & "' "

        End If

        SqlStr = "SELECT 計測日 "
        SqlStr = SqlStr & "FROM T_計測管理 "
        SqlStr = SqlStr & Sqlwhere
        SqlStr = SqlStr & "ORDER BY 計測日"

        If clsDBO.GetDataSet(SqlStr, dsResult, "DataSetTable") Then

            If dsResult.Tables(0).Rows.Count >= 1 Then
                For intLp = 0 To dsResult.Tables(0).Rows.Count - 1

                    Dim s As String = dsResult.Tables(0).Rows(intLp).Item("計測日")

                    ' The two characters at index 6 and 7 of 計測日 are converted implicitly to an
                    ' Integer and used as a 1-based slot. For example, a value whose seventh and
                    ' eighth characters are 17 marks sarkeisoku(16). The caller must size and
                    ' clear the array. A repeated value marks the same slot again, and non-numeric
                    ' characters or a too-short value make this line throw.
                    inti = s.Substring(6, 2)

                    sarkeisoku(inti - 1) = "●"

                Next
            End If

            bRet = True

        Else
            LastErrInf = clsDBO.LastErrInf
            ErrMsg = clsDBO.ErrMsg

        End If

        Return bRet

    End Function
    '******************************************
    '　機能　：計測管理情報を取得
    '　戻り値：True = 取得成功
    '　　　　：False = 取得失敗
    '　　Arg1(IN)   ：顧客コード
    '　　Arg2(OUT)  ：計測日
    '　　Arg3(OUT)  ：ファイル名
    '******************************************
    Public Function GetKeisokuKanri(ByVal sKanriNo As String, _
                                       ByRef sDate() As String, _
                                       ByRef sName() As String) As Boolean

        Dim dsResult As New DataSet
        Dim bRet As Boolean
        Dim SqlStr As String
        Dim inti As Integer
        Dim intLp As Integer

        bRet = False

        SqlStr = "SELECT 計測日 ,ファイル名称 "
        SqlStr = SqlStr & "FROM T_計測管理 "
        ' Same output as GetKeisokuKanriKok, but without ORDER BY, so the array order is whatever
        ' order the server returns. With no rows, the arrays are untouched and True is returned.
        SqlStr = SqlStr & "WHERE 顧客番号 = '" & EscapeSql(sKanriNo) & "' "

        If clsDBO.GetDataSet(SqlStr, dsResult, "DataSetTable") Then

            If dsResult.Tables(0).Rows.Count >= 1 Then

                inti = 0

                For intLp = 0 To dsResult.Tables(0).Rows.Count - 1
                    ReDim Preserve sDate(inti)
                    ReDim Preserve sName(inti)
                    sDate(inti) = dsResult.Tables(0).Rows(intLp).Item("計測日")
                    sName(inti) = dsResult.Tables(0).Rows(intLp).Item("ファイル名称")
                    inti = inti + 1

                Next
            End If
            bRet = True
        Else
            LastErrInf = clsDBO.LastErrInf
            ErrMsg = clsDBO.ErrMsg
        End If

        Return bRet

    End Function

    Public Function GetKeisokuKanriDate(ByVal sSiteibi As String, _
                                        ByRef sCode() As String, _
                                        ByRef sDate() As String, _
                                        ByRef sName() As String) As Boolean

        Dim dsResult As New DataSet
        Dim bRet As Boolean
        Dim SqlStr As String
        Dim inti As Integer
        Dim intLp As Integer

        bRet = False

        SqlStr = "SELECT 顧客番号, 計測日 ,ファイル名称 "
        SqlStr = SqlStr & "FROM T_計測管理 "
        ' 計測日 is compared with sSiteibi by the server's own rules for the column, so sSiteibi
        ' should use the same form as the stored values. Rows are ordered by customer number only,
        ' so the order within one customer is not fixed. sCode, sDate and sName stay parallel by
        ' index.
        SqlStr = SqlStr & "WHERE 計測日 <= '" & EscapeSql(sSiteibi) & "' "
        SqlStr = SqlStr & "ORDER BY 顧客番号 "

        If clsDBO.GetDataSet(SqlStr, dsResult, "DataSetTable") Then

            If dsResult.Tables(0).Rows.Count >= 1 Then

                inti = 0

                For intLp = 0 To dsResult.Tables(0).Rows.Count - 1
                    ReDim Preserve sCode(inti)
                    ReDim Preserve sDate(inti)
                    ReDim Preserve sName(inti)
                    sCode(inti) = dsResult.Tables(0).Rows(intLp).Item("顧客番号")
                    sDate(inti) = dsResult.Tables(0).Rows(intLp).Item("計測日")
                    sName(inti) = dsResult.Tables(0).Rows(intLp).Item("ファイル名称")

                    inti = inti + 1

                Next
            End If
            bRet = True
        Else
            LastErrInf = clsDBO.LastErrInf
            ErrMsg = clsDBO.ErrMsg
        End If

        Return bRet

    End Function


    '******************************************
    '　機能　：計測管理情報チェック
    '　戻り値：True = 登録データ有り
    '　　　　：False = 登録データ無し
    '　　Arg1(IN)   ：顧客コード
    '******************************************
    Public Function CheckKeisokuKanri(ByVal sKanriNo As String) As Boolean

        Dim dsResult As New DataSet
        Dim bRet As Boolean
        Dim strSql As String

        bRet = False
        strSql = "SELECT COUNT(*) AS 件数 "
        strSql = strSql & "FROM T_計測管理 "
        ' True means the customer has at least one measurement row. COUNT(*) always returns a row,
        ' so False means either none exist or the query failed.
        strSql = strSql & "WHERE 顧客番号 = '" & EscapeSql(sKanriNo) & "' "

        If clsDBO.GetDataSet(strSql, dsResult, "DataSetTable") Then
            If dsResult.Tables(0).Rows.Count >= 1 Then
                If dsResult.Tables(0).Rows(0).Item("件数") > 0 Then
                    bRet = True
                End If
            End If
        Else
            LastErrInf = clsDBO.LastErrInf
            ErrMsg = clsDBO.ErrMsg
        End If

        Return bRet

    End Function
    '******************************************
    '　機能　：計測管理情報詳細を取得
    '　戻り値：True = 取得成功
    '　　　　：False = 取得失敗
    '　　Arg1(IN)   ：顧客コード
    '　　Arg2(IN)   ：計測日
    '　　Arg3(OUT)  ：計測情報
    '******************************************
    Public Function GetKeisokuKanriSyousai(ByVal sKanriNo As String, _
                                           ByVal sDate As String, _
                                           ByRef tKeisoku() As clsDefine.KEISOKU) As Boolean

        Dim dsResult As New DataSet
        Dim bRet As Boolean
        Dim SqlWhere As String
        Dim SqlStr As String
        Dim inti As Integer
        Dim intLp As Integer

        SqlWhere = ""
        bRet = False

        ' The customer number takes priority. When it is given, the local copy of sDate is cleared
        ' (it is ByVal, so the caller's value is unchanged) and the date branch is skipped. For
        ' example, a customer number plus a date filters by customer only, ordered by date and
        ' file. Both strings must not be Nothing, because Trim is called on them.
        If Not sKanriNo.Trim = "" Then
            sDate = ""
            SqlWhere = "T_計測管理.顧客番号 = '" & EscapeSql(sKanriNo) & "' "
            SqlWhere = SqlWhere & "ORDER BY 計測日, ファイル名称 "

        End If

        If Not sDate.Trim = "" Then
            SqlWhere = "T_計測管理.計測日 = '" & EscapeSql(sDate) & "' "
            ' The ORDER BY is part of SqlWhere, so each filter brings its own sort order. The date
            ' filter sorts by kana name then date, and the unfiltered case has no ORDER BY at all.
            SqlWhere = SqlWhere & "ORDER BY 顧客仮名名称, 計測日 "

        End If

        SqlStr = "SELECT T_計測管理.顧客番号 AS 顧客番号, "
        SqlStr = SqlStr & "T_計測管理.計測日 AS 計測日, "
        SqlStr = SqlStr & "T_計測管理.ファイル名称 AS ファイル名称, "
        SqlStr = SqlStr & "T_計測管理.種別 AS 種別, "
        SqlStr = SqlStr & "M_顧客情報.顧客名称 AS 顧客名称, "
        SqlStr = SqlStr & "M_顧客情報.顧客仮名名称 AS 顧客仮名名称, "
        SqlStr = SqlStr & "M_顧客情報.パネル型式 AS パネル型式, "
        SqlStr = SqlStr & "M_顧客情報.パネルメーカーコード AS パネルメーカーコード "

        SqlStr = SqlStr & "FROM T_計測管理 "
        ' The INNER JOIN drops any measurement whose customer number has no row in M_顧客情報.
        SqlStr = SqlStr & "INNER JOIN dbo.M_顧客情報 "
        SqlStr = SqlStr & "ON T_計測管理.顧客番号 = M_顧客情報.顧客番号 "
        ' With neither a code nor a date there is no condition, and every measurement is returned.
        If SqlWhere <> "" Then SqlStr = SqlStr & "WHERE " & SqlWhere

        If clsDBO.GetDataSet(SqlStr, dsResult, "DataSetTable") Then

            If dsResult.Tables(0).Rows.Count >= 1 Then

                inti = 0

                For intLp = 0 To dsResult.Tables(0).Rows.Count - 1
                    ReDim Preserve tKeisoku(inti)
                    tKeisoku(inti).sCode = dsResult.Tables(0).Rows(intLp).Item("顧客番号")
                    tKeisoku(inti).sKeisokubi = dsResult.Tables(0).Rows(intLp).Item("計測日")
                    tKeisoku(inti).sFileName = dsResult.Tables(0).Rows(intLp).Item("ファイル名称")
                    tKeisoku(inti).sKanjiName = dsResult.Tables(0).Rows(intLp).Item("顧客名称")
                    tKeisoku(inti).sSyubetu = dsResult.Tables(0).Rows(intLp).Item("種別")
                    tKeisoku(inti).sKanaName = dsResult.Tables(0).Rows(intLp).Item("顧客仮名名称")

                    ' Only the panel model is NULL-checked. When it is NULL, the maker code is
                    ' blanked with it, without reading the maker column.
                    If IsDBNull(dsResult.Tables(0).Rows(intLp).Item("パネル型式")) Then
                        tKeisoku(inti).sKatasiki = ""
                        tKeisoku(inti).sPanelMaker = ""
                    Else
                        tKeisoku(inti).sKatasiki = dsResult.Tables(0).Rows(intLp).Item("パネル型式")
                        tKeisoku(inti).sPanelMaker = dsResult.Tables(0).Rows(intLp).Item("パネルメーカーコード")

                    End If

                    inti = inti + 1

                Next
            End If
            bRet = True
        Else
            LastErrInf = clsDBO.LastErrInf
            ErrMsg = clsDBO.ErrMsg
        End If

        Return bRet

    End Function
    '******************************************
    '　機能　：計測管理比較情報を取得
    '　戻り値：True = 取得成功
    '　　　　：False = 取得失敗
    '　　Arg1(IN)   ：顧客指定チェック
    '　　Arg2(IN)   ：選択情報
    '　　Arg3(OUT)  ：計測情報
    '******************************************
    Public Function GetKeisokuKanriHikaku(ByVal chkKokyaku As System.Windows.Forms.CheckBox, _
                                          ByVal tKihon As clsDefine.SENTAKU, _
                                          ByRef tKeisoku() As clsDefine.KEISOKU) As Boolean

        Dim dsResult As New DataSet
        Dim bRet As Boolean
        Dim SqlWhere As String
        Dim SqlStr As String
        Dim inti As Integer
        Dim intLp As Integer

        ' The work array starts with one empty element so that index 0 exists. Rows are gathered
        ' here first, and then all but the current selection are copied into tKeisoku.
        Dim tKeisokuHikaku(0) As clsDefine.KEISOKU

        SqlWhere = ""
        bRet = False

        SqlStr = ""
        SqlStr = SqlStr & "SELECT "
        SqlStr = SqlStr & "AA.顧客番号, "
        SqlStr = SqlStr & "T_計測管理.計測日, "
        SqlStr = SqlStr & "T_計測管理.ファイル名称, "
        SqlStr = SqlStr & "T_計測管理.種別, "
        SqlStr = SqlStr & "AA.パネル型式, "
        SqlStr = SqlStr & "AA.パネルメーカーコード,"
        SqlStr = SqlStr & "AA.顧客名称, "
        SqlStr = SqlStr & "AA.顧客仮名名称 "
        SqlStr = SqlStr & "FROM "
        SqlStr = SqlStr & "( SELECT "
        SqlStr = SqlStr & "  M_顧客情報.顧客番号, "
        SqlStr = SqlStr & "  M_顧客情報.パネル型式, "
        SqlStr = SqlStr & "  M_顧客情報.パネルメーカーコード,"
        SqlStr = SqlStr & "  M_顧客情報.顧客名称, "
        SqlStr = SqlStr & "  M_顧客情報.顧客仮名名称 "
        SqlStr = SqlStr & "  FROM M_顧客情報 "
        SqlStr = SqlStr & "  WHERE "
        ' Only the checkbox's Checked state is read. Ticked limits the comparison to the selected
        ' customer; unticked takes every customer whose panel model equals the selected model.
        If chkKokyaku.Checked Then
            SqlStr = SqlStr & "  M_顧客情報.顧客番号 = '" & EscapeSql(tKihon.sKokyakuCode) & "' AND "
        End If
        SqlStr = SqlStr & "  M_顧客情報.パネル型式 = '" & EscapeSql(tKihon.sKatasiki) & "' "
        SqlStr = SqlStr & ") AA "
        SqlStr = SqlStr & "INNER JOIN T_計測管理 ON AA.顧客番号 = T_計測管理.顧客番号 "
        ' Only measurements of the selected 種別 are joined in, sorted by date and then file.
        SqlStr = SqlStr & "WHERE T_計測管理.種別 = '" & EscapeSql(tKihon.sSyubetu) & "' "
        SqlStr = SqlStr & "ORDER BY T_計測管理.計測日, T_計測管理.ファイル名称 "

        If clsDBO.GetDataSet(SqlStr, dsResult, "DataSetTable") Then

            If dsResult.Tables(0).Rows.Count >= 1 Then

                inti = 0

                For intLp = 0 To dsResult.Tables(0).Rows.Count - 1
                    ReDim Preserve tKeisokuHikaku(inti)
                    tKeisokuHikaku(inti).sCode = dsResult.Tables(0).Rows(intLp).Item("顧客番号")
                    tKeisokuHikaku(inti).sKeisokubi = dsResult.Tables(0).Rows(intLp).Item("計測日")
                    tKeisokuHikaku(inti).sFileName = dsResult.Tables(0).Rows(intLp).Item("ファイル名称")
                    tKeisokuHikaku(inti).sKanjiName = dsResult.Tables(0).Rows(intLp).Item("顧客名称")
                    tKeisokuHikaku(inti).sSyubetu = dsResult.Tables(0).Rows(intLp).Item("種別")
                    tKeisokuHikaku(inti).sKanaName = dsResult.Tables(0).Rows(intLp).Item("顧客仮名名称")

                    If IsDBNull(dsResult.Tables(0).Rows(intLp).Item("パネル型式")) Then
                        tKeisokuHikaku(inti).sKatasiki = ""
                        tKeisokuHikaku(inti).sPanelMaker = ""
                    Else
                        tKeisokuHikaku(inti).sKatasiki = dsResult.Tables(0).Rows(intLp).Item("パネル型式")
                        tKeisokuHikaku(inti).sPanelMaker = dsResult.Tables(0).Rows(intLp).Item("パネルメーカーコード")
                    End If

                    inti = inti + 1

                Next

                'データがある場合選択データを取り除く
                If Not tKeisokuHikaku(0).sCode Is Nothing Then

                    inti = 0

                    For intLp = 0 To tKeisokuHikaku.Length - 1
                        ' The row that is the current selection (same customer, date and file) is
                        ' left out, and the rest are copied into tKeisoku from index 0. For
                        ' example, three rows with the selection in the middle give two elements.
                        ' If the selection is the only row, tKeisoku is left as passed in.
                        If tKeisokuHikaku(intLp).sCode = tKihon.sKokyakuCode And _
                           tKeisokuHikaku(intLp).sKeisokubi = tKihon.sKeisokubi And _
                           tKeisokuHikaku(intLp).sFileName = tKihon.sFileName Then

                            ' The output index stays where it is, so the skipped row takes no slot
                            ' in tKeisoku.
                            inti = inti

                        Else
                            ReDim Preserve tKeisoku(inti)
                            tKeisoku(inti) = tKeisokuHikaku(intLp)
                            inti = inti + 1
                        End If

                    Next

                End If

            End If
            bRet = True
        Else
            LastErrInf = clsDBO.LastErrInf
            ErrMsg = clsDBO.ErrMsg

        End If

        Return bRet

    End Function

    '******************************************
    '　機能　：計測データCSVの復元
    '　戻り値：True = 取得成功
    '　　　　：False = 取得失敗
    '　　Arg1(IN)   ：復元サーバパス
    '　　Arg2(I/O)  ：エラーメッセージ 
    '******************************************
    Public Function RecoverCSV(ByVal sPath As String,
                               ByRef sErrMsg As String) As Boolean

        Dim clsF As New clsFileIO
        Dim inti As Integer
        Dim dsResult As New DataSet
        Dim bRet As Boolean
        Dim SqlStr As String
        Dim strDir As String
        Dim strName As String
        Dim objFile As IO.FileStream
        Dim objWriter As System.IO.BinaryWriter
        bRet = False
        '計測データの取得
        SqlStr = "SELECT 計測日, ファイル名称, ＣＳＶファイル "
        SqlStr = SqlStr & "FROM T_計測管理 "
        SqlStr = SqlStr & "ORDER BY 計測日, ファイル名称 "

        If clsDBO.GetDataSet(SqlStr, dsResult, "DataSetTable") Then

            If dsResult.Tables(0).Rows.Count >= 1 Then

                'CSVパスが存在するかチェック

                If Not clsF.pfCheckDir(sPath) Then

                    If Not clsF.pfMakeDir(sPath) Then

                        sErrMsg = sPath & "　の作成に失敗しました。"

                        GoTo ERR_EXIT

                    End If
                End If

                For inti = 0 To dsResult.Tables(0).Rows.Count - 1

                    strDir = dsResult.Tables(0).Rows(inti).Item("計測日")
                    strName = dsResult.Tables(0).Rows(inti).Item("ファイル名称")

                    If Not clsF.pfCheckDir(sPath & strDir) Then
                        If Not clsF.pfMakeDir(sPath & strDir) Then
                            sErrMsg = sPath & strDir & "　の作成に失敗しました。"
                            GoTo ERR_EXIT
                        End If
                    End If

                    ' Any existing file is deleted first, because FileMode.CreateNew throws an
                    ' IOException when the file already exists.
                    If clsF.pfCheckFile(sPath & strDir & "\" & strName) Then

                        If Not clsF.pfDeleteFile(sPath & strDir & "\" & strName) Then

                            sErrMsg = sPath & strDir & "\" & strName & "　の削除に失敗しました。"

                            GoTo ERR_EXIT
                        End If
                    End If

                    objFile = New IO.FileStream(sPath & strDir & "\" & strName, IO.FileMode.CreateNew)
                    objWriter = New IO.BinaryWriter(objFile)

                    ' Item returns an Object, so the BinaryWriter overload is chosen at run time
                    ' from the value's type. For a Byte array, Write(Byte()) writes the raw bytes
                    ' with no length prefix, recreating the file's content as stored.
                    objWriter.Write(dsResult.Tables(0).Rows(inti).Item("ＣＳＶファイル"))
                    objWriter.Close()
                    objFile.Close()
                    objFile = Nothing
                    objWriter = Nothing
                Next
                ' True is returned only after every row has been written. An empty table returns
                ' False with sErrMsg untouched, and a failure partway through leaves the earlier
                ' files already written.
                bRet = True

            End If
        Else
            LastErrInf = clsDBO.LastErrInf
            ErrMsg = clsDBO.ErrMsg

        End If

ERR_EXIT:

        clsF = Nothing

        Return bRet

    End Function
#End Region


    Public Function Disconnect() As Boolean

        Dim bRet As Boolean
        bRet = False

        ' The result is whatever ClearPoolSC reports. The access object is kept, so later calls on
        ' this instance still reach the same database.
        If clsDBO.ClearPoolSC() Then
            bRet = True
        End If

        Return bRet

    End Function

End Class
