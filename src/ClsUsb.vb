''' <summary>
''' The link to one FTDI USB device through the D2XX calls. SendStatus and ReceiveStatus keep the
''' status of the last Send and Receive (0 is FT_OK).
''' </summary>
Public Class ClsUsb

    ''' <summary>
    ''' Filled by whichever DeviceOpen function succeeds, through the ByRef argument, and passed to
    ''' every later call; DeviceClose sets it back to 0 whatever FT_Close returned.
    ''' </summary>
    Private Handle As Integer

    Public SendStatus As Integer
    Public ReceiveStatus As Integer

    Public Function DeviceOpenByIndex(ByVal index As Integer) As Integer
        Return FTD2XX.FT_Open(index, Handle)
    End Function

    Public Function DeviceOpenBySerialNumber(ByVal serialNumber As String) As Integer
        Return FTD2XX.FT_OpenEx(serialNumber, FTD2XX.FT_OPEN_BY_SERIAL_NUMBER, Handle)
    End Function

    Public Function DeviceOpenByDescription(ByVal description As String) As Integer
        Return FTD2XX.FT_OpenEx(description, FTD2XX.FT_OPEN_BY_DESCRIPTION, Handle)
    End Function

    ' 送受信バッファのクリア
    Public Function Purge() As FTD2XX.FT_RESULT_t
        Return FTD2XX.FT_Purge(Handle, FTD2XX.FT_PURGE_RX Or FTD2XX.FT_PURGE_TX)
    End Function

    ' タイムアウト[msec]
    Public Function SetTimeout(ByVal readTimeout As Integer, ByVal writeTimeout As Integer) As Integer
        Return FTD2XX.FT_SetTimeouts(Handle, readTimeout, writeTimeout)
    End Function

    ' ボーレート、データビット、ストップビット、パリティー
    Public Function SetConfig(ByVal baud As Integer, ByVal parity As Integer, ByVal databits As Integer, ByVal stopbits As Integer) As Integer
        ' The baud rate is set first and the data characteristics only if that succeeded, so the
        ' result is the first status that was not FT_OK.
        SetConfig = FTD2XX.FT_SetBaudRate(Handle, baud)
        If SetConfig = FTD2XX.FT_RESULT_t.FT_OK Then
            ' The arguments are reordered here: this method takes parity before databits, but the
            ' D2XX call takes word length, then stop bits, then parity.
            SetConfig = FTD2XX.FT_SetDataCharacteristics(Handle, CByte(databits), CByte(stopbits), CByte(parity))
        End If
    End Function

    Public Function DeviceClose() As Integer
        DeviceClose = FTD2XX.FT_Close(Handle)
        Handle = 0
    End Function

    Public Sub Send(ByVal data As String)
        ' Characters outside ASCII become '?' in the bytes sent.
        Dim buffer() As Byte = System.Text.Encoding.ASCII.GetBytes(data)
        Dim written As Integer
        SendStatus = FTD2XX.FT_Write(Handle, buffer, buffer.Length, written)
    End Sub

    ''' <summary>
    ''' Reads what has arrived, without waiting, into data and returns the number of characters.
    ''' </summary>
    Public Function Receive(ByRef data As String) As Integer
        Dim count As Integer
        data = ""
        ReceiveStatus = FTD2XX.FT_GetQueueStatus(Handle, count)
        ' A failed status and an empty queue both return 0 with data left empty; ReceiveStatus
        ' tells them apart.
        If ReceiveStatus <> FTD2XX.FT_RESULT_t.FT_OK OrElse count = 0 Then Return 0
        Dim buffer(count - 1) As Byte
        ' count goes in again as the ByRef result, so after a shorter read the string below holds
        ' only the bytes that came back.
        ReceiveStatus = FTD2XX.FT_Read(Handle, buffer, count, count)
        data = System.Text.Encoding.ASCII.GetString(buffer, 0, count)
        Return count
    End Function

End Class
