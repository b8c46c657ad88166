' STAND-IN: not FTDI's D2XX driver and not a CS-1 logger. It gives ClsUsb and UsbModule the D2XX
' calls they make, with one simulated CS-1 behind them, so the program runs on a machine without
' the device. The logger answers from the state file that the setting CS1_DEVICE (an environment
' variable) names; unset, or naming no file, means that no device is connected. Replies come at
' the link's pace (baud / 10 characters a second) and a NAK drops what is still unsent.
Imports System.Collections.Generic
Imports System.Globalization
Imports System.IO

Public Module FTD2XX

    Public Enum FT_RESULT_t
        FT_OK = 0
        FT_INVALID_HANDLE = 1
        FT_DEVICE_NOT_FOUND = 2
        FT_INVALID_PARAMETER = 6
    End Enum

    Public Const FT_OPEN_BY_SERIAL_NUMBER As Integer = 1
    Public Const FT_OPEN_BY_DESCRIPTION As Integer = 2
    Public Const FT_PURGE_RX As Integer = 1
    Public Const FT_PURGE_TX As Integer = 2

    Private Const DEVICE_DESCRIPTION As String = "COMM-01"
    Private Const DEVICE_HANDLE As Integer = 1

    Private Logger As Cs1Logger

    Private Function StateFile() As String
        Dim name As String = Environment.GetEnvironmentVariable("CS1_DEVICE")
        If String.IsNullOrEmpty(name) OrElse Not File.Exists(name) Then Return Nothing
        Return name
    End Function

    Public Function FT_GetNumberOfDevices(ByRef count As Integer, ByVal buffer As String, ByVal flags As Integer) As FT_RESULT_t
        count = If(StateFile() Is Nothing, 0, 1)
        Return FT_RESULT_t.FT_OK
    End Function

    ''' <summary>
    ''' flags &amp;H40000001 asks for the serial number, &amp;H40000002 for the description; the answer
    ''' is written over the start of buffer and ends with a NUL.
    ''' </summary>
    Public Function FT_GetDeviceString(ByVal index As Integer, ByRef buffer As String, ByVal flags As Integer) As FT_RESULT_t
        Dim name As String = StateFile()
        If name Is Nothing OrElse index <> 0 Then Return FT_RESULT_t.FT_DEVICE_NOT_FOUND
        Dim value As String
        Select Case flags And 3
            Case FT_OPEN_BY_SERIAL_NUMBER
                value = New Cs1Logger(name).Setting("serial")
            Case FT_OPEN_BY_DESCRIPTION
                value = DEVICE_DESCRIPTION
            Case Else
                Return FT_RESULT_t.FT_INVALID_PARAMETER
        End Select
        value &= vbNullChar
        buffer = If(value.Length < buffer.Length, value & buffer.Substring(value.Length), value)
        Return FT_RESULT_t.FT_OK
    End Function

    Public Function FT_Open(ByVal index As Integer, ByRef handle As Integer) As FT_RESULT_t
        Return OpenDevice(index = 0, handle)
    End Function

    Public Function FT_OpenEx(ByVal arg As String, ByVal flags As Integer, ByRef handle As Integer) As FT_RESULT_t
        Dim name As String = StateFile()
        Select Case flags
            Case FT_OPEN_BY_DESCRIPTION
                Return OpenDevice(arg = DEVICE_DESCRIPTION, handle)
            Case FT_OPEN_BY_SERIAL_NUMBER
                Return OpenDevice(name IsNot Nothing AndAlso arg = New Cs1Logger(name).Setting("serial"), handle)
        End Select
        Return FT_RESULT_t.FT_INVALID_PARAMETER
    End Function

    Private Function OpenDevice(ByVal matches As Boolean, ByRef handle As Integer) As FT_RESULT_t
        Dim name As String = StateFile()
        If name Is Nothing OrElse Not matches Then Return FT_RESULT_t.FT_DEVICE_NOT_FOUND
        Logger = New Cs1Logger(name)
        handle = DEVICE_HANDLE
        Return FT_RESULT_t.FT_OK
    End Function

    Private Function Opened(ByVal handle As Integer) As Boolean
        Return handle = DEVICE_HANDLE AndAlso Logger IsNot Nothing
    End Function

    Public Function FT_Close(ByVal handle As Integer) As FT_RESULT_t
        If Not Opened(handle) Then Return FT_RESULT_t.FT_INVALID_HANDLE
        Logger = Nothing
        Return FT_RESULT_t.FT_OK
    End Function

    ''' <summary>
    ''' The D2XX purge clears only what the driver has buffered; here a receive purge also throws
    ''' away the part of the reply that has not been carried yet, and the transmit mask does nothing
    ''' because writes are taken at once.
    ''' </summary>
    Public Function FT_Purge(ByVal handle As Integer, ByVal mask As Integer) As FT_RESULT_t
        If Not Opened(handle) Then Return FT_RESULT_t.FT_INVALID_HANDLE
        If (mask And FT_PURGE_RX) <> 0 Then Logger.DropReply()
        Return FT_RESULT_t.FT_OK
    End Function

    ''' <summary>
    ''' The timeouts are accepted but ignored.
    ''' </summary>
    Public Function FT_SetTimeouts(ByVal handle As Integer, ByVal readTimeout As Integer, ByVal writeTimeout As Integer) As FT_RESULT_t
        Return If(Opened(handle), FT_RESULT_t.FT_OK, FT_RESULT_t.FT_INVALID_HANDLE)
    End Function

    Public Function FT_SetBaudRate(ByVal handle As Integer, ByVal baud As Integer) As FT_RESULT_t
        If Not Opened(handle) Then Return FT_RESULT_t.FT_INVALID_HANDLE
        If baud <= 0 Then Return FT_RESULT_t.FT_INVALID_PARAMETER
        Logger.Baud = baud
        Return FT_RESULT_t.FT_OK
    End Function

    ''' <summary>
    ''' Word length, stop bits and parity are neither checked nor used; only the baud rate set
    ''' earlier changes how fast a reply arrives.
    ''' </summary>
    Public Function FT_SetDataCharacteristics(ByVal handle As Integer, ByVal wordLength As Byte, ByVal stopBits As Byte, ByVal parity As Byte) As FT_RESULT_t
        Return If(Opened(handle), FT_RESULT_t.FT_OK, FT_RESULT_t.FT_INVALID_HANDLE)
    End Function

    ''' <summary>
    ''' Every byte is handed to the simulated device at once, so written always equals count and no
    ''' write timeout can occur.
    ''' </summary>
    Public Function FT_Write(ByVal handle As Integer, ByVal buffer() As Byte, ByVal count As Integer, ByRef written As Integer) As FT_RESULT_t
        written = 0
        If Not Opened(handle) Then Return FT_RESULT_t.FT_INVALID_HANDLE
        For i As Integer = 0 To count - 1
            Logger.Take(ChrW(buffer(i)))
        Next
        written = count
        Return FT_RESULT_t.FT_OK
    End Function

    Public Function FT_GetQueueStatus(ByVal handle As Integer, ByRef rxBytes As Integer) As FT_RESULT_t
        rxBytes = 0
        If Not Opened(handle) Then Return FT_RESULT_t.FT_INVALID_HANDLE
        rxBytes = Logger.Arrived()
        Return FT_RESULT_t.FT_OK
    End Function

    ''' <summary>
    ''' Unlike the D2XX FT_Read, which waits up to the read timeout for count bytes, this returns at
    ''' once with only what has arrived, possibly nothing.
    ''' </summary>
    Public Function FT_Read(ByVal handle As Integer, ByVal buffer() As Byte, ByVal count As Integer, ByRef returned As Integer) As FT_RESULT_t
        returned = 0
        If Not Opened(handle) Then Return FT_RESULT_t.FT_INVALID_HANDLE
        Dim data As String = Logger.Read(count)
        For i As Integer = 0 To data.Length - 1
            buffer(i) = CByte(AscW(data(i)))
        Next
        returned = data.Length
        Return FT_RESULT_t.FT_OK
    End Function

    ''' <summary>
    ''' The simulated CS-1: settings and log files read from the state file, written back after a
    ''' command that changes them.
    ''' </summary>
    Private Class Cs1Logger
        Private Class LogFile
            Public Start As Date
            Public Interval As Integer
            Public K As Double
            Public Records As New List(Of String())
        End Class

        Private Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
        Private Const DATE_FORMAT As String = "yyyy/MM/dd HH:mm:ss"
        Private ReadOnly SettingNames() As String = {"serial", "version", "interval", "k", "co2", "gas", "clock"}
        Private ReadOnly Settings As New Dictionary(Of String, String)
        Private ReadOnly Logs As New List(Of LogFile)
        Private ReadOnly FileName As String

        Public Baud As Integer = 9600
        Private Incoming As String = ""
        Private Reply As String = ""
        Private ReplyRead As Integer
        Private ReplyClock As New Stopwatch

        Public Sub New(ByVal name As String)
            FileName = name
            For Each line As String In File.ReadAllLines(name)
                Dim f() As String = line.Trim().Split(","c)
                If f(0) = "" Then Continue For
                If f(0) = "log" Then
                    Logs.Add(New LogFile With {.Start = Date.ParseExact(f(1), DATE_FORMAT, Inv), .Interval = CInt(f(2)), .K = Double.Parse(f(3), Inv)})
                ElseIf Array.IndexOf(SettingNames, f(0)) >= 0 Then
                    Settings(f(0)) = f(1)
                ElseIf Logs.Count > 0 Then
                    Logs(Logs.Count - 1).Records.Add(f)
                End If
            Next
        End Sub

        Public Function Setting(ByVal name As String) As String
            Dim value As String = Nothing
            Return If(Settings.TryGetValue(name, value), value, "")
        End Function

        Private Function Number(ByVal name As String) As Double
            Dim value As Double
            Double.TryParse(Setting(name), NumberStyles.Float, Inv, value)
            Return value
        End Function

        Private Sub Save()
            Dim lines As New List(Of String)
            For Each name As String In SettingNames
                If Settings.ContainsKey(name) Then lines.Add(name & "," & Settings(name))
            Next
            For Each log As LogFile In Logs
                lines.Add(String.Join(",", "log", log.Start.ToString(DATE_FORMAT, Inv), log.Interval.ToString(Inv), log.K.ToString("0.000", Inv)))
                For Each record As String() In log.Records
                    lines.Add(String.Join(",", record))
                Next
            Next
            File.WriteAllLines(FileName, lines)
        End Sub

        ''' <summary>
        ''' One character from the computer: a NAK drops the rest of the reply; an EOT ends a
        ''' frame, which is then answered.
        ''' </summary>
        Public Sub Take(ByVal c As Char)
            If AscW(c) = &H15 Then
                DropReply()
                Incoming = ""
                Return
            End If
            Incoming &= c
            If AscW(c) <> 4 Then Return
            Dim frame As String = Incoming
            Incoming = ""
            Dim s As Integer = frame.IndexOf(ChrW(2))
            Dim e As Integer = frame.LastIndexOf(ChrW(3))
            Dim answerBody As String = "9"
            If s >= 0 AndAlso e > s AndAlso frame.Length = e + 4 AndAlso BccOk(frame.Substring(s + 1, e - s - 1), frame.Substring(e + 1, 2)) Then
                Try
                    answerBody = Answer(frame.Substring(s + 1, e - s - 1))
                Catch ex As FormatException
                    answerBody = "1"
                End Try
            End If
            Reply = ChrW(2) & answerBody & ChrW(3) & Bcc(answerBody) & ChrW(4)
            ReplyRead = 0
            ReplyClock.Restart()
        End Sub

        Private Shared Function Sum(ByVal text As String) As Integer
            Dim total As Integer
            For Each ch As Char In text
                total += AscW(ch)
            Next
            Return total
        End Function

        Private Shared Function Bcc(ByVal body As String) As String
            Return ((256 - Sum(body) Mod 256) Mod 256).ToString("X2")
        End Function

        Private Shared Function BccOk(ByVal body As String, ByVal bccText As String) As Boolean
            Dim value As Integer
            If Not Integer.TryParse(bccText, NumberStyles.HexNumber, Inv, value) Then Return False
            Return (Sum(body) + value) Mod 256 = 0
        End Function

        ''' <summary>
        ''' The reply's body (status digit and fields) to one command body.
        ''' </summary>
        Private Function Answer(ByVal body As String) As String
            Dim cmd As String = If(body.Length >= 4 AndAlso body(3) = ":"c, body.Substring(0, 3), "")
            Dim arg As String = If(cmd = "", "", body.Substring(4))
            Select Case cmd
                Case "RID"
                    Return String.Join(",", "0", Setting("version"), Logs.Count.ToString(), Setting("interval"), (Number("k") * 1000).ToString("0000", Inv), "CS-1")
                Case "RCL"
                    Return "0," & Now.AddSeconds(Number("clock")).ToString("yyyyMMddHHmmss", Inv)
                Case "WCL"
                    Dim clock As Date = Date.ParseExact(arg, "yyyyMMddHHmmss", Inv)
                    Settings("clock") = Math.Round((clock - Now).TotalSeconds).ToString(Inv)
                Case "WST"
                    Dim f() As String = arg.Split(","c)
                    If f.Length <> 2 Then Throw New FormatException()
                    Settings("interval") = Integer.Parse(f(0), Inv).ToString(Inv)
                    Settings("k") = (Integer.Parse(f(1), Inv) / 1000).ToString("0.000", Inv)
                Case "RLF", "RLG"
                    Dim n As Integer = Integer.Parse(arg, Inv)
                    If n < 1 OrElse n > Logs.Count Then Return "4"
                    Dim log As LogFile = Logs(n - 1)
                    If cmd = "RLF" Then
                        Return String.Join(",", "0", n.ToString("00"), log.Start.ToString("yyMMddHHmmss", Inv), log.Interval.ToString(Inv), (log.K * 1000).ToString("00000", Inv), log.Records.Count.ToString("00000"))
                    End If
                    Dim text As New Text.StringBuilder("0")
                    For Each record As String() In log.Records
                        text.Append(","c).Append(record(0))
                        text.Append(","c).Append(Math.Round(Double.Parse(record(1), Inv) * 10).ToString(Inv))
                        text.Append(","c).Append(Math.Round(Double.Parse(record(2), Inv) * 10).ToString(Inv))
                    Next
                    Return text.ToString()
                Case "ELF"
                    Logs.Clear()
                Case "RMC"
                    Return "0," & CInt(Number("co2")).ToString("0000")
                Case "WCC"
                    Settings("gas") = Integer.Parse(arg, Inv).ToString(Inv)
                Case Else
                    Return "9"
            End Select
            Save()
            Return "0"
        End Function

        Public Sub DropReply()
            Reply = Reply.Substring(0, ReplyRead)
        End Sub

        ''' <summary>
        ''' The characters of the reply that the link has carried so far and were not read yet.
        ''' </summary>
        Public Function Arrived() As Integer
            Dim sent As Long = CLng(ReplyClock.Elapsed.TotalSeconds * Baud / 10)
            Return CInt(Math.Min(Reply.Length, sent)) - ReplyRead
        End Function

        Public Function Read(ByVal count As Integer) As String
            Dim n As Integer = Math.Max(0, Math.Min(count, Arrived()))
            Dim data As String = Reply.Substring(ReplyRead, n)
            ReplyRead += n
            Return data
        End Function
    End Class

End Module
