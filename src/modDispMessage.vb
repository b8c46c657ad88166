''' <summary>
''' Every message box of the program. The questions return the button that was chosen.
''' </summary>
Module modDispMessage

#Region "レジストリ"
    ''' <summary>
    ''' Every box in this module uses APP_NAME as its caption; these four report that no settings
    ''' existed or that their version differed, and then that they were created or updated.
    ''' </summary>
    Public Sub DispMessage_Registry_NewMake()
        MsgBox("設定情報がありません。" & vbCrLf & "設定情報を新規に作成します。", MsgBoxStyle.Information, APP_NAME)
    End Sub
    Public Sub DispMessage_Registry_NewMake_Finish()
        MsgBox("設定情報を作成しました。", MsgBoxStyle.Information, APP_NAME)
    End Sub
    Public Sub DispMessage_Registry_Update()
        MsgBox("設定情報のバージョンが異なります。" & vbCrLf & "設定情報を更新します。", MsgBoxStyle.Information, APP_NAME)
    End Sub
    Public Sub DispMessage_Registry_Update_Finish()
        MsgBox("設定情報を更新しました。", MsgBoxStyle.Information, APP_NAME)
    End Sub
#End Region

#Region "確認"
    ''' <summary>
    ''' The questions show Yes and No buttons and return MsgBoxResult.Yes or MsgBoxResult.No; each
    ''' caller decides what to do with the answer.
    ''' </summary>
    Public Function DispMessage_Query_ApplicationExit() As MsgBoxResult
        Return MsgBox("終了しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, APP_NAME)
    End Function
    Public Function DispMessage_Query_Calib() As MsgBoxResult
        Return MsgBox("CO2センサの校正を行いますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, APP_NAME)
    End Function
    ''' <summary>
    ''' Erasing every log held in the device and deleting the chosen data file use the exclamation
    ''' icon rather than the question icon of the other questions.
    ''' </summary>
    Public Function DispMessage_Query_LogFileErase() As MsgBoxResult
        Return MsgBox("本体のログデータをすべて消去します。" & vbCrLf & "よろしいですか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation, APP_NAME)
    End Function
    Public Function DispMessage_Query_DataFileDelete() As MsgBoxResult
        Return MsgBox("選択したデータファイルを削除します。" & vbCrLf & "よろしいですか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation, APP_NAME)
    End Function
    ''' <summary>
    ''' Asks whether to abandon the calibration and go back.
    ''' </summary>
    Public Function DispMessage_Query_CalcCo2_Cancel() As MsgBoxResult
        Return MsgBox("校正を中止して戻りますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, APP_NAME)
    End Function
#End Region

#Region "エラー"
    ''' <summary>
    ''' Every error here shows the critical icon with only an OK button and returns nothing, so
    ''' callers choose on their own whether to continue or stop.
    ''' </summary>
    Public Sub DispMessage_Error_UsbDeviceNone()
        MsgBox("USBデバイスが接続されていません。", MsgBoxStyle.Critical, APP_NAME)
    End Sub
    Public Sub DispMessage_Error_NoResponse()
        MsgBox("本体から応答がありません。", MsgBoxStyle.Critical, APP_NAME)
    End Sub
    Public Sub DispMessage_Error_Info()
        MsgBox("本体情報を取得できませんでした。", MsgBoxStyle.Critical, APP_NAME)
    End Sub
    Public Sub DispMessage_Error_Password()
        MsgBox("パスワードが違います。", MsgBoxStyle.Critical, APP_NAME)
    End Sub
    Public Sub DispMessage_Error_SetLogging()
        MsgBox("ロギング設定に失敗しました。", MsgBoxStyle.Critical, APP_NAME)
    End Sub
    Public Sub DispMessage_Error_SetClock()
        MsgBox("時刻設定に失敗しました。", MsgBoxStyle.Critical, APP_NAME)
    End Sub
    Public Sub DispMessage_Error_LogFileErase()
        MsgBox("ログデータの消去に失敗しました。", MsgBoxStyle.Critical, APP_NAME)
    End Sub
    ''' <summary>
    ''' A timeout has its own message; DispMessage_Error_CommIo reports a communication error in
    ''' general.
    ''' </summary>
    Public Sub DispMessage_Error_CommTimeout()
        MsgBox("通信がタイムアウトしました。", MsgBoxStyle.Critical, APP_NAME)
    End Sub
    Public Sub DispMessage_Error_CommIo()
        MsgBox("通信エラーが発生しました。", MsgBoxStyle.Critical, APP_NAME)
    End Sub
    Public Sub DispMessage_Error_GetLog()
        MsgBox("ログデータを取得できませんでした。", MsgBoxStyle.Critical, APP_NAME)
    End Sub
    Public Sub DispMessage_Error_LogData()
        MsgBox("ログデータに異常があります。", MsgBoxStyle.Critical, APP_NAME)
    End Sub
    Public Sub DispMessage_Error_FileSave()
        MsgBox("ファイルを保存できませんでした。", MsgBoxStyle.Critical, APP_NAME)
    End Sub
#End Region

#Region "完了"
    Public Sub DispMessage_Finish_SetLogging()
        MsgBox("ロギング設定が完了しました。", MsgBoxStyle.Information, APP_NAME)
    End Sub
    Public Sub DispMessage_Finish_SetClock()
        MsgBox("時刻設定が完了しました。", MsgBoxStyle.Information, APP_NAME)
    End Sub
    Public Sub DispMessage_Finish_LogFileErase()
        MsgBox("ログデータを消去しました。", MsgBoxStyle.Information, APP_NAME)
    End Sub
    ''' <summary>
    ''' Separate confirmations exist for the log data file, a CSV export and the calibration data.
    ''' </summary>
    Public Sub DispMessage_Finish_LogFileSave()
        MsgBox("ログデータファイルを保存しました。", MsgBoxStyle.Information, APP_NAME)
    End Sub
    Public Sub DispMessage_Finish_CSVFileSave()
        MsgBox("CSVファイルを保存しました。", MsgBoxStyle.Information, APP_NAME)
    End Sub
    Public Sub DispMessage_Finish_CalData_FileSave()
        MsgBox("校正データを保存しました。", MsgBoxStyle.Information, APP_NAME)
    End Sub
    ''' <summary>
    ''' result is Set_Co2StdGas's value: 1 is OK, anything else NG.
    ''' </summary>
    Public Sub DispMessage_Finish_Co2StdGasSet(ByVal result As Integer)
        ' Only 1 counts as success; 0, a negative number or any other value gives the failure text
        ' with the critical icon.
        If result = 1 Then
            MsgBox("CO2基準ガス濃度を設定しました。", MsgBoxStyle.Information, APP_NAME)
        Else
            MsgBox("CO2基準ガス濃度を設定できませんでした。", MsgBoxStyle.Critical, APP_NAME)
        End If
    End Sub
#End Region

#Region "中止"
    ''' <summary>
    ''' Stopping the download, cancelling a save and stopping sampling are reported with the
    ''' information icon, not as errors.
    ''' </summary>
    Public Sub DispMessage_Info_LogGetStop()
        MsgBox("ログデータの取得を中止しました。", MsgBoxStyle.Information, APP_NAME)
    End Sub
    Public Sub DispMessage_Cancel_FileSave()
        MsgBox("ファイルの保存をキャンセルしました。", MsgBoxStyle.Information, APP_NAME)
    End Sub
    Public Sub DispMessage_Stop_Sample()
        MsgBox("サンプリングを停止しました。", MsgBoxStyle.Information, APP_NAME)
    End Sub
#End Region

End Module
