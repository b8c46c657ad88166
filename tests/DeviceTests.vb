''' <summary>
''' The logger's jobs through the program's own link code over the CS-1 stand-in, and the
''' link's error paths.
''' </summary>
Public Class DeviceTests
    Implements IDisposable

    Private ReadOnly StatePath As String = ConnectDevice()

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this runs after every test: it closes the link
    ''' handle first, then disconnects the device, and only then deletes that test's state file.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Usb_DeviceClose()
        DisconnectDevice()
        File.Delete(StatePath)
    End Sub

    Private Function State() As String
        Return File.ReadAllText(StatePath)
    End Function

    ''' <summary>
    ''' Takes the second character of the first comma-separated field of a reply. Tests compare it
    ''' with "0" for success or with the numeric error-command code. A first field shorter than two
    ''' characters makes Substring throw.
    ''' </summary>
    Private Shared Function Status(ByVal reply As String) As String
        Return reply.Split(","c)(0).Substring(1, 1)
    End Function

    <Fact>
    Public Sub GetInfo_ShowsVersionFilesIntervalKClockAndRows()
        ' The registry is reset before the form loads, so the form starts from the default
        ' settings and not from what an earlier test saved.
        FreshRegistry()
        Dim form As FrmMain = LoadedMainForm()
        Click(form, "BtnGetInfo_Click")

        Assert.Equal("V2.05", form.LblVersion.Text)
        Assert.Equal("2", form.LblLogFileCount.Text)
        Assert.Equal("30", form.LblLogInterval.Text)
        Assert.Equal("1.25", form.LblKvalue.Text)
        ' the logger's clock runs an hour behind this computer's
        Dim clock As Date = Date.ParseExact(form.LblClock.Text, "yyyy/MM/dd HH:mm:ss", Nothing)
        ' The tolerance is -2 to +5 seconds against now minus one hour. For example, at 12:00:03 a
        ' label reading 11:00:00 gives 3 s and passes; the slack covers the time between the
        ' device answering and this line running.
        Assert.InRange((Now.AddHours(-1) - clock).TotalSeconds, -2, 5)
        ' Row 1 runs from 10:00:00 to 10:02:00 with three records and row 2 has one. Row 3 stays
        ' blank because the file count is 2.
        Assert.Equal("2026年12月01日 10時00分00秒", form.LblStartDateTime_1.Text)
        Assert.Equal("2026年12月01日 10時02分00秒", form.LblEndDateTime_1.Text)
        Assert.Equal("3", form.LblLogDataCount_1.Text)
        Assert.Equal("1", form.LblLogDataCount_2.Text)
        Assert.Equal("", form.LblLogDataCount_3.Text)
    End Sub

    <Fact>
    Public Sub GetLogData_DownloadsAndParsesTheSelectedLog()
        FreshRegistry()
        Dim form As FrmMain = LoadedMainForm()
        Click(form, "BtnGetInfo_Click")
        ' Clicking a row's start label selects that log, and only a selection enables the download
        ' button.
        Click(form, "LogDataFile_Click", form.LblStartDateTime_1)
        Assert.True(form.BtnGetLogData.Enabled)
        ' an empty row keeps the held selection
        Click(form, "LogDataFile_Click", form.LblLogFileNo_6)
        ' LogFileSelect counts rows from 1, so 1 here is the row clicked above, not the blank
        ' sixth row.
        Assert.Equal(1, Field(Of Integer)(form, "LogFileSelect"))

        ' The download routine is called directly, so it runs to the end before returning. It
        ' fills the shared MeasureData array.
        Assert.Equal(EnumCOMM_RESPONSE.COMM_RES_OK, CallPrivate(form, "Get_LogData_Start"))
        Assert.Equal(3, MeasureData.Length)
        Assert.Equal(412, MeasureData(0).Co2)
        Assert.Equal(48.1F, MeasureData(0).Humi)
        Assert.Equal(430, MeasureData(2).Co2)
        Assert.Equal(-1.2F, MeasureData(2).Temp)
        ' The third record lands two minutes after the 10:00:00 start, which matches the end time
        ' shown on row 1.
        Assert.Equal(#12/1/2026 10:02:00 AM#, MeasureData(2).MeasureDateTime)
    End Sub

    <Fact>
    Public Sub GetLogData_SecondClickStopsTheDownload()
        ' This appends a third log of one header line and 2000 record lines to the state file
        ' before the form connects. The download is then long enough to still be running when the
        ' stop arrives.
        Dim records As New Text.StringBuilder("log,2026/12/03 00:00:00,1,1.000" & vbLf)
        For i As Integer = 1 To 2000
            records.Append("1000,20.0,50.0" & vbLf)
        Next
        File.AppendAllText(StatePath, records.ToString())
        FreshRegistry()
        Dim form As FrmMain = LoadedMainForm()
        Click(form, "BtnGetInfo_Click")
        Click(form, "LogDataFile_Click", form.LblLogFileNo_3)

        ' the stop, as a click during the download runs it, once the first records are in
        Dim stopTimer As New Timer With {.Interval = 300}
        ' The Tick handler takes no arguments, so this is a Windows Forms timer. It can fire only
        ' while Get_LogData_Start pumps messages on this thread, which is the same way a real
        ' second click reaches the stop.
        AddHandler stopTimer.Tick, Sub()
                                       ' Stopping the timer first makes the stop routine run
                                       ' exactly once.
                                       stopTimer.Stop()
                                       CallPrivate(form, "Get_LogData_ErrorStop")
                                   End Sub
        stopTimer.Start()
        Dim watch As Stopwatch = Stopwatch.StartNew()
        Assert.Equal(EnumCOMM_RESPONSE.COMM_RES_CANCEL, CallPrivate(form, "Get_LogData_Start"))
        ' At least 250 ms shows the stop came from the 300 ms tick. Under 3000 ms shows the
        ' download ended early rather than reading all 2000 records.
        Assert.InRange(watch.ElapsedMilliseconds, 250, 3000)
        Assert.False(Field(Of Boolean)(form, "LogDataGetFlag"))
        ' Some of the 2000 records arrived, but not all of them.
        Assert.InRange(LogDataGetCount, 1, 1999)
    End Sub

    <Fact>
    Public Sub SetLogging_StoresIntervalAndK()
        OpenLink()
        Dim reply As String = ""
        Assert.Equal(EnumCOMM_RESPONSE.COMM_RES_OK, Comm_WST(120, 1.5F, reply))
        Assert.Equal("0", Status(reply))
        Assert.Contains("interval,120", State())
        ' The device stores K with three decimals, so 1.5 is kept as 1.500.
        Assert.Contains("k,1.500", State())
    End Sub

    <Fact>
    Public Sub SetClock_SendsThisComputersTime()
        OpenLink()
        Dim reply As String = ""
        Assert.Equal(EnumCOMM_RESPONSE.COMM_RES_OK, Comm_WCL(reply))
        Assert.Equal("0", Status(reply))
        ' After the clock is set, it is read back. The first 14 characters of the reply's second
        ' field are parsed as yyyyMMddHHmmss and must be within 2 s of this computer's time.
        Assert.Equal(EnumCOMM_RESPONSE.COMM_RES_OK, Comm_RCL(reply))
        Dim clock As Date = Date.ParseExact(reply.Split(","c)(1).Substring(0, 14), "yyyyMMddHHmmss", Nothing)
        Assert.InRange((Now - clock).TotalSeconds, -2, 2)
    End Sub

    <Fact>
    Public Sub LogErase_EmptiesEveryLog()
        OpenLink()
        Dim reply As String = ""
        Assert.Equal(EnumCOMM_RESPONSE.COMM_RES_OK, Comm_ELF(reply))
        Assert.Equal("0", Status(reply))
        Assert.DoesNotContain("log,", State())
        Assert.Equal(EnumCOMM_RESPONSE.COMM_RES_OK, Comm_RID(reply))
        ' After the erase, the third field of the RID reply is read back as 0.
        Assert.Equal("0", reply.Split(","c)(2))
    End Sub

    <Fact>
    Public Sub UsbConnect_ListsTheDevice_OrNone()
        Using form As New FrmUsbConnect()
            form.Show()
            ' Each entry joins the index, the description and the serial number with a full-width
            ' space.
            Assert.Equal("0　COMM-01　CS1-0042", form.lstDevice.Items(0))
        End Using
        DisconnectDevice()
        Assert.Equal(0, Usb_GetDeviceCount())
        ' With no device present, opening by description must fail; here a nonzero return is the
        ' failure.
        Assert.NotEqual(0, Usb_DeviceOpen(enumUSB_OPENTYPE.USB_OPEN_DESCRIPTION, "COMM-01"))
        Using form As New FrmUsbConnect()
            form.Show()
            Assert.Equal(1, form.lstDevice.Items.Count)
            Assert.Equal("USBデバイスが接続されていません", form.lstDevice.Items(0))
        End Using
    End Sub

    <Fact>
    Public Sub Calibration_SamplesCo2AndStoresReferenceGas()
        OpenLink()
        Using form As New frmCal_Co2()
            ' Get_Co2 takes its reading ByRef, so the value comes back through this array passed
            ' by reflection.
            Dim args() As Object = {0}
            ' Get_Co2 returns an Integer, so the enum is converted with CInt before comparing.
            Assert.Equal(CInt(EnumCOMM_RESPONSE.COMM_RES_OK), CallPrivate(form, "Get_Co2", args))
            Assert.Equal(612, args(0))
            Assert.Equal(EnumCOMM_RESPONSE.COMM_RES_OK, CallPrivate(form, "Send_Co2StdGas", 1500))
        End Using
        Assert.Contains("gas,1500", State())
    End Sub

    <Fact>
    Public Sub CalibrationFit_SolvesALine_AndRefusesEqualXs()
        Dim coefs(1) As Single
        Assert.True(Gauss(coefs, 3, 1, {0, 1, 2, 3}, {0, 3, 5, 7}))
        Assert.Equal(2.0F, coefs(0), 4)
        Assert.Equal(1.0F, coefs(1), 4)
        ' every x the same: the last pivot is zero
        Assert.False(Gauss(coefs, 3, 1, {0, 2, 2, 2}, {0, 1, 2, 3}))
    End Sub

    <Fact>
    Public Sub Receive_TimesOutWhenNothingWasSent()
        OpenLink()
        ' The reply starts non-empty so the test can see that a timeout clears it.
        Dim reply As String = "x"
        Assert.Equal(EnumCOMM_RESPONSE.COMM_RES_TIMEOUT, GetReceiveData(reply, 200))
        Assert.Equal("", reply)
    End Sub

    <Fact>
    Public Sub UnknownCommand_IsAnsweredWithCommandError()
        OpenLink()
        Dim reply As String = ""
        Assert.Equal(EnumCOMM_RESPONSE.COMM_RES_OK, CType(Send_ROC(), EnumCOMM_RESPONSE))
        Assert.Equal(EnumCOMM_RESPONSE.COMM_RES_OK, GetReceiveData(reply, 500))
        ' The status character must equal the numeric error-command code, so this holds only while
        ' that code is a single digit.
        Assert.Equal(CStr(EnumCOMM_RESPONSE.COMM_RES_ERROR_CMD), Status(reply))
    End Sub

End Class
