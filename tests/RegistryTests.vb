''' <summary>
''' The settings kept in the registry, the calibration window on a fresh registry, and the BCC of
''' a framed command.
''' </summary>
Public Class RegistryTests

    <Fact>
    Public Sub InitRegistry_WritesVersionAndDefaults_ThenLoadsWithoutMessage()
        FreshRegistry()

        ' GetSetting reads the application's registry section directly, so this checks what
        ' FreshRegistry wrote and not any loaded value.
        Assert.Equal("0.01", GetSetting("CS_DSP", "SYSTEM", "Version"))
        Assert.Equal("1", GetSetting("CS_DSP", "SYSTEM", "LogInterval"))
        Assert.Equal("C:\CS_DSP\Data", GetSetting("CS_DSP", "SYSTEM", "DataSaveFolder"))
        Assert.Equal("0", GetSetting("CS_DSP", "SYSTEM", "OperatorRegCount"))

        ' version 0.01 is current: Load_Registry reads every group and shows no message
        Load_Registry()
        Assert.Equal(1, PsInfo.LogInterval)
        Assert.Equal(1.0F, PsInfo.K_Value)
        Assert.Equal("C:\CS_DSP\Data", DataSaveFolder)
        ' A count of 0 in the registry loads as an empty operator list.
        Assert.Equal(0, OperatorInfo.OperatorNames.Count)
    End Sub

    <Fact>
    Public Sub CalibrationWindow_OpensOnFreshRegistry()
        FreshRegistry()
        Load_Registry()
        Using form As New frmCal_Co2()
            Click(form, "FrmCal_Co2_Load")
            ' On a fresh registry, loading the window puts a reference gas value from 400 to 2000
            ' in the control, equal to SetData.Co2StdGas.
            Assert.InRange(form.UdCo2StdGas.Value, 400D, 2000D)
            Assert.Equal(CDec(SetData.Co2StdGas), form.UdCo2StdGas.Value)
        End Using
        ' The value shown is also written to the registry.
        Assert.Equal(SetData.Co2StdGas.ToString(), GetSetting("CS_DSP", "SYSTEM", "Co2StdGas"))
    End Sub

    <Fact>
    Public Sub Setup_RoundTripsIntervalAndK()
        FreshRegistry()
        PsInfo.LogInterval = 120
        PsInfo.K_Value = 1.25F
        Reg_Save_Setup()
        ' Zeroing the fields first means the assertions pass only if Reg_Load_Setup reads the
        ' values back.
        PsInfo.LogInterval = 0
        PsInfo.K_Value = 0
        Reg_Load_Setup()
        Assert.Equal(120, PsInfo.LogInterval)
        Assert.Equal(1.25F, PsInfo.K_Value)
    End Sub

    <Fact>
    Public Sub OperatorList_RoundTripsWithCountAndLast()
        FreshRegistry()
        OperatorInfo.OperatorNames = New Collection From {"佐藤", "鈴木"}
        OperatorInfo.LastOperator = "鈴木"
        Reg_Save_OperatorInfo()
        ' OperatorInfo is reset, so every value asserted below must come from the registry.
        OperatorInfo = Nothing
        Reg_Load_OperatorInfo()
        Assert.Equal(2S, OperatorInfo.OperatorRegCount)
        ' A Collection counts from 1, so index 1 is the first name saved.
        Assert.Equal("佐藤", OperatorInfo.OperatorNames(1))
        Assert.Equal("鈴木", OperatorInfo.OperatorNames(2))
        Assert.Equal("鈴木", OperatorInfo.LastOperator)
    End Sub

    <Fact>
    Public Sub Person_IsKeptBySaveDataAndLoadData()
        SetData.Person = "山田"
        SaveData()
        SetData.Person = ""
        LoadData()
        Assert.Equal("山田", SetData.Person)
    End Sub

    <Fact>
    Public Sub FramedCommand_BccMakesBodySumZero()
        Dim frame As String = Chr(cSTX) & "WST:0060,01250" & Chr(cETX)
        Dim bcc As String = CalcBcc(frame)
        Dim sum As Integer = Convert.ToInt32(bcc, 16)
        For Each c As Char In "WST:0060,01250"
            sum += AscW(c)
        Next
        Assert.Equal(2, bcc.Length)
        ' The STX and ETX are not part of this sum. The body's character codes add up to 802,
        ' whose low byte is 34 (0x22), so only the two-digit BCC DE (222) brings the sum to 0
        ' modulo 256.
        Assert.Equal(0, sum Mod 256)
    End Sub

End Class
