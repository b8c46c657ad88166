''―――――――――――――――――――――――――――――――――――――――――――――
''
''  USB-IO 制御モジュール for Visual Basic.NET
''    Ver 1.10
''
''       2007.12.23
''
''―――――――――――――――――――――――――――――――――――――――――――――
''' <summary>
''' Wrapper over the FTD2XX calls and the shared ClsUsb instance. FT_Result holds the status of the
''' most recent call.
''' </summary>
Module UsbModule
  ''■定数定義
  ''--------------------------------------
  ''  Status/Error Code
  ''--------------------------------------
  Private FT_Result As FTD2XX.FT_RESULT_t
  Private CBUS_Dir As Integer

  ''--------------------------------------
  ''  オープンタイプ設定（Mode)
  ''--------------------------------------
  Public Enum enumUSB_OPENTYPE
    USB_OPEN_INDEX = &H0
    USB_OPEN_SERIALNO = &H1
    USB_OPEN_DESCRIPTION = &H2
  End Enum

  ''--------------------------------------
  ''  通信設定 ： ボーレート
  ''--------------------------------------
  Public Enum enumUSB_CONFIG_BAUDRATE
    BAUD_300 = 300
    BAUD_600 = 600
    BAUD_1200 = 1200
    BAUD_2400 = 2400
    BAUD_4800 = 4800
    BAUD_9600 = 9600
    BAUD_14400 = 14400
    BAUD_19200 = 19200
    BAUD_38400 = 38400
    BAUD_57600 = 57600
    BAUD_115200 = 115200
    BAUD_230400 = 230400
    BAUD_460800 = 460800
    BAUD_921600 = 921600
  End Enum

  ''--------------------------------------
  ''  通信設定 ： データビット
  ''--------------------------------------
  Public Enum enumUSB_CONFIG_DATA_BITS
    DATA_7 = 7
    DATA_8 = 8
  End Enum

  ''--------------------------------------
  ''  通信設定 ： パリティーチェック
  ''--------------------------------------
  Public Enum enumUSB_CONFIG_PARITY
    PARITY_NONE = 0
    PARITY_ODD = 1
    PARITY_EVEN = 2
    PARITY_MARK = 3
    PARITY_SPACE = 4
  End Enum

  ''--------------------------------------
  ''  通信設定 ： ストップビット
  ''--------------------------------------
  Public Enum enumUSB_CONFIG_STOP_BITS
    ''' <summary>
    ''' These values pass unchanged through Usb_SetConfig to ClsUsb.SetConfig, so STOP_1 is 0 rather
    ''' than 1.
    ''' </summary>
    STOP_1 = 0
    STOP_2 = 2
  End Enum

  ''--------------------------------------
  ''  通信設定 ： フロー制御
  ''--------------------------------------
  Public Enum enumUSB_CONFIG_FLOW
    ''' <summary>
    ''' The S suffix makes each value a Short literal, so FLOW_RTS_CTS is 256 and FLOW_XON_XOFF is
    ''' 1024.
    ''' </summary>
    FLOW_NONE = &H0S
    FLOW_RTS_CTS = &H100S
    FLOW_DTR_DSR = &H200S
    FLOW_XON_XOFF = &H400S
  End Enum


  ''■変数宣言
  ''--------------------------------------
  ''  FTD2XX.DLL 変数
  ''--------------------------------------
  Public Usb As New ClsUsb


  ''■関数
  ''――――――――――――――――――――――――――――――――――――――
  ''  文字列の先頭よりsz分を返す
  ''      sz が 0 の場合は NULLターミネータまでの文字列を返す
  ''  引数  strBuffer : 位置文字列
  ''        sz        : 返す文字列長
  ''――――――――――――――――――――――――――――――――――――――
  Private Function GetString( _
                    ByRef strBuffer As String, _
                    ByRef sz As Integer) As String
    ' A non-zero sz returns the first sz characters. With sz = 0 the text is cut at the first NUL,
    ' so "ABC" & vbNullChar & "  " gives "ABC". Both arguments are ByRef but neither is changed.
    If (sz <> 0) Then
      GetString = Microsoft.VisualBasic.Left$(strBuffer, sz)
      Exit Function
    End If

    GetString = Microsoft.VisualBasic.Left$(strBuffer, InStr(strBuffer, vbNullChar) - 1)
    Exit Function
  End Function

  '――――――――――――――――――――――――――――――――――――――
  '   接続されている FTDI 社のUSB デバイス数を返す
  '   引数   : なし
  '   戻り値 : FTDI 社のUSB デバイス数
  '――――――――――――――――――――――――――――――――――――――
  Public Function Usb_GetDeviceCount() As Integer
    Dim Index As Integer
    Dim strBuffer As String
    strBuffer = vbNullChar
    ' Index receives the device count. On any non-OK status the function reports 0 devices instead
    ' of an error code, and the status stays in FT_Result.
    FT_Result = FTD2XX.FT_GetNumberOfDevices(Index, strBuffer, &H80000000)
    If (FT_Result <> FTD2XX.FT_RESULT_t.FT_OK) Then
      Return 0
    End If
    Return Index
  End Function

  '――――――――――――――――――――――――――――――――――――――
  '   製品説明を返す
  '   引数   : Index : デバイス番号
  '   戻り値 : FTDI社のUSBデバイスの製品説明
  '――――――――――――――――――――――――――――――――――――――
  Public Function Usb_GetDeviceDescription(ByVal Index As Integer) As String
    ' The API fills a 64-character space buffer. GetString with sz = 0 then cuts the text at the
    ' first NUL. On failure an empty string is returned and FT_Result keeps the status.
    Dim strBuffer As String = Space$(64)
    Dim sz As Integer

    FT_Result = FTD2XX.FT_GetDeviceString(Index, strBuffer, &H40000002)
    If (FT_Result <> FTD2XX.FT_RESULT_t.FT_OK) Then
      Return ""
    End If

    sz = 0
    Usb_GetDeviceDescription = GetString(strBuffer, sz)
  End Function

  '――――――――――――――――――――――――――――――――――――――
  '   シリアル番号を返す
  '   引数   : Index : デバイス番号
  '   戻り値 : FTDI社のUSBデバイスのシリアル番号
  '――――――――――――――――――――――――――――――――――――――
  Public Function Usb_GetDeviceSerialNo(ByVal Index As Integer) As String
    ' Same scheme as the description query, but with a 16-character buffer for the serial number.
    Dim strBuffer As String = Space$(16)
    Dim sz As Integer

    FT_Result = FTD2XX.FT_GetDeviceString(Index, strBuffer, &H40000001)
    If (FT_Result <> FTD2XX.FT_RESULT_t.FT_OK) Then
      Return ""
    End If

    sz = 0
    Usb_GetDeviceSerialNo = GetString(strBuffer, sz)
  End Function

  '――――――――――――――――――――――――――――――――――――――
  '   指定されたデバイスをオープンする
  '   引数   : mode   : USB_OPEN_INDEX / USB_OPEN_SERIALNO / USB_OPEN_DESCRIPTION
  '            index  : デバイス番号
  '   戻り値 : ステータス / エラー・コード
  '――――――――――――――――――――――――――――――――――――――
  Public Function Usb_DeviceOpen( _
                    ByVal mode As enumUSB_OPENTYPE, _
                    ByVal index As Integer) As Integer

    ' This overload opens by index only. The serial-number and description modes return
    ' FT_INVALID_PARAMETER at once, without touching the device.
    Select Case (mode)
      Case enumUSB_OPENTYPE.USB_OPEN_INDEX
        FT_Result = CType(Usb.DeviceOpenByIndex(index), FTD2XX.FT_RESULT_t)
      Case enumUSB_OPENTYPE.USB_OPEN_SERIALNO
        FT_Result = FTD2XX.FT_RESULT_t.FT_INVALID_PARAMETER
        Return CType(FT_Result, Integer)
      Case enumUSB_OPENTYPE.USB_OPEN_DESCRIPTION
        FT_Result = FTD2XX.FT_RESULT_t.FT_INVALID_PARAMETER
        Return CType(FT_Result, Integer)
    End Select

    ' After a successful open, the buffers are purged and then both timeouts are set to 100. Each
    ' step runs only if the one before returned FT_OK, so the result is the status of the first
    ' step that failed. For example, if the open succeeds but Purge fails, SetTimeout is skipped
    ' and the Purge status is returned.
    If (FT_Result = FTD2XX.FT_RESULT_t.FT_OK) Then
      FT_Result = Usb.Purge()
      If (FT_Result = FTD2XX.FT_RESULT_t.FT_OK) Then
        FT_Result = CType(Usb.SetTimeout(100, 100), FTD2XX.FT_RESULT_t)
      End If
    End If
    Return CType(FT_Result, Integer)
  End Function

  '――――――――――――――――――――――――――――――――――――――
  '   指定されたデバイスをオープンする
  '   引数   : mode   : USB_OPEN_INDEX / USB_OPEN_SERIALNO / USB_OPEN_DESCRIPTION
  '            name   : デバイス名（シリアル番号 / デバイス説明）
  '   戻り値 : ステータス / エラー・コード
  '――――――――――――――――――――――――――――――――――――――
  Public Function Usb_DeviceOpen(ByVal mode As enumUSB_OPENTYPE, _
                                  ByVal name As String) As Integer
    ' This overload is the mirror of the index one: name is treated as a serial number or a
    ' description, and index mode is rejected with FT_INVALID_PARAMETER.
    Select Case (mode)
      Case enumUSB_OPENTYPE.USB_OPEN_INDEX
        FT_Result = FTD2XX.FT_RESULT_t.FT_INVALID_PARAMETER
        Return CType(FT_Result, Integer)
      Case enumUSB_OPENTYPE.USB_OPEN_SERIALNO
        FT_Result = CType(Usb.DeviceOpenBySerialNumber(name), FTD2XX.FT_RESULT_t)
      Case enumUSB_OPENTYPE.USB_OPEN_DESCRIPTION
        FT_Result = CType(Usb.DeviceOpenByDescription(name), FTD2XX.FT_RESULT_t)
    End Select

    ' The same purge-then-timeout sequence as the index overload, stopping at the first status
    ' that is not FT_OK.
    If (FT_Result = FTD2XX.FT_RESULT_t.FT_OK) Then
      FT_Result = Usb.Purge()
      If (FT_Result = FTD2XX.FT_RESULT_t.FT_OK) Then
        FT_Result = CType(Usb.SetTimeout(100, 100), FTD2XX.FT_RESULT_t)
      End If
    End If
    Return CType(FT_Result, Integer)
  End Function

  '――――――――――――――――――――――――――――――――――――――
  '   通信設定
  '   引数   : baud      : ボーレート
  '            parity    : パリティー
  '            databits  : データビット数
  '            stopbits  : ストップビット数
  '   戻り値 : ステータス / エラー・コード
  '――――――――――――――――――――――――――――――――――――――
  Public Function Usb_SetConfig( _
            ByVal baud As enumUSB_CONFIG_BAUDRATE, _
            ByVal parity As enumUSB_CONFIG_PARITY, _
            ByVal databits As enumUSB_CONFIG_DATA_BITS, _
            ByVal stopbits As enumUSB_CONFIG_STOP_BITS) As Integer
    ' Passes the ClsUsb status straight through; FT_Result is not updated here.
    Usb_SetConfig = Usb.SetConfig(baud, parity, databits, stopbits)
  End Function

  '――――――――――――――――――――――――――――――――――――――
  '   デバイスのクローズ
  '   引数   : なし
  '   戻り値 : ステータス / エラー・コード
  '――――――――――――――――――――――――――――――――――――――
  Public Function Usb_DeviceClose() As Integer
    ' Close status comes straight from ClsUsb; FT_Result is left as it was.
    Usb_DeviceClose = Usb.DeviceClose()
  End Function

  'BCC計算関数
  Public Function CalcBcc(ByRef dt As String) As String
    ' Sums the character codes from the second character to the next-to-last, so the first and
    ' last characters are excluded. The negated sum is formatted in hex and only the last two
    ' digits are kept. This makes the sum plus the BCC zero modulo 256. Example: "#AB$" sums 65+66
    ' = 131, Hex$(-131) is "FF7D", and the result is "7D" (131+125 = 256). Strings shorter than
    ' three characters give "00". The running sum is a Short, so CShort throws OverflowException
    ' past 32767.
    Dim i As Int16
    Dim bcc As Short
    For i = 2 To Len(dt) - 1
      bcc = CShort(bcc + Asc(Mid(dt, i, 1)))
    Next i
    CalcBcc = Microsoft.VisualBasic.Right$("00" + Hex$(-bcc), 2)
  End Function


End Module
