' Holds the shared constants, record structures and lookup arrays used across the program:
' directory names and file-search patterns, column counts per data kind, the DBMS selector values
' read by clsDbAccess, the SQL Server connection and database-restore names, and structures for
' customers, panels, CSV measurement contents and graph settings. Const members are shared, but
' the arrays at the end, including the twelve SQL LIKE patterns that match a leading kana row,
' letter or digit, are instance fields, so they are read through a clsDefine object.
Option Strict Off
Option Explicit On

Public Class clsDefine
    '----------------------------------
    '--Const
    Public Const P_CSV_DIR As String = "LIST\"                'Status.LISTのフルパスディレクトリ
    Public Const P_CSV_SAVE_DIR As String = "CSV\"                'Saveディレクトリ一語
    Public Const P_CSV_UNKNOWN_DIR As String = "UNKNOWN"                     '未確認一時保存ディレクトリ
    Public Const P_LOG_DIR As String = "LOG\"      'エラーログディレクトリ
    ''' <summary>
    ''' Twelve equals the length of P_CSV_SERCHPTN: eight wildcard characters plus the four of
    ''' ".CSV".
    ''' </summary>
    Public Const P_CSV_LENGTH As Integer = 12                       '識別コードの長さ
    ''' <summary>
    ''' Eight ? wildcards, the same name part as P_CSV_SERCHPTN without its extension.
    ''' </summary>
    Public Const P_CSV_DIRPTN As String = "????????"          'CSVデータセットマッチパターン
    Public Const P_CSV_SERCHPTN As String = "????????.CSV"               'CSVデータファイル検索パターン

    '----------------------------------
    '--DB関連
    '----------------------------------
    '--テーブルカラム数'
    '測定データ
    Public Const P_ColumVA As Integer = 12
    ''' <summary>
    ''' Together with P_ColumVA these follow the codes in P_CsvKind (VA, VV, AA, P1, P2); the two P
    ''' kinds have 16 columns against 12 for the other three.
    ''' </summary>
    Public Const P_ColumVV As Integer = 12
    Public Const P_ColumAA As Integer = 12
    Public Const P_ColumP1 As Integer = 16
    Public Const P_ColumP2 As Integer = 16
    '----------------------------------
    'DBMSの定数
    Public Const P_DBMS_TYPE_ACCESS As Integer = 0
    ''' <summary>
    ''' These values are the Case labels in clsDbAccess.GetDataSet; ErrLog always sets P_DBMS_TYPE_MSSQL.
    ''' </summary>
    Public Const P_DBMS_TYPE_MSSQL As Integer = 1
    '----------------------------------
    'MSSQL 定数

    Public Const P_DBMS_CONNECTION_STRING As String = "Data Source=.\SQLEXPRESS;AttachDbFilename=C:\TRACE_PC\MSSQL\TRACE_PC.mdf;Initial Catalog=TRACE_PC;Integrated Security=True"

    'DB初期構築に使用
    Public Const DB_ServerInstanceName As String = ".\SQLEXPRESS"                 'インスタンス名
    ''' <summary>
    ''' P_DBMS_CONNECTION_STRING repeats DB_ServerInstanceName, DB_DataBaseName and
    ''' DB_PhysicalFileName_Mdf literally, so changing any of them means changing the connection
    ''' string as well.
    ''' </summary>
    Public Const DB_DataBaseName As String = "TRACE_PC"                           'データベース名
    Public Const DB_InitBackupFileName As String = "TRACE_PC_INIT.bak"   'データベースバックアップファイル名
    Public Const DB_LogicalFileName_Mdf As String = "TRACE_PC"             'データベース論理名（mdf）
    Public Const DB_LogicalFileName_Log As String = "TRACE_PC_log"         'データベース論理名（ldf）
    Public Const DB_PhysicalFileName_Mdf As String = "C:\TRACE_PC\MSSQL\TRACE_PC.mdf" 'データベース物理ファイル名（mdf）
    Public Const DB_PhysicalFileName_Log As String = "C:\TRACE_PC\MSSQL\TRACE_PC.ldf" 'データベース物理ファイル名（ldf）

    Public Const P_DATA_BACKUP_DIR As String = "BACKUP"               'Status.BACKUPのフルパスディレクトリ
    Public Const P_INIT_DB_DIR As String = "INITDB"

    '----------------------------------
    '--Structure
    Public Structure KEISOKU
        Public sCode As String
        Public sKanjiName As String
        Public sKanaName As String
        Public sKeisokubi As String       '測定日
        Public sFileName As String        'ファイル名
        Public sSyubetu As String
        Public sKatasiki As String
        Public sPanelMaker As String
    End Structure

    Public Structure SENTAKU
        Public sKokyakuCode As String            '顧客コード
        Public sKokyakuName As String       '顧客名
        Public sKeisokubi As String       '測定日
        Public sFileName As String        'ファイル名'--
        Public sSyubetu As String
        Public sKatasiki As String        '型式
        Public sPanelMaker As String      'パネルメーカー
    End Structure

    Public Structure PANEL
        Public sPanelKata As String       'パネル型式
        Public sPanelMaker As String      'パネルメーカー
        Public fTanraku As Single         '短絡
        Public fKaihou As Single          '開放
        Public fTyokuretu As Single       '直列
        Public fKyokusen As Single        '極性
    End Structure

    Public Structure KOKYAKU
        Public sKokyakuNo As String       '顧客ID
        Public sKokyakuName As String     '顧客名
        Public sKanaName As String        '顧客名(ｶﾅﾒｲ)
        Public sSetti As String           '県
        Public sYuubin As String          '郵便番号
        Public sJyuusyo As String         '住所
        Public sTel1 As String            '電話番号
        Public sTel2 As String            '連絡先電話番号
        Public sMail As String            'メールアドレス
        Public sPanelMaker As String
        Public sPanelKata As String
        Public sPawakonMaker As String
        Public sTourokubi As String       '登録日
        Public sSettibi As String         '設置日
    End Structure

    ''' <summary>
    ''' Header1 to Header6 and tData are arrays that stay Nothing until assigned, and iDtCnt is kept
    ''' apart from tData's length, so the two must be set together.
    ''' </summary>
    Public Structure CsvData
        Public sDtType As String           'データタイプ
        Public iDtCnt As Integer           'データ数
        Public Header1 As String()         '設定ヘッダー１
        Public Header2 As String()         '設定ヘッダー２
        Public Header3 As String()         '設定ヘッダー３
        Public Header4 As String()         '設定ヘッダー４
        Public Header5 As String()         '設定ヘッダー５
        Public Header6 As String()         '設定ヘッダー６
        Public tData As DTValue()          '測定データ
    End Structure

    ''' <summary>
    ''' Lower and upper bounds for the X axis, the Y axis and a second Y range.
    ''' </summary>
    Public Structure GRAXY
        Public dX_MIN As Double
        Public dX_MAX As Double
        Public dY_MIN As Double
        Public dY_MAX As Double
        Public dY2_MIN As Double
        Public dY2_MAX As Double
    End Structure

    ''' <summary>
    ''' One timestamped row, with fData holding that row's values.
    ''' </summary>
    Public Structure DTValue
        Public dtTime As DateTime
        Public fData As Single()
    End Structure

    Public Structure DTSokutei
        Public dCrt As Double()
        Public dVlt As Double()
    End Structure

    Public Structure DTPara
        Public dtToDay As DateTime
        Public iYear As Integer
        Public iMonth As Integer
        Public iDaysInMonth As Integer
        ''' <summary>
        ''' Being a DayOfWeek, this value can index P_WeekJPN directly.
        ''' </summary>
        Public dWeekday As DayOfWeek
    End Structure

    Public Structure DTKijun
        Public STData As DTSokutei()
    End Structure

    Public Structure GRAPARA_P1
        Public iST1 As Integer
        Public iST2 As Integer
        Public iST3 As Integer
        Public iST4 As Integer
        Public iIV As Integer
        Public iPV As Integer
        Public iKihon As Integer
        Public iKiso As Integer
    End Structure

    Public Structure GRAPARA_VA
        Public iST1 As Integer
        Public iST2 As Integer
        Public iST3 As Integer
        Public iST4 As Integer
        Public iDenryoku As Integer
        Public iDenryu As Integer
        Public iDenatu As Integer
    End Structure

    '----------------------------------
    '--ファイルタイプ
    Public P_CsvKind As String() = New String() {"VA", "VV", "AA", "P1", "P2"}
    ''' <summary>
    ''' Parallel to P_CsvKind: the name at each index describes the code at the same index, so both
    ''' arrays must keep five entries in the same order.
    ''' </summary>
    Public P_CsvKindName As String() = New String() {"電圧・電流・電力", "電圧", "電流", "Ｉ－Ｖ同時", "Ｉ－Ｖ移動"}
    ''' <summary>
    ''' Starts with Sunday so that indexing by DayOfWeek, where Sunday is 0, gives the matching
    ''' Japanese day character; for example Wednesday is 3 and gives 水.
    ''' </summary>
    Public P_WeekJPN As String() = New String() {"日", "月", "火", "水", "木", "金", "土"}
    '-- 50音定義
    Public P_KANA_PARA As String() = New String() _
    {"[ｱ-ｵﾟ]%", "[ｶ-ｺﾟ]%", "[ｻ-ｿﾟ]%", "[ﾀ-ﾄﾟ]%", _
     "[ﾅ-ﾉﾟ]%", "[ﾊ-ﾎﾟ]%", "[ﾏ-ﾓﾟ]%", "[ﾔ-ﾖﾟ]%", _
     "[ﾗ-ﾛﾟ]%", "[ﾜ-ﾝﾟ]%", "[A-Z]%", "[0-9]%"}
    '----------------------------------
End Class
