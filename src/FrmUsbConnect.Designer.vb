<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmUsbConnect
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblDeviceTitle = New System.Windows.Forms.Label()
        Me.lstDevice = New System.Windows.Forms.ListBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblDeviceTitle
        '
        Me.lblDeviceTitle.Location = New System.Drawing.Point(12, 9)
        Me.lblDeviceTitle.Name = "lblDeviceTitle"
        Me.lblDeviceTitle.Size = New System.Drawing.Size(360, 12)
        Me.lblDeviceTitle.TabIndex = 0
        Me.lblDeviceTitle.Text = "No.　製品説明　シリアル番号"
        Me.lblDeviceTitle.AutoSize = True
        '
        'lstDevice
        '
        Me.lstDevice.Location = New System.Drawing.Point(12, 27)
        Me.lstDevice.Name = "lstDevice"
        Me.lstDevice.Size = New System.Drawing.Size(360, 100)
        Me.lstDevice.TabIndex = 1
        Me.lstDevice.FormattingEnabled = True
        Me.lstDevice.ItemHeight = 12
        Me.lstDevice.TabStop = False
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(297, 135)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "閉じる"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'FrmUsbConnect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 170)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lstDevice)
        Me.Controls.Add(Me.lblDeviceTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmUsbConnect"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "USB接続状態"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblDeviceTitle As System.Windows.Forms.Label
    Friend WithEvents lstDevice As System.Windows.Forms.ListBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
