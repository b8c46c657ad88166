' Runs a USB-connected logger from one main window. The device handlers (set, read info, erase,
' set clock, download) follow the same pattern. Each disables the other buttons, checks for, opens
' and configures the USB device, then runs request loops that retry a non-OK reply until
' RetryCount reaches RETRY_MAX. Each then parses the comma-separated reply, closes the device at a
' shared label and re-enables the buttons. Device state lives in the shared PsInfo record, which
' BtnGetInfo_Click fills and Disp_DsInfo draws into ten rows of labels looked up by name through
' reflection. Clicking a row picks a log file and sizes MeasureData; the download in
' Get_LogData_Start then parses into it, while Application.DoEvents calls let the stop click and
' the progress timer run mid-request.
Option Strict On
Option Explicit On

Public Class FrmMain

    ''' <summary>
    ''' 1-based number of the chosen log file row, 1 to 10, set only by LogDataFile_Click;
    ''' Get_LogData_Start uses it to request that file and to read PsInfo.LogFileInfo(LogFileSelect
    ''' - 1).
    ''' </summary>
    Private LogFileSelect As Integer                        ' 選択されているログファイル番号
    ''' <summary>
    ''' True from the start of Get_LogData_Start until its exit label; a click on the download
    ''' button while it is True takes the stop branch, and clearing it in Get_LogData_ErrorStop ends
    ''' the SetLogData loop early.
    ''' </summary>
    Private LogDataGetFlag As Boolean                       ' ログデータ取得中フラグ(Tureで取得中)
    ''' <summary>
    ''' Holds the reply that Comm_RLG leaves in it, which SetLogData then splits into records.
    ''' </summary>
    Private LogReceiveData As String                        ' ログデータ受信データ

    ''' <summary>
    ''' 初期処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FrmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim i As Integer

        ' タイトル表示
        Me.Text = My.Application.Info.ProductName

        ' レジストリ情報読込
        Call Load_Registry()

        ' Load_Registry must run first, because the spin boxes below are seeded from the
        ' LogInterval and K_Value it leaves in PsInfo. A NumericUpDown throws when given a value
        ' outside its Minimum to Maximum range, so a stored value out of range stops the load.
        ' Each assignment also raises the ValueChanged handlers at the end of this class, which
        ' write the same value back into PsInfo.
        PsInfo.Version = ""                                 ' CS-DSPバージョン
        PsInfo.LogFileCount = 0                             ' CS-DSPログファイル数
        UdLogInterval.Value = CDec(PsInfo.LogInterval)      ' ロギング間隔(秒)
        UdKvalue.Value = CDec(PsInfo.K_Value)               ' K値

        ' ログファイル情報を初期化
        ReDim PsInfo.LogFileInfo(10)                        ' ログファイル情報

        ' データフォルダ作成
        If Not (System.IO.Directory.Exists(DATA_SAVE_FOLDER)) Then
            MkDir(DATA_SAVE_FOLDER)
        End If

        ' ReDim above makes eleven slots, indices 0 to 10; this loop resets only the first ten,
        ' one per label row.
        For i = 1 To 10
            With PsInfo.LogFileInfo(i - 1)
                ' Start and end are set to one fixed date with a record count of 0; with that
                ' count Disp_DsInfo leaves the end time blank.
                .LogFileData.StartDateTime = #1/1/2014#
                .LogFileData.EndDateTime = #1/1/2014#
                .LogFileData.LogDataCount = 0
                .ConstructionName = ""
                .MeasureLocation = ""
                .MeasureCompany = ""
                ' Comment becomes a one-element array holding an empty string instead of staying
                ' Nothing.
                ReDim .Comment(0)
                .Comment(0) = ""
            End With
        Next

        ' ファイルがクリックされた時の処理（コマンド実行）
        If My.Application.CommandLineArgs.Count > 0 Then
            ' Load runs before the main window is first shown, so a start with a file argument
            ' opens the file manager modally first. Dispose after ShowDialog makes the next use of
            ' the default form instance build a new form.
            FrmFilemanage.ShowDialog()
            FrmFilemanage.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' 終了処理前にYes/No確認
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FrmMain_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' アプリケーション終了クエリー
        If DispMessage_Query_ApplicationExit() = MsgBoxResult.No Then
            ' Cancelling keeps the form open; the exit menu, the exit button and the window's
            ' close box all end in Close, so each passes through this query.
            e.Cancel = True
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' ファイル読込
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MnuFile_Load_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuFile_Load.Click

        ' ファイルマネージャーの表示（グラフ表示）
        FrmFilemanage.ShowDialog()
        FrmFilemanage.Dispose()

    End Sub

    ''' <summary>
    ''' アプリケーションの終了
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MnuFile_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuFile_Exit.Click

        ' アプリケーションの終了
        Me.Close()

    End Sub

    ''' <summary>
    ''' USB状態の表示
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnUSB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUSB.Click

        ' USBデバイス接続ステータス表示
        FrmUsbConnect.ShowDialog()
        FrmUsbConnect.Dispose()

    End Sub

    ''' <summary>
    ''' バージョン情報の表示
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnVersion.Click

        ' バージョン情報表示
        FrmAbout.ShowDialog()
        FrmAbout.Dispose()

    End Sub

    ''' <summary>
    ''' ファイルマネージャーの表示
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnFilemanage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFileManage.Click

        ' ファイルマネージャーの表示
        FrmFilemanage.ShowDialog()
        FrmFilemanage.Dispose()
        Exit Sub

    End Sub

    ''' <summary>
    ''' CO2センサの校正
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCal.Click

        Dim sMessage As String
        Dim sTitle As String

        ' 校正モードへの移行クエリー
        If DispMessage_Query_Calib() = vbYes Then

            ' Only a Yes to the calibration query leads to the password prompt, and only typed
            ' text exactly equal to the fixed literal below opens the calibration dialog.
            sTitle = "パスワードの入力"
            sMessage = "校正モードに入ります。" & vbCrLf & vbCrLf & "パスワードを入力して下さい。"
            Dim Response As String = InputBox(Prompt:=sMessage, Title:=sTitle)

            ' InputBox returns an empty string on Cancel, and a Visual Basic String compared with
            ' Nothing is equal when empty, so Cancel and a blank entry both land in the silent
            ' branch; any other mismatch shows the password error.
            If Response = "sst" Then

                ' 校正モードに移行
                frmCal_Co2.ShowDialog()
                frmCal_Co2.Dispose()

            ElseIf Response = Nothing Then

            Else

                Call DispMessage_Error_Password()

            End If
        End If

    End Sub

    ''' <summary>
    ''' ロギング間隔の変更
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet.Click

        ' Sends the spin box interval and K value to the device with Comm_WST and reports the
        ' device's status. Buttons are disabled first so that no other device request can start
        ' while DoEvents runs inside the loop.
        Dim response As EnumCOMM_RESPONSE
        Dim sMessage As String

        ' ボタン設定
        BtnGetInfo.Enabled = False
        BtnExit.Enabled = False
        BtnUSB.Enabled = False
        BtnVersion.Enabled = False
        BtnGetLogData.Enabled = False
        BtnFileManage.Enabled = False
        BtnSetClock.Enabled = False
        BtnGetLogData.Enabled = False
        BtnLogErase.Enabled = False

        ' The values are copied into PsInfo and saved to the registry before the device is
        ' checked, so they are stored even when no device is found.
        PsInfo.LogInterval = CInt(UdLogInterval.Value)
        PsInfo.K_Value = CSng(UdKvalue.Value)

        ' レジストリにロギング間隔をsaveする
        Call Reg_Save_Setup()

        ' USBデバイス存在チェック
        If Usb_GetDeviceCount() = 0 Then
            ' Each early failure jumps to Cancel_Set, which closes the device and re-enables
            ' buttons; BtnGetLogData and BtnLogErase stay disabled on those paths.
            Call DispMessage_Error_UsbDeviceNone()
            GoTo Cancel_Set
        End If

        ' USBデバイスオープン
        If Usb_DeviceOpen(enumUSB_OPENTYPE.USB_OPEN_DESCRIPTION, USB_DEVICE_NAME) <> 0 Then
            Call DispMessage_Error_UsbDeviceNone()
            GoTo Cancel_Set
        End If

        ' 通信設定
        If Usb_SetConfig(enumUSB_CONFIG_BAUDRATE.BAUD_38400, enumUSB_CONFIG_PARITY.PARITY_NONE, enumUSB_CONFIG_DATA_BITS.DATA_8, enumUSB_CONFIG_STOP_BITS.STOP_1) <> 0 Then
            Call DispMessage_Error_NoResponse()
            GoTo Cancel_Set
        End If

        ' Every reply other than OK counts toward the limit of 3.
        RetryCount = 0
        Do
            ' DoEvents
            Application.DoEvents()

            sMessage = ""
            ' sMessage is emptied before each try so that the OK branch never reads a reply left
            ' from an earlier attempt.
            response = Comm_WST(PsInfo.LogInterval, PsInfo.K_Value, sMessage)
            Select Case response

                Case Is <> EnumCOMM_RESPONSE.COMM_RES_OK
                    ' リトライ確認
                    RetryCount += 1S
                    If RetryCount >= RETRY_MAX Then
                        Call DispMessage_Error_NoResponse()
                        Exit Do
                    End If

                Case EnumCOMM_RESPONSE.COMM_RES_OK
                    ' The device status is the second character of the first comma-separated
                    ' field. Digit 0 shows the finish message, 4 shows the error, and any other
                    ' digit shows nothing; a non-digit there makes CInt throw.
                    Select Case CInt(sMessage.Split(","c)(0).Substring(1, 1))
                        Case 0
                            ' 完了
                            Call DispMessage_Finish_SetLogging()

                        Case 4
                            ' エラー
                            Call DispMessage_Error_SetLogging()

                        Case Else
                            ' 未定義

                    End Select

                Case Else

            End Select
        Loop Until (response = EnumCOMM_RESPONSE.COMM_RES_OK)

        ' No re-read happens here: Disp_DsInfo shows PsInfo, which now pairs the new interval and
        ' K value with the other values from the last info read.
        Call Disp_DsInfo()

        ' ファイルがあればログファイル消去可能
        If PsInfo.LogFileCount > 0 Then
            ' Erase is offered only when the last known file count is above zero.
            BtnLogErase.Enabled = True
        End If

' Reached by the normal path and by every GoTo above.
Cancel_Set:
        ' USBデバイスクローズ
        Call Usb_DeviceClose()

        ' ボタン設定
        BtnGetInfo.Enabled = True
        BtnExit.Enabled = True
        BtnUSB.Enabled = True
        BtnVersion.Enabled = True
        BtnFileManage.Enabled = True
        BtnSetClock.Enabled = True

    End Sub

    ''' <summary>
    ''' アプリケーションの終了
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click

        ' アプリケーションの終了
        Me.Close()

    End Sub

    ''' <summary>
    ''' 受信中断
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TmrCommTimeout_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmrCommTimeout.Tick

        ' タイムアウト
        CommTimeoutFlag = True
        ' One-shot: the timer stops itself in its first tick, so CommTimeoutFlag, declared outside
        ' this class, is set once per start.
        TmrCommTimeout.Stop()

    End Sub

    ''' <summary>
    ''' cs-1のから本体情報取得
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnGetInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGetInfo.Click

        ' Reads identity and settings with Comm_RID, the clock with Comm_RCL, then each log file's
        ' header with Comm_RLF into PsInfo, and redraws. Disp_DsInfo_Clear runs first so that a
        ' failed read leaves blank labels and a LogFileCount of 0 instead of old data.
        Dim i As Integer                                    ' variable
        Dim response As EnumCOMM_RESPONSE                   ' 通信結果
        Dim sMessage As String
        Dim nStatus As Integer
        Dim istr() As String                                ' 文字列取得用配列

        Dim lYear As Integer
        Dim lMonth As Integer
        Dim lDay As Integer
        Dim lHour As Integer
        Dim lMinute As Integer
        Dim lSecond As Integer

        ' ボタン設定
        BtnGetInfo.Enabled = False
        BtnExit.Enabled = False
        BtnUSB.Enabled = False
        BtnVersion.Enabled = False
        BtnGetLogData.Enabled = False
        BtnFileManage.Enabled = False
        BtnSetClock.Enabled = False

        ' 本体情報クリア
        Call Disp_DsInfo_Clear()

        ' ボタン設定
        BtnGetLogData.Enabled = False
        BtnLogErase.Enabled = False

        ' USBデバイス存在チェック
        If Usb_GetDeviceCount() = 0 Then
            Call DispMessage_Error_UsbDeviceNone()
            GoTo Cancel_GetInfo
        End If

        ' USBデバイスオープン
        If Usb_DeviceOpen(enumUSB_OPENTYPE.USB_OPEN_DESCRIPTION, USB_DEVICE_NAME) <> 0 Then
            Call DispMessage_Error_UsbDeviceNone()
            GoTo Cancel_GetInfo
        End If

        ' 通信設定
        If Usb_SetConfig(enumUSB_CONFIG_BAUDRATE.BAUD_38400, enumUSB_CONFIG_PARITY.PARITY_NONE, enumUSB_CONFIG_DATA_BITS.DATA_8, enumUSB_CONFIG_STOP_BITS.STOP_1) <> 0 Then
            Call DispMessage_Error_NoResponse()
            GoTo Cancel_GetInfo
        End If

        ' --- システムソフトバージョン、ログファイル数、現在のロギング間隔、K値 読込 ---
        RetryCount = 0
        Do
            ' DoEvents
            Application.DoEvents()

            sMessage = ""
            response = Comm_RID(sMessage)
            Select Case response

                Case Is <> EnumCOMM_RESPONSE.COMM_RES_OK
                    ' リトライ確認
                    RetryCount += 1S
                    If RetryCount >= RETRY_MAX Then
                        Call DispMessage_Error_NoResponse()
                        Exit Do
                    End If

                Case EnumCOMM_RESPONSE.COMM_RES_OK

                    ' The reply must split into exactly six fields: status, version, file count,
                    ' interval, K value and a last field. The leading DEVICE_CHECK_CODE.Length
                    ' characters of that last field, trimmed, must equal DEVICE_CHECK_CODE. Any
                    ' other shape shows the info error and leaves PsInfo as cleared, with Version
                    ' empty.
                    istr = sMessage.Split(","c)
                    If UBound(istr) = 5 Then

                        ' 機種確認
                        If Trim(istr(5).Substring(0, DEVICE_CHECK_CODE.Length)) = DEVICE_CHECK_CODE Then

                            ' ステータス確認（コマンドに使用していない）
                            nStatus = CInt(istr(0).Substring(1, 1))

                            ' Version gets a V prefix; Disp_DsInfo shows the other header values
                            ' only when Version is not empty, so a failed read hides them.
                            PsInfo.Version = "V" & istr(1)
                            PsInfo.LogFileCount = CInt(istr(2))
                            PsInfo.LogInterval = CInt(istr(3))
                            ' Only the first four characters of the K field are used, read as
                            ' thousandths: 1250 gives 1.25.
                            PsInfo.K_Value = CInt(istr(4).Substring(0, 4)) / 1000.0F

                        Else
                            ' 機種が異なる
                            Call DispMessage_Error_Info()
                            Exit Do
                        End If

                    Else
                        ' Excepts
                        Call DispMessage_Error_Info()
                        Exit Do
                    End If

                Case Else

            End Select
        Loop Until (response = EnumCOMM_RESPONSE.COMM_RES_OK)


        ' --- 現在時刻取得 ---
        Do
            ' DoEvents
            Application.DoEvents()

            sMessage = ""
            ' Exit Do in the loop above does not skip this step, so the clock is read even after a
            ' version read fails. If RetryCount already reached 3, the first failed reply here
            ' ends this loop.
            response = Comm_RCL(sMessage)
            Select Case response
                Case EnumCOMM_RESPONSE.COMM_RES_OK
                    istr = sMessage.Split(","c)
                    nStatus = CInt(istr(0).Substring(1, 1))
                    ' The clock field is fourteen digits: the year in characters 0 to 3, then
                    ' month, day, hour, minute and second as two-digit pairs. A shorter field
                    ' makes Substring throw, and an impossible value makes the Date constructor
                    ' throw. The result is stored as text in CLOCK_DATETIME_FORMAT.
                    lYear = CInt(istr(1).Substring(0, 4))
                    lMonth = CInt(istr(1).Substring(4, 2))
                    lDay = CInt(istr(1).Substring(6, 2))
                    lHour = CInt(istr(1).Substring(8, 2))
                    lMinute = CInt(istr(1).Substring(10, 2))
                    lSecond = CInt(istr(1).Substring(12, 2))
                    PsInfo.Clock = (New Date(lYear, lMonth, lDay, lHour, lMinute, lSecond)).ToString(CLOCK_DATETIME_FORMAT)

                Case Is <> EnumCOMM_RESPONSE.COMM_RES_OK
                    ' リトライ確認
                    RetryCount += 1S
                    If RetryCount >= RETRY_MAX Then
                        Call DispMessage_Error_NoResponse()
                        Exit Do
                    End If

                Case Else

            End Select
        Loop Until (response = EnumCOMM_RESPONSE.COMM_RES_OK)

        ' --- ログファイル情報取得 ---
        ' ログファイルがあれば読込
        If PsInfo.LogFileCount > 0 Then

            ' ログファイル数分繰り返し
            For i = 1 To PsInfo.LogFileCount

                ' The retry count restarts for every file, and this loop calls no DoEvents, so the
                ' window does not repaint while the headers are read.
                RetryCount = 0

                ' ログファイル情報取得
                Do
                    sMessage = ""
                    ' The file number sent is 1-based, while the slot filled is i - 1.
                    response = Comm_RLF(i, sMessage)
                    Select Case response

                        Case Is <> EnumCOMM_RESPONSE.COMM_RES_OK
                            ' リトライ確認
                            RetryCount += 1S
                            If RetryCount >= RETRY_MAX Then
                                ' After three failed replies the file keeps its earlier values and
                                ' next file is read.
                                Exit Do
                            End If

                        Case EnumCOMM_RESPONSE.COMM_RES_OK
                            istr = sMessage.Split(","c)
                            With PsInfo.LogFileInfo(i - 1)
                                ' This date field is twelve digits with a two-digit year:
                                ' characters 0 to 1 hold yy, which becomes 2000 + yy, then month,
                                ' day, hour, minute and second follow as pairs.
                                lYear = CInt(CDbl(istr(2).Substring(0, 2)) + 2000)
                                lMonth = CInt(istr(2).Substring(2, 2))
                                lDay = CInt(istr(2).Substring(4, 2))
                                lHour = CInt(istr(2).Substring(6, 2))
                                lMinute = CInt(istr(2).Substring(8, 2))
                                lSecond = CInt(istr(2).Substring(10, 2))

                                .LogFileData.StartDateTime = New Date(lYear, lMonth, lDay, lHour, lMinute, lSecond)
                                .LogFileData.LogInterval = CInt(istr(3))
                                ' Here K is read from five characters, also as thousandths: 01250
                                ' gives 1.25. The record count that follows comes from the first
                                ' five characters of field 5.
                                .LogFileData.K_Value = CSng(istr(4).Substring(0, 5)) / 1000.0F
                                .LogFileData.LogDataCount = CLng(istr(5).Substring(0, 5))
                                ' The end time is the time of the last record: start plus interval
                                ' × (count − 1). With a 60-second interval and 100 records that is
                                ' 5940 seconds after the start. With a count of 0 it falls one
                                ' interval before the start, which Disp_DsInfo hides by blanking
                                ' the end time.
                                .LogFileData.EndDateTime = .LogFileData.StartDateTime.AddSeconds(.LogFileData.LogInterval * (.LogFileData.LogDataCount - 1))
                            End With

                        Case Else

                    End Select
                Loop Until (response = EnumCOMM_RESPONSE.COMM_RES_OK)

            Next

            ' ログファイルがあればログファイル消去可能
            BtnLogErase.Enabled = True

        End If

        ' Display
        Call Disp_DsInfo()

        ' USBデバイスクローズ
Cancel_GetInfo:
        ' On the early GoTo paths Disp_DsInfo is skipped, so the labels stay as Disp_DsInfo_Clear
        ' left them.
        Call Usb_DeviceClose()

        ' ボタン設定
        BtnGetInfo.Enabled = True
        BtnExit.Enabled = True
        BtnUSB.Enabled = True
        BtnVersion.Enabled = True
        BtnFileManage.Enabled = True
        BtnSetClock.Enabled = True

    End Sub

    ''' <summary>
    ''' ログファイル消去処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnLogErase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLogErase.Click

        ' Asks for confirmation, then sends the erase request Comm_ELF under the same retry rule
        ' and reports its status. Afterwards it re-reads the device by calling BtnGetInfo_Click.
        Dim response As EnumCOMM_RESPONSE                   ' 通信結果
        Dim sMessage As String
        Dim nStatus As Integer

        ' メッセージ表示中止
        If DispMessage_Query_LogFileErase() = vbNo Then
            Exit Sub
        End If

        ' メッセージ表示
        PnlMessage.Visible = True
        PnlMessage.BringToFront()

        ' ボタン設定
        BtnGetInfo.Enabled = False
        BtnExit.Enabled = False
        BtnUSB.Enabled = False
        BtnVersion.Enabled = False
        BtnGetLogData.Enabled = False
        BtnSetClock.Enabled = False

        ' 関連データ表示クリア
        Call Disp_DsInfo_Clear()

        ' ボタン設定
        BtnLogErase.Enabled = False

        ' USBデバイス存在チェック
        If Usb_GetDeviceCount() = 0 Then
            Call DispMessage_Error_UsbDeviceNone()
            GoTo Cancel_LogErase
        End If

        ' USBデバイスオープン
        If Usb_DeviceOpen(enumUSB_OPENTYPE.USB_OPEN_DESCRIPTION, USB_DEVICE_NAME) <> 0 Then
            Call DispMessage_Error_UsbDeviceNone()
            GoTo Cancel_LogErase
        End If

        ' 通信設定
        If Usb_SetConfig(enumUSB_CONFIG_BAUDRATE.BAUD_38400, enumUSB_CONFIG_PARITY.PARITY_NONE, enumUSB_CONFIG_DATA_BITS.DATA_8, enumUSB_CONFIG_STOP_BITS.STOP_1) <> 0 Then
            Call DispMessage_Error_NoResponse()
            GoTo Cancel_LogErase
        End If

        ' ログファイル消去
        RetryCount = 0
        Do
            ' DoEvents
            Application.DoEvents()

            sMessage = ""
            response = Comm_ELF(sMessage)
            Select Case response

                Case Is <> EnumCOMM_RESPONSE.COMM_RES_OK
                    ' リトライ確認
                    RetryCount += 1S
                    If RetryCount >= RETRY_MAX Then
                        Call DispMessage_Error_NoResponse()
                        Exit Do
                    End If

                Case EnumCOMM_RESPONSE.COMM_RES_OK
                    ' Same status rule as elsewhere: second character of the first field, 0 for
                    ' done, 4 for failure, other digits silent.
                    nStatus = CInt(sMessage.Split(","c)(0).Substring(1, 1))
                    Select Case nStatus

                        Case 0
                            ' 消去完了

                            ' メッセージ表示
                            Call DispMessage_Finish_LogFileErase()

                        Case 4
                            ' 消去失敗
                            Call DispMessage_Error_LogFileErase()

                        Case Else
                            ' 未定義
                    End Select

                Case Else

            End Select
        Loop Until (response = EnumCOMM_RESPONSE.COMM_RES_OK)

        ' 再読込
        Call Usb_DeviceClose()
        ' The device is closed first because BtnGetInfo_Click opens it again on its own. That
        ' handler also enables BtnLogErase only when files remain. Control then falls into
        ' Cancel_LogErase, so the message panel is hidden only after the re-read finishes.
        Call BtnGetInfo_Click(sender, e)

Cancel_LogErase:
        ' メッセージ表示しない
        PnlMessage.Visible = False

        ' USBデバイスクローズ
        Call Usb_DeviceClose()

        ' ボタン設定
        BtnGetInfo.Enabled = True
        BtnExit.Enabled = True
        BtnUSB.Enabled = True
        BtnVersion.Enabled = True
        BtnSetClock.Enabled = True

    End Sub

    ''' <summary>
    ''' cs-1に時刻転送
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnSetClock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetClock.Click

        ' Sends the clock-set request Comm_WCL and reports its status. It then reads the clock
        ' back with Comm_RCL so that PsInfo.Clock shows the device's value after the change.
        Dim response As EnumCOMM_RESPONSE                   ' 通信結果
        Dim sMessage As String
        Dim nStatus As Integer
        Dim istr() As String                                ' 文字列取得用配列
        Dim lYear As Integer
        Dim lMonth As Integer
        Dim lDay As Integer
        Dim lHour As Integer
        Dim lMinute As Integer
        Dim lSecond As Integer

        ' ボタン設定
        BtnExit.Enabled = False
        BtnUSB.Enabled = False
        BtnVersion.Enabled = False
        BtnGetInfo.Enabled = False
        BtnLogErase.Enabled = False
        BtnGetLogData.Enabled = False
        BtnFileManage.Enabled = False
        BtnSetClock.Enabled = False

        ' USBデバイス存在チェック
        If Usb_GetDeviceCount() = 0 Then
            Call DispMessage_Error_UsbDeviceNone()
            GoTo Cancel_SetClock
        End If

        ' USBデバイスオープン
        If Usb_DeviceOpen(enumUSB_OPENTYPE.USB_OPEN_DESCRIPTION, USB_DEVICE_NAME) <> 0 Then
            Call DispMessage_Error_UsbDeviceNone()
            GoTo Cancel_SetClock
        End If

        ' 通信設定
        If Usb_SetConfig(enumUSB_CONFIG_BAUDRATE.BAUD_38400, enumUSB_CONFIG_PARITY.PARITY_NONE, enumUSB_CONFIG_DATA_BITS.DATA_8, enumUSB_CONFIG_STOP_BITS.STOP_1) <> 0 Then
            Call DispMessage_Error_NoResponse()
            GoTo Cancel_SetClock
        End If

        RetryCount = 0
        Do
            ' DoEvents
            Application.DoEvents()

            sMessage = ""
            response = Comm_WCL(sMessage)
            Select Case response

                Case Is <> EnumCOMM_RESPONSE.COMM_RES_OK
                    ' リトライ確認
                    RetryCount += 1S
                    If RetryCount >= RETRY_MAX Then
                        Call DispMessage_Error_NoResponse()
                        Exit Do
                    End If

                Case EnumCOMM_RESPONSE.COMM_RES_OK
                    nStatus = CInt(sMessage.Split(","c)(0).Substring(1, 1))
                    Select Case nStatus

                        Case 0
                            ' 完了
                            Call DispMessage_Finish_SetClock()

                        Case 4
                            ' 失敗
                            Call DispMessage_Error_SetClock()
                        Case Else
                    End Select

                Case Else

            End Select
        Loop Until (response = EnumCOMM_RESPONSE.COMM_RES_OK)

        Do
            ' DoEvents
            Application.DoEvents()

            sMessage = ""
            ' RetryCount is not reset after the set loop, so failures there count toward this
            ' read-back loop as well; the reply format is the fourteen-digit clock field read in
            ' BtnGetInfo_Click.
            response = Comm_RCL(sMessage)
            Select Case response
                Case EnumCOMM_RESPONSE.COMM_RES_OK
                    istr = sMessage.Split(","c)
                    nStatus = CInt(istr(0).Substring(1, 1))
                    lYear = CInt(istr(1).Substring(0, 4))
                    lMonth = CInt(istr(1).Substring(4, 2))
                    lDay = CInt(istr(1).Substring(6, 2))
                    lHour = CInt(istr(1).Substring(8, 2))
                    lMinute = CInt(istr(1).Substring(10, 2))
                    lSecond = CInt(istr(1).Substring(12, 2))
                    PsInfo.Clock = (New Date(lYear, lMonth, lDay, lHour, lMinute, lSecond)).ToString(CLOCK_DATETIME_FORMAT)

                Case Is <> EnumCOMM_RESPONSE.COMM_RES_OK
                    ' リトライ確認
                    RetryCount += 1S
                    If RetryCount >= RETRY_MAX Then
                        Call DispMessage_Error_NoResponse()
                        Exit Do
                    End If

                Case Else

            End Select
        Loop Until (response = EnumCOMM_RESPONSE.COMM_RES_OK)

        ' 画面表示
        Call Disp_DsInfo()

        ' ファイルがあればログファイル消去可能
        If PsInfo.LogFileCount > 0 Then
            BtnLogErase.Enabled = True
        End If

Cancel_SetClock:
        ' メッセージ表示しない
        PnlMessage.Visible = False

        ' USBデバイスクローズ
        Call Usb_DeviceClose()

        ' ボタン設定
        BtnGetInfo.Enabled = True
        BtnExit.Enabled = True
        BtnUSB.Enabled = True
        BtnVersion.Enabled = True
        BtnFileManage.Enabled = True
        BtnSetClock.Enabled = True

    End Sub

    ''' <summary>
    ''' cs-1本体ログデータ取得
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnGetLogData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGetLogData.Click

        ' ボタン設定
        BtnExit.Enabled = False
        BtnUSB.Enabled = False
        BtnVersion.Enabled = False
        BtnGetInfo.Enabled = False
        BtnLogErase.Enabled = False
        BtnFileManage.Enabled = False
        BtnSetClock.Enabled = False

        If LogDataGetFlag = True Then
            ' 実行中
            Call Get_LogData_UserStop()
            BtnGetLogData.Text = LABEL_GET_LOGDATA_START
        Else
            BtnGetLogData.Text = LABEL_GET_LOGDATA_STOP
            ' The text is switched to the stop label first; BtnGetLogData_TextChanged turns that
            ' into the stop image.
            If Get_LogData_Start() = EnumCOMM_RESPONSE.COMM_RES_OK Then
                ' 成功
                BtnGetLogData.Text = LABEL_GET_LOGDATA_START
                BtnExit.Enabled = True
                BtnUSB.Enabled = True
                BtnVersion.Enabled = True
                BtnGetInfo.Enabled = True
                BtnLogErase.Enabled = True
                BtnFileManage.Enabled = True

                ' ログデータ確認画面表示
                FrmLogData.ShowDialog()
                FrmLogData.Dispose()

            Else
                ' 失敗
                BtnGetLogData.Text = LABEL_GET_LOGDATA_START
            End If
        End If

        ' ボタン設定
        BtnExit.Enabled = True
        BtnUSB.Enabled = True
        BtnVersion.Enabled = True
        BtnGetInfo.Enabled = True
        BtnLogErase.Enabled = True
        BtnFileManage.Enabled = True
        BtnSetClock.Enabled = True

    End Sub

    ''' <summary>
    ''' クリックされたら本体情報を表示する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub LogDataFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblLogDataCount_5.Click, LblLogDataCount_4.Click, LblLogDataCount_3.Click, LblLogDataCount_2.Click, LblLogDataCount_1.Click, LblEndDateTime_5.Click, LblEndDateTime_4.Click, LblEndDateTime_3.Click, LblEndDateTime_2.Click, LblEndDateTime_1.Click, LblStartDateTime_5.Click, LblStartDateTime_4.Click, LblStartDateTime_3.Click, LblStartDateTime_2.Click, LblStartDateTime_1.Click, LblLogFileNo_5.Click, LblLogFileNo_4.Click, LblLogFileNo_3.Click, LblLogFileNo_2.Click, LblLogFileNo_1.Click, LblLogDataCount_10.Click, LblEndDateTime_10.Click, LblStartDateTime_10.Click, LblLogFileNo_10.Click, LblLogDataCount_9.Click, LblEndDateTime_9.Click, LblStartDateTime_9.Click, LblLogFileNo_9.Click, LblLogDataCount_8.Click, LblEndDateTime_8.Click, LblStartDateTime_8.Click, LblLogFileNo_8.Click, LblLogDataCount_7.Click, LblEndDateTime_7.Click, LblStartDateTime_7.Click, LblLogFileNo_7.Click, LblLogDataCount_6.Click, LblEndDateTime_6.Click, LblStartDateTime_6.Click, LblLogFileNo_6.Click

        Dim ci As Integer
        Dim lbl As Label

        ' ログ番号の処理
        lbl = DirectCast(sender, Label)
        ' The row number is the last character of the label name, so LblLogFileNo_10 ends in 0 and
        ' is mapped to row 10. A click on a row above LogFileCount changes nothing, and the
        ' download button stays as it was.
        ci = CInt(lbl.Name.Substring(Len(lbl.Name) - 1, 1))
        If ci = 0 Then
            ci = 10
        End If

        ' 情報表示以外は下記処理しない
        ' ログファイルが存在する処理
        If ci <= PsInfo.LogFileCount Then
            ' ci is reused as the loop variable once its value is kept in LogFileSelect. Rows that
            ' hold a file are reset to black on white and empty rows to the control color, then
            ' the chosen row is drawn white on blue.
            LogFileSelect = ci

            ' ログファイル情報非選択
            For ci = 1 To PsInfo.LogFileCount
                LblLogFileNo(CShort(ci)).BackColor = Color.White
                LblStartDateTime(CShort(ci)).BackColor = Color.White
                LblEndDateTime(CShort(ci)).BackColor = Color.White
                LblLogDataCount(CShort(ci)).BackColor = Color.White

                LblLogFileNo(CShort(ci)).ForeColor = Color.Black
                LblStartDateTime(CShort(ci)).ForeColor = Color.Black
                LblEndDateTime(CShort(ci)).ForeColor = Color.Black
                LblLogDataCount(CShort(ci)).ForeColor = Color.Black
            Next

            ' ログファイル情報非選択
            For ci = PsInfo.LogFileCount + 1 To 10
                LblLogFileNo(CShort(ci)).BackColor = SystemColors.Control
                LblStartDateTime(CShort(ci)).BackColor = SystemColors.Control
                LblEndDateTime(CShort(ci)).BackColor = SystemColors.Control
                LblLogDataCount(CShort(ci)).BackColor = SystemColors.Control

                LblLogFileNo(CShort(ci)).ForeColor = Color.Black
                LblStartDateTime(CShort(ci)).ForeColor = Color.Black
                LblEndDateTime(CShort(ci)).ForeColor = Color.Black
                LblLogDataCount(CShort(ci)).ForeColor = Color.Black
            Next

            LblLogFileNo(CShort(LogFileSelect)).BackColor = Color.Blue
            LblStartDateTime(CShort(LogFileSelect)).BackColor = Color.Blue
            LblEndDateTime(CShort(LogFileSelect)).BackColor = Color.Blue
            LblLogDataCount(CShort(LogFileSelect)).BackColor = Color.Blue
            LblLogFileNo(CShort(LogFileSelect)).ForeColor = Color.White
            LblStartDateTime(CShort(LogFileSelect)).ForeColor = Color.White
            LblEndDateTime(CShort(LogFileSelect)).ForeColor = Color.White
            LblLogDataCount(CShort(LogFileSelect)).ForeColor = Color.White

            ' LogFileInfo, declared outside this class, takes the chosen entry; Get_LogData_Start
            ' and SetLogData read the start time, interval and record count from it.
            LogFileInfo = PsInfo.LogFileInfo(LogFileSelect - 1)

            ' One slot per record, upper bound count − 1; a count of 0 gives an upper bound of −1,
            ' which is an empty array.
            ReDim MeasureData(CInt(LogFileInfo.LogFileData.LogDataCount - 1))

            ' 選択されてることが確認されたら取得開始ボタンを押せる
            BtnGetLogData.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' 本体情報消去
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Disp_DsInfo_Clear()
        ' Resets PsInfo's version, file count, interval and clock and blanks all ten rows in the
        ' default colors. K_Value is kept in PsInfo, though its label is blanked. With
        ' LogFileCount at 0, a later Disp_DsInfo draws no rows until a read sets the count.
        Dim ci As Integer

        PsInfo.Version = ""                                 ' CS-DSPバージョン
        PsInfo.LogFileCount = 0                             ' CS-DSPログファイル数
        PsInfo.LogInterval = 0                              ' ロギング間隔(秒)
        PsInfo.Clock = ""

        LblVersion.Text = ""
        LblLogFileCount.Text = ""
        LblLogInterval.Text = ""
        LblKvalue.Text = ""
        LblClock.Text = ""
        For ci = 1 To 10
            LblLogFileNo(CShort(ci)).Text = ""
            LblStartDateTime(CShort(ci)).Text = ""
            LblEndDateTime(CShort(ci)).Text = ""
            LblLogDataCount(CShort(ci)).Text = ""

            LblLogFileNo(CShort(ci)).ForeColor = SystemColors.ControlText
            LblStartDateTime(CShort(ci)).ForeColor = SystemColors.ControlText
            LblEndDateTime(CShort(ci)).ForeColor = SystemColors.ControlText
            LblLogDataCount(CShort(ci)).ForeColor = SystemColors.ControlText

            LblLogFileNo(CShort(ci)).BackColor = SystemColors.Control
            LblStartDateTime(CShort(ci)).BackColor = SystemColors.Control
            LblEndDateTime(CShort(ci)).BackColor = SystemColors.Control
            LblLogDataCount(CShort(ci)).BackColor = SystemColors.Control
        Next

    End Sub

    ''' <summary>
    ''' 本体情報表示
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Disp_DsInfo()
        ' Draws the four header values only when Version is not empty. It draws rows 1 to
        ' LogFileCount from LogFileInfo(row − 1) and leaves rows above the count as they were.
        Dim ci As Integer

        LblVersion.Text = PsInfo.Version
        If PsInfo.Version <> "" Then
            LblLogFileCount.Text = PsInfo.LogFileCount.ToString
            LblLogInterval.Text = PsInfo.LogInterval.ToString
            LblKvalue.Text = PsInfo.K_Value.ToString(K_VALUE_FORMAT)
            LblClock.Text = PsInfo.Clock
        End If
        For ci = 1 To PsInfo.LogFileCount
            LblLogFileNo(CShort(ci)).Text = ci.ToString
            With PsInfo.LogFileInfo(ci - 1)
                LblStartDateTime(CShort(ci)).Text = .LogFileData.StartDateTime.ToString(LOGFILE_DATETIME_FORMAT)
                ' An end time is shown only when the file has records, since with 0 records the
                ' computed end lies before the start.
                If .LogFileData.LogDataCount > 0 Then
                    LblEndDateTime(CShort(ci)).Text = .LogFileData.EndDateTime.ToString(LOGFILE_DATETIME_FORMAT)
                Else
                    LblEndDateTime(CShort(ci)).Text = ""
                End If
                LblLogDataCount(CShort(ci)).Text = (.LogFileData.LogDataCount.ToString)
            End With
            LblLogFileNo(CShort(ci)).ForeColor = Color.Black
            LblStartDateTime(CShort(ci)).ForeColor = Color.Black
            LblEndDateTime(CShort(ci)).ForeColor = Color.Black
            LblLogDataCount(CShort(ci)).ForeColor = Color.Black

            LblLogFileNo(CShort(ci)).BackColor = Color.White
            LblStartDateTime(CShort(ci)).BackColor = Color.White
            LblEndDateTime(CShort(ci)).BackColor = Color.White
            LblLogDataCount(CShort(ci)).BackColor = Color.White
        Next

    End Sub

    ''' <summary>
    ''' ログデータ取得開始処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Get_LogData_Start() As EnumCOMM_RESPONSE

        ' Downloads the chosen file's records. It sets LogDataGetFlag, opens the device, shows the
        ' progress panel with TmrTick running, and sends Comm_RLG for LogFileSelect. It then
        ' checks the status and parses the reply with SetLogData. Every path, success included,
        ' leaves through COMM_ERROR, and the returned response is what the caller tests against
        ' COMM_RES_OK.
        Dim response As EnumCOMM_RESPONSE                   ' 通信結果
        Dim nStatus As Integer

        ' 開始
        LogDataGetFlag = True

        ' USBデバイス確認
        If Usb_GetDeviceCount() = 0 Then
            ' デバイス未検出
            Call DispMessage_Error_UsbDeviceNone()
            response = EnumCOMM_RESPONSE.COMM_RES_ERROR_NOTACCEPT
            GoTo COMM_ERROR
        End If

        ' オーブン（COMM-01）
        If (Usb_DeviceOpen(enumUSB_OPENTYPE.USB_OPEN_DESCRIPTION, USB_DEVICE_NAME) <> 0) Then
            ' デバイス未検出
            Call DispMessage_Error_UsbDeviceNone()
            response = EnumCOMM_RESPONSE.COMM_RES_ERROR_NOTACCEPT
            GoTo COMM_ERROR
        End If

        ' クライアント設定
        If Usb_SetConfig(enumUSB_CONFIG_BAUDRATE.BAUD_38400, enumUSB_CONFIG_PARITY.PARITY_NONE, enumUSB_CONFIG_DATA_BITS.DATA_8, enumUSB_CONFIG_STOP_BITS.STOP_1) <> 0 Then
            ' デバイス未検出
            Call DispMessage_Error_NoResponse()
            response = EnumCOMM_RESPONSE.COMM_RES_ERROR_NOTACCEPT
            GoTo COMM_ERROR
        End If

        ' Progress表示
        With PnlProgress
            ' LogDataGetCount feeds Disp_Progress on each timer tick; the bar's maximum is the
            ' chosen file's record count.
            LogDataGetCount = 0
            LblMessage.Text = "ログデータを取得中・・・"
            PrgDataGetCount.Maximum = CInt(PsInfo.LogFileInfo(LogFileSelect - 1).LogFileData.LogDataCount)
            .Visible = True
            TmrTick.Start()
            .BringToFront()

            response = Comm_RLG(LogFileSelect, LogReceiveData)
            Select Case response

                Case EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
                    ' リトライ不可能（エラー）
                    Call DispMessage_Error_CommTimeout()
                    ' Timeout, not-accepted and any other failed reply all go through
                    ' Get_LogData_ErrorStop, which sends the stop code, drains input, hides the
                    ' panel and closes the device.
                    Call Get_LogData_ErrorStop()
                    BtnGetLogData.Text = LABEL_GET_LOGDATA_START
                    GoTo COMM_ERROR

                Case EnumCOMM_RESPONSE.COMM_RES_ERROR_NOTACCEPT
                    ' エラー発生
                    Call DispMessage_Error_CommIo()
                    Call Get_LogData_ErrorStop()
                    BtnGetLogData.Text = LABEL_GET_LOGDATA_START
                    GoTo COMM_ERROR

                Case EnumCOMM_RESPONSE.COMM_RES_OK
                    ' SNDで実行可能かの結果が返る
                    ' STXで発生したエラーは含まれない
                    nStatus = CInt(LogReceiveData.Split(","c)(0).Substring(1, 1))
                    Select Case nStatus
                        Case 0
                            PrgDataGetCount.Value = CInt(PsInfo.LogFileInfo(LogFileSelect - 1).LogFileData.LogDataCount)
                        Case 4
                            ' 実行エラー
                            TmrTick.Stop()
                            .Visible = False
                            Call DispMessage_Error_GetLog()
                            BtnGetLogData.Text = LABEL_GET_LOGDATA_START
                            ' The value returned here is the status 4 cast to EnumCOMM_RESPONSE,
                            ' and the caller compares it only with COMM_RES_OK.
                            response = CType(nStatus, EnumCOMM_RESPONSE)
                            GoTo COMM_ERROR
                    End Select
                Case Else
                    Call Get_LogData_ErrorStop()
                    BtnGetLogData.Text = LABEL_GET_LOGDATA_START
                    GoTo COMM_ERROR
            End Select

            ' データ処理
            LblMessage.Text = "データ処理中・・・"
            LblMessage.Update()
            Application.DoEvents()

            ' The maximum is set again from LogFileInfo, which LogDataFile_Click took from the
            ' same PsInfo entry, so SetLogData's per-record progress stays within it.
            PrgDataGetCount.Maximum = CInt(LogFileInfo.LogFileData.LogDataCount)
            ' SetLogData gives 0 or -1, cast to the enum; that value is returned unless one of the
            ' two checks below replaces it.
            response = CType(SetLogData(LogReceiveData), EnumCOMM_RESPONSE)

            TmrTick.Stop()

            .Visible = False

            ' A stop click during the parse has cleared LogDataGetFlag: the download is cancelled.
            If Not LogDataGetFlag Then
                response = EnumCOMM_RESPONSE.COMM_RES_CANCEL
                GoTo COMM_ERROR
            End If

            ' データセットにエラーが起きた場合
            If response = EnumCOMM_RESPONSE.COMM_RES_CANCEL Then
                ' Only a parse result equal to COMM_RES_CANCEL is reported, as a data error
                ' returned as COMM_RES_ERROR_DATA; any other result passes through unchanged.
                Call DispMessage_Error_LogData()
                response = EnumCOMM_RESPONSE.COMM_RES_ERROR_DATA
                GoTo COMM_ERROR
            End If

        End With

        ' USB開放
COMM_ERROR:
        ' Every exit passes here, so the timer is stopped, the device closed and LogDataGetFlag
        ' cleared whichever path was taken.
        TmrTick.Stop()

        Usb_DeviceClose()
        LogDataGetFlag = False

        ' 開始完了
        Get_LogData_Start = response

    End Function

    ''' <summary>
    ''' ログデータ取得中止（ユーザー中止）
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Get_LogData_UserStop()

        ' 取得中止・無応答の場合のストップ
        LblMessage.Text = "取り込みを中止しています・・・"
        ' Refresh repaints the label at once instead of waiting for the message loop, since the
        ' draining below holds the thread.
        LblMessage.Refresh()

        ' Clearing LogDataGetFlag inside Get_LogData_ErrorStop is what ends the SetLogData loop
        ' and makes Get_LogData_Start return COMM_RES_CANCEL.
        Call Get_LogData_ErrorStop()

        Call DispMessage_Info_LogGetStop()
        Exit Sub

    End Sub

    ''' <summary>
    ''' ログデータ取得中止（通信無応答）
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Get_LogData_ErrorStop()
        Dim s As String                     ' 受信データ
        Dim ret As Integer                  ' 受信処理結果

        ' 中止コードを送信し、中止フラグを立てる
        Usb.Send(ChrW(NAK))
        CommCancelFlag = True

        ' Revieve Flag
        LogDataGetFlag = False

        ' 受信データがなくなるまで受信する
        Do
            s = ""
            ret = Usb.Receive(s)
        Loop While (ret > 0)

        ' 変数処理・エラーストップ表示
        PnlProgress.Visible = False
        Usb.DeviceClose()

    End Sub

    ''' <summary>
    ''' ログデータセット処理（データを配列にセットする)
    ''' </summary>
    ''' <param name="dt"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SetLogData(ByVal dt As String) As Integer

        ' Parses the download reply into MeasureData and returns 0, or -1 when any conversion or
        ' index fails inside the Try. Field 0 is the status field. After it come triples of Co2,
        ' Temp and Humi values, and the final field carries four extra trailing characters that
        ' are cut off first.
        Dim ci, last As Integer
        Dim id As Date
        Dim str() As String

        ' Record times start at the file's start time and step by its interval, so record n is
        ' stamped start + n × interval.
        id = New Date(LogFileInfo.LogFileData.StartDateTime.Ticks)

        ' STXに乗せられたログデータの切断
        str = dt.Split(","c)
        last = UBound(str)
        str(last) = str(last).Substring(0, Len(str(last)) - 4)
        Try
            ' The loop bound is last / 3 − 1, rounded by CInt. With two records the fields are the
            ' status plus six values, so last = 6 and ci runs from 0 to 1. Record ci reads indices
            ' 3ci + 1 to 3ci + 3.
            LogDataGetCount = 0

            ' ログデータ数だけ繰り返す
            For ci = 0 To CInt(last / 3 - 1)
                ' Lets the stop click and the progress timer run during a long parse; a stop ends it.
                Application.DoEvents()
                If Not LogDataGetFlag Then Exit For
                LogDataGetCount += 1

                ' A reply with more records than MeasureData has slots throws here and the Catch
                ' returns -1.
                With MeasureData(ci)
                    .MeasureDateTime = id
                    .Co2 = CInt(str((ci * 3) + 1))
                    ' Temp and Humi arrive as tenths: 235 becomes 23.5.
                    .Temp = CSng(str((ci * 3) + 2)) / 10
                    .Humi = CSng(str((ci * 3) + 3)) / 10
                    id = id.AddSeconds(LogFileInfo.LogFileData.LogInterval)
                    PrgDataGetCount.Value = LogDataGetCount
                End With
            Next
            Application.DoEvents()
            ' 0 is returned also when a stop ended the loop early; Get_LogData_Start tells that
            ' case apart by LogDataGetFlag.
            SetLogData = 0

        Catch ex As Exception
            SetLogData = -1

        End Try

    End Function

    ''' <summary>
    ''' ラベル名で指定して戻す
    ''' </summary>
    ''' <param name="Index"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function LblLogFileNo(ByVal Index As Short) As Label

        ' Finds row Index of the file-number column, LblLogFileNo_1 to LblLogFileNo_10, through
        ' FindControlByFieldNames. A name that matches no member yields Nothing, and using that
        ' result then throws NullReferenceException.
        Dim str As String

        str = "LblLogFileNo_" & Index.ToString
        LblLogFileNo = CType(FindControlByFieldNames(str), System.Windows.Forms.Label)

    End Function

    ''' <summary>
    ''' ラベル名で指定して戻す
    ''' </summary>
    ''' <param name="Index"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function LblStartDateTime(ByVal Index As Short) As Label

        ' Same name lookup for the start-time column.
        Dim str As String

        str = "LblStartDateTime_" & Index.ToString
        LblStartDateTime = CType(FindControlByFieldNames(str), System.Windows.Forms.Label)

    End Function

    ''' <summary>
    ''' ラベル名で指定して戻す
    ''' </summary>
    ''' <param name="Index"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function LblEndDateTime(ByVal Index As Short) As Label

        ' Same name lookup for the end-time column.
        Dim str As String

        str = "LblEndDateTime_" & Index.ToString
        LblEndDateTime = CType(FindControlByFieldNames(str), System.Windows.Forms.Label)

    End Function
    ''' <summary>
    ''' ラベル名で指定して戻す
    ''' </summary>
    ''' <param name="Index"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function LblLogDataCount(ByVal Index As Short) As Label

        ' Same name lookup for the record-count column.
        Dim str As String

        str = "LblLogDataCount_" & Index.ToString
        LblLogDataCount = CType(FindControlByFieldNames(str), System.Windows.Forms.Label)

    End Function
    ''' <summary>
    ''' コントロール名で指定してオブジェクトを戻す
    ''' </summary>
    ''' <param name="name"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindControlByFieldNames(ByVal name As String) As Object

        ' Looks up a member of this form's own class by exact name with reflection: properties
        ' first, then fields, public or not, instance only and declared on this class. Visual
        ' Basic exposes controls declared WithEvents as properties, so designer labels are found
        ' in the first step.
        Dim t As Type = Me.GetType()

        ' まず、プロパティを探す
        Dim p As System.Reflection.PropertyInfo = _
             t.GetProperty(name, System.Reflection.BindingFlags.NonPublic Or _
                System.Reflection.BindingFlags.Public Or _
                System.Reflection.BindingFlags.Instance Or _
                System.Reflection.BindingFlags.DeclaredOnly)

        If Not p Is Nothing Then
            'プロパティが見つかった時
            Return p.GetValue(Me, Nothing)
        Else
            'プロパティが見つからない時、フィールドを探す
            Dim fi As System.Reflection.FieldInfo = _
                 t.GetField(name, System.Reflection.BindingFlags.NonPublic Or _
                    System.Reflection.BindingFlags.Public Or _
                    System.Reflection.BindingFlags.Instance Or _
                    System.Reflection.BindingFlags.DeclaredOnly)

            If Not fi Is Nothing Then
                'フィールドが見つかった時
                Return fi.GetValue(Me)
            Else
                '見つからない時、Nothing
                Return Nothing
            End If
        End If

    End Function

    ''' <summary>
    ''' 使用不可の時使用不可表示
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnExit_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnExit.EnabledChanged
        ' Each caption label follows its button's Enabled state, so every place that disables a
        ' button greys its caption too.
        LblExitTitle.Enabled = BtnExit.Enabled
    End Sub

    ''' <summary>
    ''' 使用不可の時使用不可表示
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnUSB_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnUSB.EnabledChanged
        LblUsbTitle.Enabled = BtnUSB.Enabled
    End Sub

    ''' <summary>
    ''' 使用不可の時使用不可表示
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnVersion_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnVersion.EnabledChanged
        LblVersionTitle.Enabled = BtnVersion.Enabled
    End Sub

    ''' <summary>
    ''' 使用不可の時使用不可表示
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnFileManage_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnFileManage.EnabledChanged
        LblFileManageTitle.Enabled = BtnFileManage.Enabled
    End Sub

    ''' <summary>
    ''' 取得開始と取得中止でボタンを入れ替える
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnGetLogData_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles BtnGetLogData.TextChanged

        ' The image follows the text, so callers swap the icon just by setting
        ' LABEL_GET_LOGDATA_START or LABEL_GET_LOGDATA_STOP; any other text leaves the image as it
        ' is.
        Select Case BtnGetLogData.Text
            Case LABEL_GET_LOGDATA_START
                BtnGetLogData.Image = My.Resources.imgStart
            Case LABEL_GET_LOGDATA_STOP
                BtnGetLogData.Image = My.Resources.imgStop
            Case Else
                ' 何もしない
        End Select

    End Sub

    ''' <summary>
    ''' 現在、取り込んでいるデータ数を表示する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Disp_Progress()

        ' オーバーしないように最大値をチェックする
        If PrgDataGetCount.Maximum < LogDataGetCount Then
            ' Clamping keeps Value within the bar's range, since a ProgressBar throws for a Value
            ' above Maximum.
            LogDataGetCount = PrgDataGetCount.Maximum
        End If
        PrgDataGetCount.Value = LogDataGetCount
        ' Both numbers are padded to five characters: a count of 12 with a maximum of 100 shows "
        ' 12/  100".
        LblDataGetCount.Text = LogDataGetCount.ToString.PadLeft(5) & "/" & PrgDataGetCount.Maximum.ToString.PadLeft(5)

    End Sub

    ''' <summary>
    ''' ログデータ取り込みプログレスタイマー
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TmrTick_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmrTick.Tick
        ' 画面表示
        Disp_Progress()
    End Sub

    ''' <summary>
    ''' ログ間隔の変更(SpinButton)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub UdLogInterval_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles UdLogInterval.ValueChanged

        ' PsInfo.LogInterval follows the spin box at once, even before Set is clicked, until a
        ' device read overwrites it without updating the spin box.
        PsInfo.LogInterval = CInt(UdLogInterval.Value)

    End Sub

    ''' <summary>
    ''' Kの変更(SpinButton)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub UdKvalue_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles UdKvalue.ValueChanged

        ' K_Value follows the spin box the same way; the Single conversion may drop decimal digits
        ' the spin box holds.
        PsInfo.K_Value = CSng(UdKvalue.Value)

    End Sub
End Class
