Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Helpers of the tests: a CS-1 state file for the device stand-in, the opened link, and calls
''' to the forms' private handlers as their events would make them.
''' </summary>
Module TestSupport

    Public Const SAMPLE_STATE As String =
        "serial,CS1-0042" & vbLf & "version,2.05" & vbLf & "interval,30" & vbLf & "k,1.250" & vbLf &
        "co2,612" & vbLf & "gas,1000" & vbLf & "clock,-3600" & vbLf &
        "log,2026/12/01 10:00:00,60,1.000" & vbLf & "412,23.5,48.1" & vbLf & "418,23.6,48.0" & vbLf & "430,-1.2,47.5" & vbLf &
        "log,2026/12/02 09:30:00,10,1.500" & vbLf & "455,21.0,40.2" & vbLf

    ''' <summary>
    ''' Connects the stand-in logger to a new state file holding text and returns its path.
    ''' </summary>
    Public Function ConnectDevice(Optional ByVal text As String = SAMPLE_STATE) As String
        Dim path As String = System.IO.Path.GetTempFileName()
        File.WriteAllText(path, text)
        Environment.SetEnvironmentVariable("CS1_DEVICE", path)
        Return path
    End Function

    Public Sub DisconnectDevice()
        Environment.SetEnvironmentVariable("CS1_DEVICE", Nothing)
    End Sub

    ''' <summary>
    ''' Opens the link as every device job does: by description, then 38400 baud 8N1.
    ''' </summary>
    Public Sub OpenLink()
        Assert.Equal(0, Usb_DeviceOpen(enumUSB_OPENTYPE.USB_OPEN_DESCRIPTION, "COMM-01"))
        Assert.Equal(0, Usb_SetConfig(enumUSB_CONFIG_BAUDRATE.BAUD_38400, enumUSB_CONFIG_PARITY.PARITY_NONE, enumUSB_CONFIG_DATA_BITS.DATA_8, enumUSB_CONFIG_STOP_BITS.STOP_1))
    End Sub

    Public Function CallPrivate(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Dim m As MethodInfo = target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
        Return m.Invoke(target, args)
    End Function

    ''' <summary>
    ''' Raises a form's Click-style handler with an empty EventArgs.
    ''' </summary>
    Public Sub Click(ByVal form As Object, ByVal handler As String, Optional ByVal sender As Object = Nothing)
        CallPrivate(form, handler, sender, EventArgs.Empty)
    End Sub

    Public Function Field(Of T)(ByVal target As Object, ByVal name As String) As T
        Return CType(target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(target), T)
    End Function

    ''' <summary>
    ''' The main window as the program makes it (its default instance), loaded as when started
    ''' without arguments.
    ''' </summary>
    Public Function LoadedMainForm() As FrmMain
        Dim app As Object = My.MyProject.Application
        GetType(ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(app, New ObjectModel.ReadOnlyCollection(Of String)(New String() {}))
        Dim form As FrmMain = My.MyProject.Forms.FrmMain
        Click(form, "FrmMain_Load")
        Return form
    End Function

    ''' <summary>
    ''' A registry that has been set up once, so that loading it shows no message.
    ''' </summary>
    Public Sub FreshRegistry()
        If GetSetting("CS_DSP", "SYSTEM", "Version", "") <> "" Then DeleteSetting("CS_DSP")
        Init_Registry()
    End Sub

End Module
