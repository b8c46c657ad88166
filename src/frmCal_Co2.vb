''' <summary>
''' Runs a CO2 calibration dialog. The user starts a manual sampling loop that reads the sensor's
''' CO2 concentration over a USB serial link once a second and shows it, stops the loop with the
''' same button, then sends the standard-gas concentration to the device and records the outcome.
''' Sampling runs inside the click handler and pumps Application.DoEvents while it waits for
''' TmrMeasure ticks, so a second click re-enters the form and changes mySampleStatus; that field
''' and communication errors are what end the loop. A user stop unlocks the standard-gas button,
''' whose handler saves the setting, builds the same report in TxtPressCoefs and in FileSaveData,
''' and enables file save and OK. Operator names are loaded from OperatorInfo and written back to it
''' on OK.
''' </summary>
Public Class frmCal_Co2
    '/*---------------------------------------------------------------------------*/
    '/*                                                                           */
    '/*                               変数定義                                    */
    '/*                                                                           */
    '/*---------------------------------------------------------------------------*/
    Private Shared m_vb6FormDefInstance As frmCal_Co2
    ''' <summary>
    ''' True only while the DefInstance getter is running the constructor.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean

    Dim myFormLoadFlag As Boolean

    ''' <summary>
    ''' Refreshed from Usb_GetDeviceCount at the start of each sampling run and each standard-gas
    ''' send; zero aborts that run before any open.
    ''' </summary>
    Dim myUsbDeviceCount As Integer
    Dim mySampleTime As Integer             'サンプリング時間
    Dim mySampleTime_Limit As Integer       'サンプリング制限時間
    Dim mySampleTimeoutFlag As Boolean      'サンプリングタイムアウト
    ''' <summary>
    ''' State shared between the sampling loop and re-entrant clicks: NONE when idle, BUSY while the
    ''' loop runs, STOP when the user asks to stop, ERROR_STOP on a communication failure.
    ''' BtnStartStop_Click returns it to NONE after each run.
    ''' </summary>
    Dim mySampleStatus As EnumSampleStatus  'サンプリング状態

    Dim myMeasureCount As Integer           '測定カウンタ
    Dim myMeasureCount_Limit As Integer     '測定制限回数
    ''' <summary>
    ''' Set by TmrMeasure_Tick and cleared by the sampling loop after each wait, which paces the
    ''' loop to one CO2 read per tick.
    ''' </summary>
    Dim myMeasureFlag As Boolean            '測定中フラグ

    ''' <summary>
    ''' Holds the last RMC reply split on commas; Get_Co2 reads only elements 0 and 1.
    ''' </summary>
    Dim splitdt() As String                 '受信データ分割後データ

    ''' <summary>
    ''' CSV text built by the FileSave_* helpers and written whole by FileResult_DataSave. It gets
    ''' the same lines as TxtPressCoefs, except that the memo is quoted and there is no file-name
    ''' line.
    ''' </summary>
    Dim FileSaveData As String              '保存データ


    ''' <summary>
    ''' The setter replaces the cached form directly, so assigning Nothing makes the next Get build
    ''' a new one.
    ''' </summary>
    Public Shared Property DefInstance() As frmCal_Co2
        Get
            ' A new form is built when none exists or the last one was disposed. OK and Cancel
            ' close it and FrmMain disposes it, so each reopening starts with fresh sampling state.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmCal_Co2()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmCal_Co2)
            m_vb6FormDefInstance = Value
        End Set
    End Property

    '/*---------------------------------------------------------------------------*/
    '/*                                                                           */
    '/*                               標準イベント処理                            */
    '/*                                                                           */
    '/*---------------------------------------------------------------------------*/
    '***************************************************************************
    '*
    '* FUNCTION NAME : frmCal_Co2_Load()
    '*
    '* FUNCTIONS     : CO2校正画面ロード時の処理
    '*
    '* IN ARGS       : None
    '* RETURN VALUES : None
    '*
    '* NOTES         :
    '*
    '**************************************x*************************************
    Private Sub FrmCal_Co2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '操作者情報のコンボリスト作成
        Make_OperatorName_List()
        ' The list must be filled first so the saved last operator can be matched against its
        ' items.
        CboOperatorName.SelectedItem = OperatorInfo.LastOperator

        myFormLoadFlag = True
        ' Starting in NONE makes the first BtnStartStop click begin sampling rather than stop it.
        mySampleStatus = EnumSampleStatus.mcSAMPLE_NONE
        myFormLoadFlag = True
        Me.LblMeasureCo2.Text = ""
        ' The label prompts for a sample, and LblMeasureCo2 stays blank until the first successful
        ' read.
        MyDispMessage(EnumMSGID.MSGID_NO_SAMPLE)
        '前回設定値の表示
        Me.UdCo2StdGas.Value = SetData.Co2StdGas
    End Sub
    '***************************************************************************
    '*
    '* FUNCTION NAME : FrmCal_Press_KeyDown()
    '*
    '* FUNCTIONS     : KeyDownイベント処理　Enterキーが押された時の処理
    '*
    '* IN ARGS       : ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs
    '* RETURN VALUES : None
    '*
    '* NOTES         :
    '*
    '**************************************x*************************************
    Private Sub FrmCal_Press_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter behaves like Tab, moving forward, or backward when Shift is held; Handled keeps
        ' the key from reaching the focused control.
        If e.KeyCode = Keys.Enter Then
            ProcessTabKey(Not e.Shift)
            e.Handled = True
        End If
    End Sub

    '/*---------------------------------------------------------------------------*/
    '/*                                                                           */
    '/*                       サンプル取得イベントプロシージャ                    */
    '/*                                                                           */
    '/*---------------------------------------------------------------------------*/
    '***************************************************************************
    '*
    '* FUNCTION NAME : BtnStartStop_Click()
    '*
    '* FUNCTIONS     : 測定開始/停止ボタンクリック時の処理
    '*
    '* IN ARGS       : ByVal sender As System.Object, ByVal e As System.EventArgs
    '* RETURN VALUES : None
    '*
    '* NOTES         : 
    '*
    '**************************************x*************************************
    Private Sub BtnStartStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStartStop.Click
        ' One button starts and stops sampling. While the status is BUSY,
        ' OnePoint_ManualSamplingProc is still running further up the call stack and pumping
        ' DoEvents, so a click in that state arrives re-entrantly and only changes the status.
        Select Case mySampleStatus
            Case EnumSampleStatus.mcSAMPLE_NONE
                'サンプル採取
                If OnePoint_ManualSamplingProc() = True Then
                    ' Only a user stop enables BtnCalStdCo2Set, so a reading must have been
                    ' sampled and then stopped before the standard gas can be set.
                    Select Case mySampleStatus
                        Case EnumSampleStatus.mcSAMPLE_STOP
                            Me.LblMessage.Text = "サンプリングを停止しました。"
                            '校正ボタンをAbleにする
                            Me.BtnCalStdCo2Set.Enabled = True
                    End Select
                    ' Both branches reset the status to NONE so that the next click starts a fresh
                    ' run instead of stopping one.
                    mySampleStatus = EnumSampleStatus.mcSAMPLE_NONE
                Else
                    Me.LblMessage.Text = "サンプリング中にエラーが発生しました。"
                    mySampleStatus = EnumSampleStatus.mcSAMPLE_NONE
                End If
            ' Sets the flag that the running loop checks after its current read; the loop then
            ' ends and this click returns.
            Case EnumSampleStatus.mcSAMPLE_BUSY
                'サンプル採取中止
                Call OnePoint_SamplingStop()
            Case Else
                mySampleStatus = EnumSampleStatus.mcSAMPLE_NONE
        End Select
    End Sub
    '***************************************************************************
    '*
    '* FUNCTION NAME : BtnCalStdCo2Set_Click()
    '*
    '* FUNCTIONS     : CO2標準ガス濃度設定処理
    '*
    '* IN ARGS       : ByVal sender As System.Object, ByVal e As System.EventArgs
    '* RETURN VALUES : None
    '*
    '* NOTES         : 
    '*
    '**************************************x*************************************
    Private Sub BtnCalStdCo2Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCalStdCo2Set.Click
        Dim CalDsp As String
        Dim CalResult As Integer

        ' Set_Co2StdGas pumps DoEvents between retries. With these controls disabled, no click can
        ' re-enter the form while the command is being sent.
        GrpSample.Enabled = False
        GrpCoefs.Enabled = False
        GrpInfo.Enabled = False
        BtnFileSave.Enabled = False
        BtnOK.Enabled = False
        BtnCancel.Enabled = False

        'レジストリへ書き込み
        SetData.Co2StdGas = CInt(UdCo2StdGas.Value)
        ' The value is written to the registry before it is sent, so it is kept even if the device
        ' rejects it.
        Call Reg_Save_Co2StdGas()
        '校正結果表示クリア
        Call CalResult_Clear()
        '保存データクリア
        Call FileSave_Clear()
        '校正結果表示にヘッダーを追加
        Call CalResult_Header()
        '保存データにヘッダーを追加
        Call FileSave_Header()

        '現在の測定値追加
        CalDsp = String.Format("校正時測定値：{0}", Me.LblMeasureCo2.Text)
        ' The display and the file text get the same lines in the same order; the header, rebuilt
        ' above, repeats the date, the selected operator and the memo.
        Call CalResult_Add(CalDsp)
        Call FileSave_Add(CalDsp)
        '現在の基準ガス濃度追加
        CalDsp = String.Format("基準ガス濃度：{0}", SetData.Co2StdGas.ToString)
        Call CalResult_Add(CalDsp)
        Call FileSave_Add(CalDsp)
        Call CalResult_Add("")
        Call FileSave_Add("")

        ' Set_Co2StdGas returns 1 on success. Both 0 and an unresolved -1 fall into the NG branch.
        CalResult = Set_Co2StdGas()
        If CalResult = 1 Then
            ' After a successful set, Cancel stays disabled and OK, which also saves operator
            ' info, becomes the way out. After NG, Cancel is offered again.
            Me.BtnCancel.Enabled = False
            CalDsp = "設定OK"
        Else
            'Ableへ変更
            Me.BtnCancel.Enabled = True
            CalDsp = "設定NG"
        End If
        Call CalResult_Add(CalDsp)
        Call FileSave_Add(CalDsp)
        Call CalResult_Add("")
        Call FileSave_Add("")

        '校正データの保存可
        'Ableへ変更
        GrpSample.Enabled = True
        ' OK and file save are enabled whether the set succeeded or not, so either result can be
        ' saved. Cancel keeps the state chosen above.
        GrpCoefs.Enabled = True
        GrpInfo.Enabled = True
        BtnFileSave.Enabled = True
        BtnOK.Enabled = True
    End Sub

    '/*---------------------------------------------------------------------------*/
    '/*                                                                           */
    '/*                              校正情報保存イベントプロシージャ             */
    '/*                                                                           */
    '/*---------------------------------------------------------------------------*/
    '***************************************************************************
    '*
    '* FUNCTION NAME : BtnFileSave_Click()
    '*
    '* FUNCTIONS     : ファイル保存ボタンクリック時の処理
    '*
    '* IN ARGS       : ByVal sender As System.Object, ByVal e As System.EventArgs
    '* RETURN VALUES : None
    '*
    '* NOTES         :
    '*
    '**************************************x*************************************
    Private Sub BtnFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFileSave.Click
        ' The suggested name is CalCo2_ followed by a 14-digit local timestamp (year, month, day,
        ' hour, minute, second) and .csv, and the user can change it in the dialog.
        Dim FileName As String
        Dim FileResultSave As Integer

        'ファイル名生成
        FileName = "CalCo2_" & Now.ToString("yyyyMMddHHmmss") & ".csv"
        'データ保存
        FileResultSave = FileResult_DataSave(FileName)
        ' 0 means saved, 1 means the write threw, and 9 means the dialog was cancelled.
        Select Case FileResultSave
            Case 0
                DispMessage_Finish_CalData_FileSave()
            Case 1
                DispMessage_Error_FileSave()
            Case 9
                DispMessage_Cancel_FileSave()
        End Select
    End Sub

    '/*---------------------------------------------------------------------------*/
    '/*                                                                           */
    '/*                          ＯＫ，キャンセルボタンクリックイベントプロシージャ   */
    '/*                                                                           */
    '/*---------------------------------------------------------------------------*/
    '***************************************************************************
    '*
    '* FUNCTION NAME : BtnOK_Click()
    '*
    '* FUNCTIONS     : OKボタンクリック時の処理
    '*
    '* IN ARGS       : ByVal sender As System.Object, ByVal e As System.EventArgs
    '* RETURN VALUES : None
    '*
    '* NOTES         :
    '*
    '**************************************x*************************************
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        'レジストリへの書き込み(操作者情報)
        Call Update_OperatorInfo()

        'メインフォームに戻る
        Me.Close()
    End Sub

    '***************************************************************************
    '*
    '* FUNCTION NAME : BtnCancel_Click()
    '*
    '* FUNCTIONS     : キャンセルボタンクリック時の処理
    '*
    '* IN ARGS       : ByVal sender As System.Object, ByVal e As System.EventArgs
    '* RETURN VALUES : None
    '*
    '* NOTES         :
    '*
    '**************************************x*************************************
    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        'メインフォームに戻る/
        '確認メッセージ
        If DispMessage_Query_CalcCo2_Cancel() = MsgBoxResult.Yes Then
            ' Closing through Cancel skips Update_OperatorInfo, so operator-list edits made on
            ' this form are not saved.
            Me.Close()
        End If
    End Sub

    '/*---------------------------------------------------------------------------*/
    '/*                                                                           */
    '/*                               校正関連サブプロシージャ                    */
    '/*                                                                           */
    '/*---------------------------------------------------------------------------*/
    ''***************************************************************************
    ''*
    ''* FUNCTION NAME : Get_Co2()
    ''*
    ''* FUNCTIONS     : Co2濃度を取得する
    ''*
    ''* IN ARGS       : co2
    ''* RETURN VALUES : EnumCOMM_RESPONSE
    ''*
    ''* NOTES         : 
    ''*                 
    ''**************************************x*************************************
    Private Function Get_Co2(ByRef co2 As Integer) As Integer
        ' Sends RMC and parses the reply. The function result is the communication response, and
        ' the concentration comes back through the ByRef co2.
        Dim strValue As String
        Dim responseCode As EnumCOMM_RESPONSE

        ' Starting empty means a reply without text leaves co2 at the value it had before.
        strValue = ""
        'RMC コマンド送信
        responseCode = Comm.Comm_RMC(strValue)
        If responseCode = EnumCOMM_RESPONSE.COMM_RES_OK Then
            If Not strValue = "" Then
                ' The reply must contain a comma, because element 1 is read next.
                splitdt = strValue.Split(",")

                ' Field 0's second character is parsed as a status digit, and field 1's first four
                ' characters as the concentration: a second field beginning "0450" gives 450. Both
                ' fields must be at least that long and numeric at those positions, or Substring
                ' or CInt raises an exception.
                Dim co2_STAT As Integer = CInt(splitdt(0).Substring(1, 1))
                'CO2濃度取得処理
                co2 = CInt(splitdt(1).Substring(0, 4))
            End If
        End If
        ' On TIMEOUT or any other non-OK code, co2 has not been touched, so callers must check
        ' this code before using the value.
        Get_Co2 = responseCode
    End Function

    '***************************************************************************
    '*
    '* FUNCTION NAME : Set_Co2StdGas()
    '*
    '* FUNCTIONS     : CO2標準ガス濃度を設定する
    '*
    '* IN ARGS       : None
    '* RETURN VALUES : 1：設定OK　0：設定NG
    '*
    '* NOTES         : USBデバイスオープン，コンフィグ設定
    '*                 WCCコマンド発行処理　メッセージ表示処理 
    '*                 USBデバイスクローズ
    '*
    '**************************************x*************************************
    Private Function Set_Co2StdGas() As Integer
        ' Opens and configures the USB link, sends the standard-gas value with retries, reports
        ' the outcome and closes the link. It returns 1 for success; any other value is treated as
        ' a failure by the caller.
        Dim responseCode As EnumCOMM_RESPONSE

        ' USBデバイス数の取得
        myUsbDeviceCount = Usb_GetDeviceCount()
        ' With no device attached, the function returns 0, shows the not-connected message and
        ' jumps to the close at the label.
        If (myUsbDeviceCount = 0) Then
            Set_Co2StdGas = 0
            'USBデバイスが無い(未接続)
            '「USB未接続です」表示
            Call DispMessage_Error_UsbDeviceNone()
            GoTo Set_Co2StdGas_Exit
        End If

        ' USBデバイスオープン
        If (Usb_DeviceOpen(enumUSB_OPENTYPE.USB_OPEN_DESCRIPTION, USB_DEVICE_NAME) <> 0) Then
            ' A failed open returns 0 at once, without a message and without reaching the close at
            ' the label.
            Set_Co2StdGas = 0
            Exit Function
        End If

        '通信パラメータの設定
        If (Usb_SetConfig(enumUSB_CONFIG_BAUDRATE.BAUD_38400, _
                          enumUSB_CONFIG_PARITY.PARITY_NONE, _
                          enumUSB_CONFIG_DATA_BITS.DATA_8, _
                          enumUSB_CONFIG_STOP_BITS.STOP_1) <> 0) Then
            ' Serial settings are 38400 baud, no parity, 8 data bits and 1 stop bit; these are the
            ' same as the sampling procedure uses, so both talk to the device identically.
            Set_Co2StdGas = 0
            GoTo Set_Co2StdGas_Exit
        End If

        ' The sampling loop uses the same RetryCount, so it is reset before each retry sequence.
        RetryCount = 0
        ' -1 holds until a response decides the result. Every reply other than OK counts toward the
        ' three-try limit, and EEPROM errors end the loop at once.
        Set_Co2StdGas = -1
        Do
            ' Keeps the window painting between attempts; the caller has already disabled the
            ' controls that could start other work.
            Application.DoEvents()

            ' The value sent is the one BtnCalStdCo2Set_Click has just stored in SetData.
            responseCode = Send_Co2StdGas(SetData.Co2StdGas)
            Select Case responseCode
                Case EnumCOMM_RESPONSE.COMM_RES_OK
                    Set_Co2StdGas = 1
                Case EnumCOMM_RESPONSE.COMM_RES_ERROR_EEPROM
                    Set_Co2StdGas = 0
                    Call MyDispMessage(EnumMSGID.MSGID_ERROR_CAL_CO2)

                    Exit Do
            End Select

            ' Every non-OK reply, timeout or device code alike, uses up one try. Example: TIMEOUT,
            ' TIMEOUT, OK leaves RetryCount at 2 and the result at 1. After RETRY_MAX failures in
            ' a row, the loop exits with the last code.
            If responseCode <> EnumCOMM_RESPONSE.COMM_RES_OK Then
                RetryCount = RetryCount + 1
                If RetryCount >= RETRY_MAX Then
                    Exit Do
                End If
            End If
        Loop Until responseCode = EnumCOMM_RESPONSE.COMM_RES_OK

        ' When retries ran out on timeouts, the result becomes 0. Any other final non-OK code
        ' leaves it at -1, which the caller still reports as NG.
        If (responseCode = EnumCOMM_RESPONSE.COMM_RES_TIMEOUT) Then
            Set_Co2StdGas = 0
        End If

        '処理が完了したことをメッセンジャーに通知するプロシージャを追加
        DispMessage_Finish_Co2StdGasSet(Set_Co2StdGas)
        ' On success this message replaces whatever the label showed.
        If Set_Co2StdGas = 1 Then Call MyDispMessage(EnumMSGID.MSGID_FINISH_CAL_CO2)

        '終了した場合
        'USBデバイスクローズ
Set_Co2StdGas_Exit:
        'USBデバイスが開いていないのにクローズを実行するとexceptionとなる
        Usb_DeviceClose()
    End Function

    '***************************************************************************
    '*
    '* FUNCTION NAME : Send_Co2StdGas()
    '*
    '* FUNCTIONS     : CO2基準ガス濃度設定
    '*
    '* IN ARGS       : co2stdgas
    '* RETURN VALUES : EnumCOMM_RESPONSE.COMM_RES_TIMEOUT 
    '*                 他
    '* NOTES         : 
    '*                 
    '**************************************x*************************************
    Private Function Send_Co2StdGas(ByVal co2stdgas As Integer) As EnumCOMM_RESPONSE
        ' Sends the WCC command with the given concentration and turns the device's reply into an
        ' EnumCOMM_RESPONSE. Set_Co2StdGas retries on anything other than OK.
        Dim responseCode As EnumCOMM_RESPONSE

        'WCCコマンド送信

        responseCode = Comm.Send_WCC(co2stdgas)


        ' The reply is awaited only if the command was sent. Otherwise the send's own failure code
        ' is returned unchanged.
        If responseCode = EnumCOMM_RESPONSE.COMM_RES_OK Then
            Dim strValue As String = ""
            ' This waits up to COMM_DATASAVE_RESPONSE_TIMEOUT for the reply to the WCC command. A
            ' timeout here is returned to Set_Co2StdGas, which retries.
            responseCode = Comm.GetReceiveData(strValue, COMM_DATASAVE_RESPONSE_TIMEOUT)

            If responseCode = EnumCOMM_RESPONSE.COMM_RES_OK Then
                If Not strValue = "" Then
                    ' The reply's second character is read as a digit and used directly as an
                    ' EnumCOMM_RESPONSE value, so the device's status digit decides between OK,
                    ' the EEPROM error and the other codes. An empty reply keeps the OK from
                    ' GetReceiveData.
                    responseCode = CInt(strValue.Substring(1, 1))
                End If
            End If
        End If

        Send_Co2StdGas = responseCode
    End Function

    '/*---------------------------------------------------------------------------*/
    '/*                                                                           */
    '/*                            タイマーコントロールプロシージャ               */
    '/*                                                                           */
    '/*---------------------------------------------------------------------------*/
    '***************************************************************************
    '*
    '* FUNCTION NAME : Start_MeasureTimer()
    '*
    '* FUNCTIONS     : CO2測定タイマー(1秒)開始 
    '*
    '* IN ARGS       : None
    '* RETURN VALUES : None
    '*
    '* NOTES         :
    '*
    '**************************************x*************************************
    Private Sub Start_MeasureTimer()
        ' Disabling before enabling restarts the interval count, so the first tick comes a full
        ' second after sampling starts.
        With TmrMeasure
            .Enabled = False
            .Interval = 1000
            .Enabled = True
        End With
    End Sub

    '***************************************************************************
    '*
    '* FUNCTION NAME : Stop_MeasureTimer()
    '*
    '* FUNCTIONS     : CO2測定タイマー停止
    '*
    '* IN ARGS       : None
    '* RETURN VALUES : None
    '*
    '* NOTES         :
    '*
    '**************************************x*************************************
    Private Sub Stop_MeasureTimer()
        TmrMeasure.Enabled = False
    End Sub

    '***************************************************************************
    '*
    '* FUNCTION NAME : TmrMeasure_Tick()
    '*
    '* FUNCTIONS     : CO2測定タイマー満了通知処理
    '*
    '* IN ARGS       : None
    '* RETURN VALUES : None
    '*
    '* NOTES         :
    '*
    '**************************************x*************************************
    Private Sub TmrMeasure_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmrMeasure.Tick
        ' The tick only raises a flag, and the read happens in the sampling loop. Ticks that
        ' arrive during a slow read fold into one pending flag instead of queueing extra reads.
        myMeasureFlag = True
    End Sub

    '/*---------------------------------------------------------------------------*/
    '/*                                                                           */
    '/*                          ボタン制御処理                                   */
    '/*                                                                           */
    '/*---------------------------------------------------------------------------*/
    '***************************************************************************
    '*
    '* FUNCTION NAME : Button_Disable()
    '*
    '* FUNCTIONS     : ボタンをDisableにする
    '*
    '* IN ARGS       : None
    '* RETURN VALUES : None
    '*
    '* NOTES         :
    '*
    '**************************************x*************************************
    Private Sub Button_Disable()
        '項目一覧
        ' [GrpCoefs]GroupBox
        '  [BtnFileSave]ボタン
        '  [TxtPressCoefs]テキストボックス
        ' [BtnOK]ボタン
        ' [BtnCancel]ボタン

        '校正結果ボタンをDisableにする
        GrpCoefs.Enabled = False
        ' GrpCoefs is disabled as a group, so the result text cannot be touched during sampling.
        BtnFileSave.Enabled = False
        ' Button_Enable restores only GrpCoefs and Cancel. File save and OK stay disabled after
        ' sampling until BtnCalStdCo2Set_Click enables them.
        BtnOK.Enabled = False
        'Set事故防止のためすべての状態でCancelボタンをDisableにする
        BtnCancel.Enabled = False
    End Sub

    '***************************************************************************
    '*
    '* FUNCTION NAME : Button_Enable()
    '*
    '* FUNCTIONS     : ボタンをEnableにする
    '*
    '* IN ARGS       : None
    '* RETURN VALUES : None
    '*
    '* NOTES         :
    '*
    '**************************************x*************************************
    Private Sub Button_Enable()
        'GroupBoxはFalseに切り替えてもコントロールが操作不能になるだけで内部的にはEnableフラグは不変なので、
        'Trueにする必要が無いケースがある
        '項目一覧

        ' [GrpCoefs]GroupBox
        '  [BtnFileSave]ボタン
        '  [TxtPressCoefs]テキストボックス
        ' [BtnOK]ボタン
        ' [BtnCancel]ボタン
        GrpCoefs.Enabled = True
        'Set事故防止のためすべての状態でCancelボタンをEnableにする
        BtnCancel.Enabled = True
    End Sub

    '/*---------------------------------------------------------------------------*/
    '/*                                                                           */
    '/*                              操作者名処理                                 */
    '/*                                                                           */
    '/*---------------------------------------------------------------------------*/
    '***************************************************************************
    '*
    '* FUNCTION NAME : Make_OperatorName_List()
    '*
    '* FUNCTIONS     : 操作者名リスト作成
    '*
    '* IN ARGS       : None
    '* RETURN VALUES : None
    '*
    '* NOTES         :
    '*
    '**************************************x*************************************
    Private Sub Make_OperatorName_List()
        Dim myName As String

        ' Names are appended to whatever the combo already holds. A new form instance starts with
        ' an empty list, so each load shows the stored names once.
        For Each myName In OperatorInfo.OperatorNames
            CboOperatorName.Items.Add(myName)
        Next myName
    End Sub

    '***************************************************************************
    '*
    '* FUNCTION NAME : Update_OperatorInfo()
    '*
    '* FUNCTIONS     : レジストリへの書き込み(操作者情報)
    '*
    '* IN ARGS       : None
    '* RETURN VALUES : None
    '*
    '* NOTES         :
    '*
    '**************************************x*************************************
    Private Sub Update_OperatorInfo()
        Dim i As Integer
        With OperatorInfo
            ' The stored list is rebuilt only when the combo has items; an empty combo leaves the
            ' earlier OperatorNames in place.
            If CboOperatorName.Items.Count > 0 Then
                .OperatorNames = Nothing
                .OperatorNames = New Collection
                For i = 0 To CboOperatorName.Items.Count - 1
                    ' Blank and whitespace-only entries are dropped, so they never reach the
                    ' registry.
                    If Trim(CboOperatorName.Items(i).ToString) <> "" Then
                        .OperatorNames.Add(CboOperatorName.Items(i))
                    End If
                Next i
            End If
            ' Taken from the combo text, so a name typed but not yet added to the list is still
            ' saved as the last operator.
            .LastOperator = CboOperatorName.Text
        End With

        'レジストリへの書き込み(操作者情報)
        Call Reg_Save_OperatorInfo()
    End Sub

    '/*---------------------------------------------------------------------------*/
    '/*                                                                           */
    '/*                          サンプリング制御処理                             */
    '/*                                                                           */
    '/*---------------------------------------------------------------------------*/
    '***************************************************************************
    '*
    '* FUNCTION NAME : OnePoint_ManualSamplingProc()
    '*
    '* FUNCTIONS     : サンプリング中に測定停止が押されるかエラーが発生するまでループする
    '*
    '* IN ARGS       : None
    '* RETURN VALUES : True：採取が停止または完了した時
    '*               : False：採取途中でエラーが発生した時
    '*
    '* NOTES         : 前処理、測定中(１秒間隔)、後処理、結果
    '*                 USBデバイスオープン，コンフィグ設定
    '*                 メッセージ表示処理
    '*                 
    '**************************************x*************************************
    Private Function OnePoint_ManualSamplingProc() As Boolean
        Dim co2 As Integer
        Dim responseCode As EnumCOMM_RESPONSE
        Dim myExecFlag As Boolean

        ' Starts true; every failure path jumps to the Error label, which clears it.
        myExecFlag = True
        ' Controls are disabled before the USB checks, and even an early failure passes the Exit
        ' label, where Button_Enable restores them.
        Button_Disable()
        BtnStartStop.Text = STR_STOP_BTN
        ' USBデバイス数の取得
        myUsbDeviceCount = Usb_GetDeviceCount()
        ' Zero devices shows the not-connected message and then takes the error path, which also
        ' sets the communication-error label.
        If (myUsbDeviceCount = 0) Then
            'USBデバイスが無い(未接続)
            '「USB未接続です」表示
            Call DispMessage_Error_UsbDeviceNone()
            GoTo OnePoint_ManualSamplingProc_Error
        End If

        ' USBデバイスオープン(USBの番号は0から始まる)
        If Not (Usb_DeviceOpen(enumUSB_OPENTYPE.USB_OPEN_DESCRIPTION, USB_DEVICE_NAME) = 0) Then
            ' A failed open or a failed configuration takes the same error path, which still calls
            ' Usb_DeviceClose at the end.
            GoTo OnePoint_ManualSamplingProc_Error
        End If

        ' 通信パラメータの設定
        If Not (Usb_SetConfig(enumUSB_CONFIG_BAUDRATE.BAUD_38400, enumUSB_CONFIG_PARITY.PARITY_NONE, enumUSB_CONFIG_DATA_BITS.DATA_8, enumUSB_CONFIG_STOP_BITS.STOP_1) = 0) Then
            GoTo OnePoint_ManualSamplingProc_Error
        End If

        'サンプル採取実行中
        mySampleStatus = EnumSampleStatus.mcSAMPLE_BUSY

        ' The status changes to BUSY before the loop so that a click during sampling stops the run
        ' instead of starting a second one.
        Call MyDispMessage(EnumMSGID.MSGID_EXEC_SAMPLE)

        '測定回数初期化
        myMeasureCount = 0
        mySampleTime = 0
        ' Clearing the flag before the timer starts makes the first read wait a full interval.
        myMeasureFlag = False
        mySampleTimeoutFlag = False

        '測定タイマースタート
        Call Start_MeasureTimer()

        'サンプル採取実行中はタイマーイベントが発生するまで待ち
        Do While mySampleStatus = EnumSampleStatus.mcSAMPLE_BUSY
            'タイマー満了するまでDoEvents
            Do While myMeasureFlag = False
                ' This busy wait pumps the message queue. The timer tick and the re-entrant stop
                ' click are both handled here, and it spins until the next tick.
                Application.DoEvents()
            Loop
            ' The flag is cleared before reading, so a tick during the read schedules the next
            ' pass.
            myMeasureFlag = False

            'CO2濃度取得
            RetryCount = 0
            Do
                Application.DoEvents()

                ' A new read is taken on each retry; co2 keeps the last good value when this one
                ' fails.
                responseCode = Get_Co2(co2)
                ' TIMEOUT is retried up to RETRY_MAX times. Any other non-OK code ends sampling at
                ' once with ERROR_STOP. OK updates the display and leaves the retry loop.
                If responseCode <> EnumCOMM_RESPONSE.COMM_RES_TIMEOUT Then
                    If responseCode <> EnumCOMM_RESPONSE.COMM_RES_OK Then
                        mySampleStatus = EnumSampleStatus.mcSAMPLE_ERROR_STOP

                        Exit Do
                    Else
                        LblMeasureCo2.Text = co2.ToString
                    End If
                Else
                    RetryCount = RetryCount + 1
                    If RetryCount >= RETRY_MAX Then
                        Exit Do
                    End If
                End If
            Loop Until responseCode = EnumCOMM_RESPONSE.COMM_RES_OK
            ' Catches the case where the retries ran out on timeouts. If the user had already
            ' asked to stop and the read succeeded, the status stays STOP.
            If responseCode <> EnumCOMM_RESPONSE.COMM_RES_OK Then
                mySampleStatus = EnumSampleStatus.mcSAMPLE_ERROR_STOP
            End If
        Loop

        '測定タイマーストップ
        Call Stop_MeasureTimer()
        ' Only STOP and ERROR_STOP end the loop. STOP reports a user stop and returns True;
        ' ERROR_STOP goes to the error path and returns False.
        Select Case mySampleStatus
            Case EnumSampleStatus.mcSAMPLE_STOP
                ' MyDispMessage has no case for MSGID_STOP_SAMPLE, so the next line leaves the
                ' label unchanged; BtnStartStop_Click writes the stop text after this returns.
                DispMessage_Stop_Sample()
                Call MyDispMessage(EnumMSGID.MSGID_STOP_SAMPLE)
            Case EnumSampleStatus.mcSAMPLE_ERROR_STOP
                ' Resets the shared retry counter before the error path reports the failure.
                RetryCount = 0
                GoTo OnePoint_ManualSamplingProc_Error
            Case Else
                'サンプル採取完了
                mySampleStatus = EnumSampleStatus.mcSAMPLE_FINISH
                Call MyDispMessage(EnumMSGID.MSGID_FINISH_SAMPLE)
        End Select

        ' Skips the Error label, so a normal stop keeps myExecFlag True.
        GoTo OnePoint_ManualSamplingProc_Exit

' The Error label falls straight into Exit, so both outcomes share the cleanup below.
OnePoint_ManualSamplingProc_Error:
        myExecFlag = False
OnePoint_ManualSamplingProc_Exit:
        If myExecFlag = False Then
            Call MyDispMessage(EnumMSGID.MSGID_ERROR_COMM)
        End If
        ' Restores the controls and the button caption on every outcome, so the form is usable
        ' again even after a failure.
        Call Button_Enable()
        BtnStartStop.Text = STR_START_BTN

        'USBデバイスクローズ
        'USBデバイスが開いていないのにクローズを実行するとexceptionとなる
        Usb_DeviceClose()
        ' True for a user stop and False for any failure; the caller uses this with mySampleStatus
        ' to decide whether to unlock the set button.
        OnePoint_ManualSamplingProc = myExecFlag
    End Function

    '***************************************************************************
    '*
    '* FUNCTION NAME : OnePoint_SamplingStop()
    '*
    '* FUNCTIONS     : 測定停止
    '*
    '* IN ARGS       : None
    '* RETURN VALUES : None
    '*
    '* NOTES         :
    '*
    '**************************************x*************************************
    Private Sub OnePoint_SamplingStop()
        ' Only changes the status. The sampling loop notices it when it next checks the condition,
        ' after any read already in progress.
        mySampleStatus = EnumSampleStatus.mcSAMPLE_STOP
    End Sub


    '/*---------------------------------------------------------------------------*/
    '/*                                                                           */
    '/*                          メゾセージ表示処理                               */
    '/*                                                                           */
    '/*---------------------------------------------------------------------------*/
    '***************************************************************************
    '*
    '* FUNCTION NAME : MyDispMessage()
    '*
    '* FUNCTIONS     : メゾセージ表示処理
    '*
    '* IN ARGS       : MsgId
    '* RETURN VALUES : None
    '*
    '* NOTES         :
    '*
    '**************************************x*************************************
    Private Sub MyDispMessage(ByVal MsgId As EnumMSGID)
        ' Maps an id to its message constant. Ids without a case here leave the label as it was.
        Select Case MsgId
            Case EnumMSGID.MSGID_BLANK
                LblMessage.Text = MSG_BLANK
            Case EnumMSGID.MSGID_NO_SAMPLE
                LblMessage.Text = MSG_NO_SAMPLE
            Case EnumMSGID.MSGID_EXEC_SAMPLE
                LblMessage.Text = MSG_EXEC_SAMPLE
            Case EnumMSGID.MSGID_FINISH_SAMPLE
                LblMessage.Text = MSG_FINISH_SAMPLE
            Case EnumMSGID.MSGID_FINISH_CAL_CO2
                LblMessage.Text = MSG_FINISH_CAL_CO2
            Case EnumMSGID.MSGID_ERROR_COMM
                LblMessage.Text = MSG_ERROR_COMM
            Case EnumMSGID.MSGID_ERROR_CAL_CO2
                LblMessage.Text = MSG_ERROR_CAL_CO2
        End Select
    End Sub

    '/*---------------------------------------------------------------------------*/
    '/*                                                                           */
    '/*                   操作者名のComboBoxつかイベント処理                      */
    '/*                                                                           */
    '/*---------------------------------------------------------------------------*/
    '***************************************************************************
    '*
    '* FUNCTION NAME : CboOperatorName_KeyDown()
    '*
    '* FUNCTIONS     : CboOperatorName KeyDownイベント 
    '*               : Enterキーカーが押された時の処理
    '*               : 
    '* IN ARGS       : ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs
    '* RETURN VALUES : None
    '*
    '* NOTES         :
    '*
    '**************************************x*************************************
    Private Sub CboOperatorName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CboOperatorName.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Commits a typed name as soon as Enter is pressed, so it is in the list and selected
            ' before the report header reads SelectedItem.
            OperatorName_Add(CboOperatorName.Text)
        End If
    End Sub

    '***************************************************************************
    '*
    '* FUNCTION NAME : CboOperatorName_Validating()
    '*
    '* FUNCTIONS      : CboOperatorName Validatingイベント 
    '*               : Focusが対象コントロールから移動するときの処理
    '*               : 
    '* IN ARGS       : ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs
    '* RETURN VALUES : None
    '*
    '* NOTES         :
    '*
    '**************************************x*************************************
    Private Sub CboOperatorName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CboOperatorName.Validating
        ' Commits the typed name when focus leaves, so Update_OperatorInfo finds it among the
        ' items when OK is pressed.
        OperatorName_Add(CboOperatorName.Text)
    End Sub

    '***************************************************************************
    '*
    '* FUNCTION NAME : OperatorName_Add()
    '*
    '* FUNCTIONS      : 操作者名のComboBox登録処理 
    '*               : 
    '* IN ARGS       : ByVal Name As String
    '* RETURN VALUES : None
    '*
    '* NOTES         :
    '*
    '**************************************x*************************************
    Private Sub OperatorName_Add(ByVal Name As String)
        With CboOperatorName
            ' Trimming first makes " Name " and "Name" match the same item and keeps padded
            ' duplicates out.
            .Text = Trim(Name)
            ' IndexOf does an exact match, so an existing name is only selected again and never
            ' added twice.
            If .Items.IndexOf(.Text) = -1 Then
                .Items.Add(.Text)
                .SelectedItem = .Text
            Else
                .SelectedItem = .Text
            End If
        End With
    End Sub

    '/*---------------------------------------------------------------------------*/
    '/*                                                                           */
    '/*                     校正結果文字列の操作サブプロシージャ                  */
    '/*                                                                           */
    '/*---------------------------------------------------------------------------*/
    '***************************************************************************
    '*
    '* FUNCTION NAME : CalResult_Clear()
    '*
    '* FUNCTIONS      : 校正結果文字列の初期化 
    '*               : 
    '* IN ARGS       : None
    '* RETURN VALUES : None
    '*
    '* NOTES         :
    '*
    '**************************************x*************************************
    Private Sub CalResult_Clear()
        '表示クリア
        TxtPressCoefs.Text = ""
        ' Refresh repaints at once because these helpers run during blocking work, before the
        ' message loop would redraw.
        TxtPressCoefs.Refresh()
    End Sub
    '***************************************************************************
    '*
    '* FUNCTION NAME : CalResult_Header()
    '*
    '* FUNCTIONS     : 校正結果文字列へのタイトル追加
    '*
    '* IN ARGS       : None
    '* RETURN VALUES : None
    '*
    '* NOTES         : 各行末に改行を追加
    '*
    '**************************************x*************************************
    Private Sub CalResult_Header()
        ' Clears first, so calling the header alone always restarts the display report.
        Call CalResult_Clear()
        Call CalResult_Add("校正日," & DateTimePicker.Text)
        ' Uses SelectedItem, which OperatorName_Add keeps in step with the typed text; with
        ' nothing selected, the field is empty.
        Call CalResult_Add("作業者名," & CboOperatorName.SelectedItem)
        Call CalResult_Add("備考," & TxtMemo.Text)
        Call CalResult_Add("")
    End Sub
    '***************************************************************************
    '*
    '* FUNCTION NAME : CalResult_Add()
    '*
    '* FUNCTIONS     : 校正結果文字列へのデータ追加
    '*
    '* IN ARGS       : str
    '* RETURN VALUES : None
    '*
    '* NOTES         : 各行末に改行を追加
    '*
    '**************************************x*************************************
    Private Sub CalResult_Add(ByVal str As String)
        ' Each call adds one CRLF-terminated line to the end of the text box.
        TxtPressCoefs.Text = TxtPressCoefs.Text & str + vbCrLf
        TxtPressCoefs.Refresh()
    End Sub

    '***************************************************************************
    '*
    '* FUNCTION NAME : CalResult_Insert()
    '*
    '* FUNCTIONS     : 校正結果文字列への行挿入
    '*
    '* IN ARGS       : str
    '* RETURN VALUES : None
    '*
    '* NOTES         : 各行末に改行を追加
    '*
    '**************************************x*************************************
    Private Sub CalResult_Insert(ByVal str As String)
        ' Prepends one line. FileResult_DataSave uses this to put the file name at the top of the
        ' display only.
        TxtPressCoefs.Text = str + vbCrLf + TxtPressCoefs.Text
        TxtPressCoefs.Refresh()
    End Sub
    '/*---------------------------------------------------------------------------*/
    '/*                                                                           */
    '/*                     ファイル保存サブプロシージャ                          */
    '/*                                                                           */
    '/*---------------------------------------------------------------------------*/
    '***************************************************************************
    '*
    '* FUNCTION NAME : FileSave_Clear()
    '*
    '* FUNCTIONS     : 校正データ保存文字列の初期化
    '*
    '* IN ARGS       : None
    '* RETURN VALUES : None
    '*
    '* NOTES         :
    '*
    '**************************************x*************************************
    Private Sub FileSave_Clear()
        ' Emptied before each calibration's header is built, so a saved file holds only the latest
        ' calibration.
        FileSaveData = ""
    End Sub
    '***************************************************************************
    '*
    '* FUNCTION NAME : FileSave_Header()
    '*
    '* FUNCTIONS     : 校正データ保存文字列へのタイトル追加
    '*
    '* IN ARGS       : None
    '* RETURN VALUES : None
    '*
    '* NOTES         : 各行末に改行を追加
    '*
    '**************************************x*************************************
    Private Sub FileSave_Header()
        Call FileSave_Clear()
        Call FileSave_Add("校正日," & DateTimePicker.Text)
        Call FileSave_Add("作業者名," & CboOperatorName.SelectedItem)
        ' The memo is wrapped in double quotes so commas typed in it stay in one CSV field.
        Call FileSave_Add("備考,""" & TxtMemo.Text & """")
        Call FileSave_Add("")
    End Sub

    '***************************************************************************
    '*
    '* FUNCTION NAME : FileSave_Add()
    '*
    '* FUNCTIONS     : 校正データ保存文字列へのデータ追加
    '*
    '* IN ARGS       : str
    '* RETURN VALUES : None
    '*
    '* NOTES         : 各行末に改行を追加
    '*
    '**************************************x*************************************
    Private Sub FileSave_Add(ByVal str As String)
        ' Each call adds one CRLF-terminated line; the file therefore matches the on-screen report
        ' line for line, apart from the file-name line.
        FileSaveData = FileSaveData + str + vbCrLf
    End Sub

    '***************************************************************************
    '*
    '* FUNCTION NAME : FileResult_DataSave()
    '*
    '* FUNCTIONS     : ファイルへの書き込み
    '*                 DataSaveFolder
    '*
    '* IN ARGS       : InitFileName
    '* RETURN VALUES : 0：保存完了　1：保存エラー　9：キャンセル
    '*
    '* NOTES         : 
    '*
    '**************************************x*************************************
    Private Function FileResult_DataSave(ByVal InitFileName As String) As Integer
        ' Shows the save dialog, writes FileSaveData to the chosen path and remembers its folder.
        ' It returns 0 when saved, 1 when writing threw and 9 when the dialog was cancelled.
        Dim DlgResult As DialogResult
        Dim FilePath As String
        Dim FileName() As String
        Dim FilePtr As Integer
        Dim i As Integer

        With DlgFileSave
            .AddExtension = True
            .Filter = "csvﾌｧｲﾙ(*.csv)|*.csv|ﾃｷｽﾄﾌｧｲﾙ(*.txt)|*.txt|全てのﾌｧｲﾙ(*.*)|*.*"
            .FilterIndex = 0
            ' The dialog starts in the folder remembered from the last successful save.
            .InitialDirectory = DataSaveFolder
            .FileName = InitFileName
            .Title = "保存先ファイルを指定して下さい"
            DlgResult = .ShowDialog()
            Select Case DlgResult
                Case DialogResult.OK
                    FilePath = DlgFileSave.FileName
                    'CSVファイル先頭にファイル名を追加
                    FileName = FilePath.Split(IO.Path.DirectorySeparatorChar)
                    ' The file name goes at the top of the on-screen report as soon as a path is
                    ' chosen, before the write; it is added again on each save and never to the
                    ' file text.
                    CalResult_Insert("ﾌｧｲﾙ名," & FileName(FileName.GetUpperBound(0)))
                    Try
                        ' FreeFile gives an unused file number for the FileOpen, PrintLine and
                        ' FileClose calls.
                        FilePtr = FreeFile()
                        FileOpen(FilePtr, FilePath, OpenMode.Output)
                        ' PrintLine writes the whole report and then one more line end after it.
                        PrintLine(FilePtr, FileSaveData)
                        FileClose(FilePtr)
                        ' The folder is rebuilt from all path parts except the last, each followed
                        ' by the separator: "C:\data\CalCo2_x.csv" splits into "C:", "data" and
                        ' the name, giving "C:\data\".
                        DataSaveFolder = ""
                        For i = 0 To FileName.GetUpperBound(0) - 1
                            DataSaveFolder = DataSaveFolder & FileName(i) & IO.Path.DirectorySeparatorChar
                        Next i
                        ' The folder is persisted only after a write that did not throw, so a
                        ' failed save keeps the previous folder.
                        Call Reg_Save_DataSaveFolder()
                        FileResult_DataSave = 0

                    Catch excep As Exception
                        FileResult_DataSave = 1
                    End Try
                Case DialogResult.Cancel
                    ' A cancelled dialog returns 9, which BtnFileSave_Click reports as a cancelled
                    ' save.
                    FileResult_DataSave = 9
            End Select
        End With
    End Function

End Class
