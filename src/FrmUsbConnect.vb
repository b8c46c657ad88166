''' <summary>
''' Lists the connected FTDI USB devices with their index, description and serial number.
''' </summary>
Public Class FrmUsbConnect

    Private Sub FrmUsbConnect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim i As Integer
        Dim count As Integer = Usb_GetDeviceCount()

        lstDevice.Items.Clear()
        If count = 0 Then
            lstDevice.Items.Add("USBデバイスが接続されていません")
        End If

        ' デバイス番号は0から
        For i = 0 To count - 1
            lstDevice.Items.Add(i.ToString & "　" & Usb_GetDeviceDescription(i) & "　" & Usb_GetDeviceSerialNo(i))
        Next

    End Sub

    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
