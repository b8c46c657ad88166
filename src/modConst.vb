''' <summary>
''' Program-wide constants: application and device names, folders and file-dialog filters for data
''' and CSV files, Japanese field titles and print labels, numeric and date format strings, input
''' limits, framing control codes, response timeouts and status message texts. Several strings are
''' built from other constants when compiled, so changing an extension or a base title updates every
''' constant built from it. The two enums give numeric codes for device responses and for status
''' messages.
''' </summary>
Module modConst

#Region "全般使用"
    Public Const APP_NAME As String = "CS_DSP"
    Public Const TARGET_DEVICE_NAME As String = "CS-1"
    Public Const DEVICE_CHECK_CODE As String = "CS"
    Public Const USB_DEVICE_NAME As String = "COMM-01"

    Public Const REGISTRY_VERSION As String = "0.01"

    Public Const SYSTEM_PASSWORD As String = "YOUR_SYSTEM_PASSWORD"

    '-- グラフ以外の日時書式に依存しない場合　ture コメントするとfalseとみなす >> 2015.10.20
    Public Const AXIS_X_TYPE_DATETIME As Boolean = True


    Public Const STR_START_BTN As String = "測定開始"
    Public Const STR_STOP_BTN As String = "■測定停止"

    Public Const DATA_SAVE_FOLDER = "C:\CS_DSP\Data"

    Public Const DATA_FILE_EXT As String = ".cs"
    ''' <summary>
    ''' A file-dialog filter is a description and a pattern joined by a pipe; with DATA_FILE_EXT set
    ''' to ".cs" this evaluates to "CS-1データファイル(*.cs)|*.cs".
    ''' </summary>
    Public Const DATA_FILE_FILTER As String = "CS-1データファイル(*" & DATA_FILE_EXT & ")|*" & DATA_FILE_EXT

    Public Const DATA_FILE_LIST_MAX As Integer = 10

    ''' <summary>
    ''' A separate literal that sits under DATA_SAVE_FOLDER, so changing that folder does not move
    ''' this one.
    ''' </summary>
    Public Const CSV_SAVE_FOLDER = "C:\CS_DSP\Data\CSV"

    Public Const CSV_FILE_EXT As String = ".csv"

    ''' <summary>
    ''' Built the same way as DATA_FILE_FILTER, ending in "(*.csv)|*.csv".
    ''' </summary>
    Public Const CSV_FILE_FILTER As String = "カンマ区切りファイル(*" & CSV_FILE_EXT & ")|*" & CSV_FILE_EXT

    Public Const TITLE_FILE_NAME As String = "ファイル名"
    ''' <summary>
    ''' Evaluates to "保存ファイル名".
    ''' </summary>
    Public Const TITLE_SAVE_FILE_NAME As String = "保存" & TITLE_FILE_NAME

    Public Const TITLE_CONSTRUCTION_NAME As String = "工事名"
    Public Const TITLE_MEASURE_LOCATION As String = "測定場所"
    Public Const TITLE_MEASURE_COMPANY As String = "測定会社"
    Public Const TITLE_PERSON As String = "記録者"
    Public Const TITLE_COMMENT As String = "備考"

    Public Const TITLE_START_DATETIME As String = "記録開始日時"
    Public Const TITLE_END_DATETIME As String = "記録終了日時"
    Public Const TITLE_LOG_INTERVAL As String = "記録間隔"
    Public Const TITLE_LOG_DATA_COUNT As String = "データ数"

    ''' <summary>
    ''' Bounds and unit for an edited CO2 value, 0 to 10000 ppm.
    ''' </summary>
    Public Const EDIT_VALUE_CO2_MAX As Integer = 10000
    Public Const EDIT_VALUE_CO2_MIN As Integer = 0
    Public Const EDIT_VALUE_CO2_UNIT As String = "ppm"

    ''' <summary>
    ''' Length limits for the header text fields: 46 for each of the four name fields and 400 for
    ''' the comment.
    ''' </summary>
    Public Const LIMIT_CONSTRUCTION_NAME_LENGTH As Integer = 46
    Public Const LIMIT_MEASURE_LOCATION_LENGTH As Integer = 46
    Public Const LIMIT_MEASURE_COMPANY_LENGTH As Integer = 46
    Public Const LIMIT_PERSON_LENGTH As Integer = 46
    Public Const LIMIT_COMMENT_LENGTH As Integer = 400

    ''' <summary>
    ''' Each print label is padded with full-width spaces to seven full-width characters including
    ''' the colon, so all labels have the same length and the values after them start at the same
    ''' position.
    ''' </summary>
    Public Const PRINT_TITLE_CONSTRUCTION_NAME As String = "工事名　　　："
    Public Const PRINT_TITLE_MEASURE_LOCATION As String = "測定場所　　："
    Public Const PRINT_TITLE_MEASURE_COMPANY As String = "測定会社　　："
    Public Const PRINT_TITLE_PERSON As String = "記録者　　　："
    Public Const PRINT_TITLE_COMMENT As String = "備考　　　　："

    Public Const PRINT_TITLE_START_DATETIME As String = "記録開始日時："
    Public Const PRINT_TITLE_END_DATETIME As String = "記録終了日時："
    Public Const PRINT_TITLE_LOG_INTERVAL As String = "記録間隔　　："

#End Region

#Region "フォーマット関連"
    ''' <summary>
    ''' .NET custom numeric formats: "0" rounds to a whole number and "0.0" to one decimal, so 23.46
    ''' prints as "23.5"; "0.00" keeps two decimals and "#0" shows at least one digit, so zero
    ''' prints as "0".
    ''' </summary>
    Public Const CO2_FORMAT As String = "0"
    Public Const TEMP_FORMAT As String = "0.0"
    Public Const HUMI_FORMAT As String = "0.0"
    Public Const K_VALUE_FORMAT As String = "0.00"
    Public Const LOG_INTERVAL_FORMAT As String = "#0"
    ''' <summary>
    ''' In .NET custom date formats "/" and ":" are replaced by the current culture's separators, so
    ''' output can differ from these literals under other cultures; HH is the 24-hour clock.
    ''' </summary>
    Public Const CLOCK_DATETIME_FORMAT As String = "yyyy/MM/dd HH:mm:ss"
    Public Const LOGFILE_DATETIME_FORMAT As String = "yyyy年MM月dd日 HH時mm分ss秒"
    Public Const LOGDATA_DATE_FORMAT As String = "yyyy/MM/dd"
    Public Const LOGDATA_TIME_FORMAT As String = "HH:mm:ss"
    Public Const LOGDATA_DATETIME_FORMAT As String = "yyyy/MM/dd HH:mm:ss"
    ''' <summary>
    ''' Shows only day and time, so readings on the same day number of different months print alike.
    ''' </summary>
    Public Const GRAPH_DATETIME_FORMAT As String = "dd日HH:mm:ss"
#End Region

#Region "ボタンラベル関連定数"
    Public Const LABEL_GET_LOGDATA_START As String = "取得開始"
    Public Const LABEL_GET_LOGDATA_STOP As String = "取得中止"
#End Region

#Region "通信関連定数定義"

    ''' <summary>
    ''' ASCII control codes: SOH 1, STX 2, ETX 3, EOT 4, ACK 6 and NAK 21 (hex 15), held as Short.
    ''' </summary>
    Public Const SOH As Short = 1
    Public Const cSTX As Short = 2
    Public Const cETX As Short = 3
    Public Const cEOT As Short = 4
    Public Const ACK As Short = 6
    Public Const NAK As Short = 21

    Public Const RETRY_MAX As Short = 3

    Public Const COMM_RECEIVEDATA_TIMEOUT As Integer = 500    '受信時・受信開始までのタイムアウト500[msec]
    Public Const COMM_DATASAVE_RESPONSE_TIMEOUT As Integer = 1000     '受信時・設定値書き込みのレスポンスまでのタイムアウト　1sec
    Public Const COMM_LOG_ERASE_TIMEOUT As Integer = 10000       '受信時・ログデータ消去のレスポンスまでのタイムアウト　10sec
    Public Const COMM_LOG_DATA_RECEIVE_TIMEOUT As Integer = 3000   '受信時・ログデータ受信のタイムアウト　3sec

    ''' <summary>
    ''' Zero is success; codes 1 to 9 carry the NAK reasons marked below, and -1 to -4 cover cancel,
    ''' timeout, erase failure and I/O failure.
    ''' </summary>
    Public Enum EnumCOMM_RESPONSE
        ''' <summary>
        ''' Positive values are NAK reasons and negative ones are failures on this side, so the sign
        ''' alone separates a device rejection from a cancel, timeout or I/O failure. No members
        ''' exist for 6 and 7; converting those integers still succeeds but gives unnamed values.
        ''' </summary>
        COMM_RES_OK = 0                     '正常　ACK, NAK
        COMM_RES_ERROR_FORMAT = 1           '異常 書式異常　NAK
        COMM_RES_ERROR_VALUE = 2            '異常 設定値エラー　NAK
        COMM_RES_ERROR_EEPROM = 3           '異常 EEPROM書き込みエラー　NAK
        COMM_RES_ERROR_NOTACCEPT = 4        '異常 受付け不可　NAK
        COMM_RES_ERROR_DATA = 5             '異常 ログデータエラー　NAK
        COMM_RES_ERROR_CMD_VOID = 8         '異常　通信コマンドなし　NAK
        COMM_RES_ERROR_CMD = 9              '異常 通信コマンドエラー　NAK
        COMM_RES_CANCEL = -1                '異常 キャンセル
        COMM_RES_TIMEOUT = -2               '異常 レスポンスタイムアウト
        COMM_RES_ERASE_NG = -3              '異常 ログデータ消去失敗
        COMM_RES_IO_ERROR = -4              '異常 通信I/O失敗
    End Enum

    Public Const MSG_BLANK As String = ""
    Public Const MSG_NO_SAMPLE As String = "未サンプリング"
    Public Const MSG_EXEC_SAMPLE As String = "サンプリング中"
    Public Const MSG_STOP_SAMPLE As String = "サンプリング停止"
    Public Const MSG_FINISH_SAMPLE As String = "サンプリング終了"
    Public Const MSG_FINISH_CAL_CO2 As String = "CO2基準ガス濃度設定完了"

    Public Const MSG_ERROR_COMM As String = "通信エラー"
    Public Const MSG_ERROR_CAL_CO2 As String = "CO2基準ガス濃度設定エラー"

    ''' <summary>
    ''' Implicit numbering runs from 0 to 8 in the order of the MSG_ constants above, except
    ''' MSGID_NO_FINISH_POINT at 2, which has no matching MSG_ constant in this module.
    ''' </summary>
    Public Enum EnumMSGID
        MSGID_BLANK = 0
        MSGID_NO_SAMPLE
        MSGID_NO_FINISH_POINT
        MSGID_EXEC_SAMPLE
        MSGID_STOP_SAMPLE
        MSGID_FINISH_SAMPLE
        MSGID_FINISH_CAL_CO2
        MSGID_ERROR_COMM
        MSGID_ERROR_CAL_CO2
    End Enum
#End Region

End Module
