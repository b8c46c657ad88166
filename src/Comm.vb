''' <summary>
''' Talks to an instrument over the Usb object using framed text commands, then waits for a framed
''' reply. Each Comm_ function calls a Send_ function, which wraps the command text in STX and ETX
''' and passes it to SendCommand to append the BCC and EOT and transmit it. Only when the send
''' status equals COMM_RES_OK does the Comm_ function call GetReceiveData with a timeout in
''' milliseconds. GetReceiveData polls Usb.Receive and feeds each chunk to CommReceive, which
''' accumulates data until a complete STX…EOT frame appears. All exchanges share these module
''' strings and the FrmMain.TmrCommTimeout timer, so only one command can be in progress at a time.
''' </summary>
Module Comm
    ''' <summary>
    ''' Received characters not yet taken as a frame; cleared when a frame is extracted or a new
    ''' command is sent.
    ''' </summary>
    Private ReceiveData As String
    ''' <summary>
    ''' One complete frame from STX through EOT inclusive; a non-empty value is what ends the wait
    ''' loop in GetReceiveData.
    ''' </summary>
    Private ReceiveBuff As String
    ''' <summary>
    ''' Every chunk received since the last SendCommand, kept even after a frame has been extracted
    ''' from ReceiveData.
    ''' </summary>
    Private AllReceiveData As String

    Public CommPortErrFlag As Boolean
    Public CommErrorFlag As Boolean
    ''' <summary>
    ''' Reset to False by StartCommTimeoutTimer and polled by GetReceiveData; it has to be set True
    ''' outside the wait loop for a timeout to be reported.
    ''' </summary>
    Public CommTimeoutFlag As Boolean
    ''' <summary>
    ''' Cleared at the start of each GetReceiveData; setting it True during the wait ends the loop
    ''' with COMM_RES_CANCEL.
    ''' </summary>
    Public CommCancelFlag As Boolean

#Region "[Send Command]"
    ' ###### Send Command ######
    Function Comm_RID(ByRef rdt As String) As modConst.EnumCOMM_RESPONSE
        ' ----- Read Instrument Info -----
        Dim ret As modConst.EnumCOMM_RESPONSE
        ' (1)
        ret = Send_RID()
        If ret = modConst.EnumCOMM_RESPONSE.COMM_RES_OK Then
            ' (2)
            ret = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
        End If
        Comm_RID = ret
    End Function

    Function Comm_RLF(ByVal Index As Integer, ByRef rdt As String) As modConst.EnumCOMM_RESPONSE
        ' ----- Read Log File -----
        Dim ret As modConst.EnumCOMM_RESPONSE
        ' (1)
        ret = Send_RLF(Index)
        If ret = modConst.EnumCOMM_RESPONSE.COMM_RES_OK Then
            ' (3)
            ret = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
        End If
        Comm_RLF = ret
    End Function

    Function Comm_ELF(ByRef rdt As String) As modConst.EnumCOMM_RESPONSE
        ' ----- Erase Log File -----
        Dim ret As modConst.EnumCOMM_RESPONSE
        ' (1)
        ret = Send_ELF()
        If ret = modConst.EnumCOMM_RESPONSE.COMM_RES_OK Then
            ' (3)
            ret = GetReceiveData(rdt, COMM_LOG_ERASE_TIMEOUT)
        End If
        Comm_ELF = ret
    End Function

    Function Comm_RLG(ByVal LogFileNo As Integer, ByRef rdt As String) As modConst.EnumCOMM_RESPONSE
        Dim ret As modConst.EnumCOMM_RESPONSE
        ' (1)
        ret = Send_RLG(LogFileNo)
        If ret = modConst.EnumCOMM_RESPONSE.COMM_RES_OK Then
            ret = GetReceiveData(rdt, COMM_LOG_DATA_RECEIVE_TIMEOUT)
        End If
        Comm_RLG = ret
    End Function

    Function Comm_RCL(ByRef rdt As String) As modConst.EnumCOMM_RESPONSE
        Dim ret As modConst.EnumCOMM_RESPONSE
        ' (1)
        ret = Send_RCL()
        If ret = modConst.EnumCOMM_RESPONSE.COMM_RES_OK Then
            ret = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
        End If
        Comm_RCL = ret
    End Function

    Function Comm_WCL(ByRef rdt As String) As modConst.EnumCOMM_RESPONSE
        Dim ret As modConst.EnumCOMM_RESPONSE
        ' (1)
        ret = Send_WCL()
        If ret = modConst.EnumCOMM_RESPONSE.COMM_RES_OK Then
            ' (3)
            ret = GetReceiveData(rdt, 10000)
        End If
        Comm_WCL = ret
    End Function

    Function Comm_WST(interval As Integer, ByVal k_value As Single, ByRef rdt As String) As modConst.EnumCOMM_RESPONSE
        Dim ret As modConst.EnumCOMM_RESPONSE
        ' (1)
        ret = Send_WST(interval, k_value)
        If ret = modConst.EnumCOMM_RESPONSE.COMM_RES_OK Then
            ' (3)
            ret = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
        End If
        Comm_WST = ret
    End Function

    Function Comm_RMC(ByRef rdt As String) As modConst.EnumCOMM_RESPONSE
        Dim ret As modConst.EnumCOMM_RESPONSE
        ' (1)
        ret = Send_RMC()
        If ret = modConst.EnumCOMM_RESPONSE.COMM_RES_OK Then
            ' (3)
            ret = GetReceiveData(rdt, COMM_RECEIVEDATA_TIMEOUT)
        End If
        Comm_RMC = ret
    End Function

    ' ###### RID ######
    Function Send_RID() As modConst.EnumCOMM_RESPONSE
        Dim tmpcmd As String
        tmpcmd = "RID:"
        tmpcmd = Chr(modConst.cSTX) & tmpcmd & Chr(modConst.cETX)
        Send_RID = SendCommand(tmpcmd)
    End Function

    ' ###### Send Command ######
    ' ----- Read Log File -----
    Function Send_RLF(ByVal No As Integer) As Integer
        Dim tmpcmd As String
        tmpcmd = "RLF:"
        ' Two-digit zero padding, so 3 becomes "RLF:03"; values of 100 or more just produce more
        ' digits.
        tmpcmd = tmpcmd & No.ToString("00")
        tmpcmd = Chr(modConst.cSTX) & tmpcmd & Chr(modConst.cETX)
        Send_RLF = SendCommand(tmpcmd)
    End Function

    ' ----- Erase Log File -----
    Function Send_ELF() As Integer
        Dim tmpcmd As String
        tmpcmd = "ELF:"
        tmpcmd = Chr(modConst.cSTX) & tmpcmd & Chr(modConst.cETX)
        Send_ELF = SendCommand(tmpcmd)
    End Function

    ' ----- Read Sensor Real Time Data -----
    Function Send_RLG(ByVal No As Integer) As Integer
        Dim tmpcmd As String
        tmpcmd = "RLG:"
        tmpcmd = tmpcmd & No.ToString("00")
        tmpcmd = Chr(modConst.cSTX) & tmpcmd & Chr(modConst.cETX)
        Send_RLG = SendCommand(tmpcmd)
    End Function

    Function Send_ROC() As Integer
        Dim tmpcmd As String
        tmpcmd = "ROC:"
        tmpcmd = Chr(modConst.cSTX) & tmpcmd & Chr(modConst.cETX)
        Send_ROC = SendCommand(tmpcmd)
    End Function

    ' ----- Read Calibration -----
    Function Send_RCL() As Integer
        Dim tmpcmd As String
        tmpcmd = "RCL:"
        tmpcmd = Chr(modConst.cSTX) & tmpcmd & Chr(modConst.cETX)
        Send_RCL = SendCommand(tmpcmd)
    End Function

    ' ----- Write Calibration -----
    Function Send_WCL() As Integer
        Dim tmpcmd As String
        tmpcmd = "WCL:"
        ' Appends the current local time as 14 digits (year, month, day, hour, minute, second)
        ' with no separators.
        Dim sdt As String = Now().ToString("yyyyMMddHHmmss")
        tmpcmd = tmpcmd & sdt
        tmpcmd = Chr(modConst.cSTX) & tmpcmd & Chr(modConst.cETX)
        Send_WCL = SendCommand(tmpcmd)
    End Function

    Function Send_WST(interval As Integer, ByVal k_value As Single) As modConst.EnumCOMM_RESPONSE
        Dim tmpcmd As String
        tmpcmd = "WST:"
        ' Padded to four digits, e.g. 60 becomes "0060".
        tmpcmd = tmpcmd & interval.ToString("0000")  ' 計測間隔

        ' Scales k by 1000 to an integer; CInt rounds to the nearest value with ties to even, so
        ' 1.234 gives 1234, the field "01234", and the body "WST:0060,01234".
        Dim ki As Integer = CInt(k_value * 1000.0!)  'k値
        tmpcmd = tmpcmd & "," & ki.ToString("00000")
        tmpcmd = Chr(modConst.cSTX) & tmpcmd & Chr(modConst.cETX)
        Send_WST = SendCommand(tmpcmd)
    End Function

    Function Send_RMC() As Integer
        Dim tmpcmd As String
        tmpcmd = "RMC:"
        tmpcmd = Chr(modConst.cSTX) & tmpcmd & Chr(modConst.cETX)
        Send_RMC = SendCommand(tmpcmd)
    End Function

    ' ----- Read Calibration Co2 -----
    Function Send_RCC() As Integer
        Dim tmpcmd As String
        tmpcmd = "RCC:"
        tmpcmd = Chr(modConst.cSTX) & tmpcmd & Chr(modConst.cETX)
        Send_RCC = SendCommand(tmpcmd)
    End Function

    ' ----- Write Calibration Co2 -----
    Function Send_WCC(ByVal CalStdCo2 As Integer) As Integer
        Dim tmpcmd As String
        tmpcmd = "WCC:"
        tmpcmd = tmpcmd & CalStdCo2.ToString("0000")
        tmpcmd = Chr(modConst.cSTX) & tmpcmd & Chr(modConst.cETX)
        Send_WCC = SendCommand(tmpcmd)
    End Function
#End Region

    ''' <summary>
    ''' Because cmd is ByRef, the caller's string also gets the BCC and EOT appended. The buffers
    ''' are cleared before transmitting so leftover data from the previous exchange can't be taken
    ''' as this reply. Returns Usb.SendStatus, which the Comm_ functions compare with COMM_RES_OK.
    ''' </summary>
    Private Function SendCommand(ByRef cmd As String) As Integer

        ' 変数クリア
        AllReceiveData = ""
        ReceiveData = ""
        ReceiveBuff = ""

        ' BCCをコマンド後に連結
        cmd = cmd & CalcBcc(cmd) & Chr(modConst.cEOT) ' EOT入れ

        ' コマンド送信
        Usb.Send(cmd)
        SendCommand = Usb.SendStatus
    End Function

#Region "[Get ReceiveData]"
    ' ##### Get ReceiveData #####
    '    (1)変数"ReceiveData"に格納されている受信データ文字列を変数に返す。
    '    (2)変数"ReceiveData"をクリアする。
    Sub ReceiveString(ByRef ReceiveDt As String)
        ReceiveDt = ReceiveData
        ReceiveData = ""

    End Sub

    '　受信処理終了を待つ
    Function GetReceiveData(ByRef rdt As String, ByRef tm As Integer) As Integer
        Dim ret As modConst.EnumCOMM_RESPONSE

        ' Cleared here so that a cancel left over from an earlier wait doesn't end this one at
        ' once.
        CommCancelFlag = False

        ' 受信タイマー起動
        StartCommTimeoutTimer(tm)

        Do
            ' DoEvents processes pending window messages, including timer ticks and UI events,
            ' which is how the timeout and cancel flags can change while this loop runs.
            System.Windows.Forms.Application.DoEvents()

            Dim r_buf As String = ""
            Dim rc As Integer
            rc = Usb.Receive(r_buf)
            ' A non-zero receive status ends the wait at once with NOTACCEPT and a stopped timer,
            ' unless a cancel was already requested; in that case the loop exits and CANCEL is
            ' reported instead.
            If Usb.ReceiveStatus <> 0 Then

                If CommCancelFlag Then
                    Exit Do
                Else
                    rdt = ""
                    ret = modConst.EnumCOMM_RESPONSE.COMM_RES_ERROR_NOTACCEPT
                    GetReceiveData = ret
                    StopCommTimeoutTimer()
                    Exit Function
                End If
            End If

            If rc <> 0 Then

                CommReceive(r_buf)
                ' Restarting the timer after every chunk makes tm a limit on the idle gap between
                ' chunks, not on the whole reply.
                StartCommTimeoutTimer(tm)

            End If

        Loop Until ReceiveBuff <> "" Or CommTimeoutFlag Or CommCancelFlag

        ' 受信タイマーストップ
        StopCommTimeoutTimer()

        ' Cancel is checked before timeout, so CANCEL wins when both flags are set; ReceiveBuff is
        ' left untouched on that path.
        If CommCancelFlag Then
            rdt = ""
            ret = modConst.EnumCOMM_RESPONSE.COMM_RES_CANCEL

        Else
            If CommTimeoutFlag Then
                rdt = ""
                ret = modConst.EnumCOMM_RESPONSE.COMM_RES_TIMEOUT
            Else
                ' パケット受信
                rdt = ReceiveBuff
                ret = modConst.EnumCOMM_RESPONSE.COMM_RES_OK
            End If
            ' Clearing the frame here stops the next GetReceiveData from ending its loop on this
            ' same frame.
            ReceiveBuff = ""
        End If

        GetReceiveData = ret
    End Function
#End Region

#Region "[Receive]"
    Sub CommReceive(ByRef rdt As String)
        ' すべての受信データを保持する
        AllReceiveData = AllReceiveData & rdt
        ReceiveData = ReceiveData & rdt

        ' STXとEOTで挟まれた文字列の取得
        ' (1)
        Dim SPtr As Integer = InStr(ReceiveData, "" & Chr(modConst.cSTX) & "")
        Dim EPtr As Integer = InStr(ReceiveData, "" & Chr(modConst.cEOT) & "")
        ' InStr is 1-based and returns 0 when the character isn't found. For example, ReceiveData
        ' = "x"+STX+"AB"+EOT gives SPtr 2 and EPtr 5, so Mid takes 4 characters: STX A B EOT. If
        ' the first EOT comes before the first STX, no frame is taken and data keeps accumulating.
        If SPtr <> 0 And EPtr <> 0 And SPtr < EPtr Then
            ReceiveBuff = Mid(ReceiveData, SPtr, EPtr - SPtr + 1)
            ' 変数クリア
            ReceiveData = ""
            ' Length integer-divided by 15, e.g. 47 characters give 3; it is updated on every
            ' chunk, from the partial data until a frame is found and from the frame after that.
            LogDataGetCount = Len(ReceiveBuff) \ 15
        Else
            LogDataGetCount = Len(ReceiveData) \ 15
        End If

    End Sub
#End Region

#Region "[Timer Control]"
    Private Sub StartCommTimeoutTimer(ByRef tm As Integer)
        With FrmMain.TmrCommTimeout
            ' Disabling before setting the interval and re-enabling restarts the countdown from
            ' the full interval, even if the timer was already running.
            .Enabled = False
            CommTimeoutFlag = False
            ' (2)タイマー間隔[1 ms]、(3)タイマー起動 
            .Interval = tm
            .Enabled = True
        End With
    End Sub

    Private Sub StopCommTimeoutTimer()
        ' (1)(3) コマンド終端受信なし
        FrmMain.TmrCommTimeout.Enabled = False
    End Sub
#End Region
End Module
