<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCal_Co2
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GrpSample As System.Windows.Forms.GroupBox
    Friend WithEvents LblMeasureCo2Title As System.Windows.Forms.Label
    Friend WithEvents LblMessage As System.Windows.Forms.Label
    Friend WithEvents GrpCoefs As System.Windows.Forms.GroupBox
    Friend WithEvents TxtPressCoefs As System.Windows.Forms.TextBox
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents TmrSampleInterval As System.Windows.Forms.Timer
    Friend WithEvents TmrMeasure As System.Windows.Forms.Timer
    Friend WithEvents GrpInfo As System.Windows.Forms.GroupBox
    Friend WithEvents TxtMemo As System.Windows.Forms.TextBox
    Friend WithEvents LblMemoTitle As System.Windows.Forms.Label
    Friend WithEvents LblOperatorNameTitle As System.Windows.Forms.Label
    Friend WithEvents LblDateTitle As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents CboOperatorName As System.Windows.Forms.ComboBox
    Friend WithEvents BtnFileSave As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents LblCalStdCo2Title As System.Windows.Forms.Label
    Friend WithEvents LblCalStdCo2Unit As System.Windows.Forms.Label
    Friend WithEvents UdCo2StdGas As System.Windows.Forms.NumericUpDown
    Friend WithEvents BtnCalStdCo2Set As System.Windows.Forms.Button
    Friend WithEvents BtnStartStop As System.Windows.Forms.Button
    Friend WithEvents LblMeasureCo2Unit As System.Windows.Forms.Label
    Friend WithEvents LblMeasureCo2 As System.Windows.Forms.Label
    Friend WithEvents DlgFileSave As System.Windows.Forms.SaveFileDialog

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GrpSample = New System.Windows.Forms.GroupBox()
        Me.LblMeasureCo2 = New System.Windows.Forms.Label()
        Me.BtnCalStdCo2Set = New System.Windows.Forms.Button()
        Me.LblCalStdCo2Title = New System.Windows.Forms.Label()
        Me.UdCo2StdGas = New System.Windows.Forms.NumericUpDown()
        Me.LblCalStdCo2Unit = New System.Windows.Forms.Label()
        Me.BtnStartStop = New System.Windows.Forms.Button()
        Me.LblMeasureCo2Unit = New System.Windows.Forms.Label()
        Me.LblMeasureCo2Title = New System.Windows.Forms.Label()
        Me.LblMessage = New System.Windows.Forms.Label()
        Me.GrpCoefs = New System.Windows.Forms.GroupBox()
        Me.BtnFileSave = New System.Windows.Forms.Button()
        Me.TxtPressCoefs = New System.Windows.Forms.TextBox()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.TmrSampleInterval = New System.Windows.Forms.Timer(Me.components)
        Me.TmrMeasure = New System.Windows.Forms.Timer(Me.components)
        Me.DlgFileSave = New System.Windows.Forms.SaveFileDialog()
        Me.GrpInfo = New System.Windows.Forms.GroupBox()
        Me.TxtMemo = New System.Windows.Forms.TextBox()
        Me.LblMemoTitle = New System.Windows.Forms.Label()
        Me.LblOperatorNameTitle = New System.Windows.Forms.Label()
        Me.LblDateTitle = New System.Windows.Forms.Label()
        Me.DateTimePicker = New System.Windows.Forms.DateTimePicker()
        Me.CboOperatorName = New System.Windows.Forms.ComboBox()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.GrpSample.SuspendLayout()
        CType(Me.UdCo2StdGas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpCoefs.SuspendLayout()
        Me.GrpInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'GrpSample
        '
        Me.GrpSample.Controls.Add(Me.LblMeasureCo2)
        Me.GrpSample.Controls.Add(Me.BtnCalStdCo2Set)
        Me.GrpSample.Controls.Add(Me.LblCalStdCo2Title)
        Me.GrpSample.Controls.Add(Me.UdCo2StdGas)
        Me.GrpSample.Controls.Add(Me.LblCalStdCo2Unit)
        Me.GrpSample.Controls.Add(Me.BtnStartStop)
        Me.GrpSample.Controls.Add(Me.LblMeasureCo2Unit)
        Me.GrpSample.Controls.Add(Me.LblMeasureCo2Title)
        Me.GrpSample.Location = New System.Drawing.Point(12, 16)
        Me.GrpSample.Name = "GrpSample"
        Me.GrpSample.Size = New System.Drawing.Size(337, 220)
        Me.GrpSample.TabIndex = 0
        Me.GrpSample.TabStop = False
        Me.GrpSample.Text = "サンプル取得"
        '
        'LblMeasureCo2
        '
        Me.LblMeasureCo2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblMeasureCo2.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblMeasureCo2.Location = New System.Drawing.Point(102, 71)
        Me.LblMeasureCo2.Name = "LblMeasureCo2"
        Me.LblMeasureCo2.Size = New System.Drawing.Size(76, 26)
        Me.LblMeasureCo2.TabIndex = 312
        Me.LblMeasureCo2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnCalStdCo2Set
        '
        Me.BtnCalStdCo2Set.Enabled = False
        Me.BtnCalStdCo2Set.Location = New System.Drawing.Point(239, 116)
        Me.BtnCalStdCo2Set.Name = "BtnCalStdCo2Set"
        Me.BtnCalStdCo2Set.Size = New System.Drawing.Size(86, 37)
        Me.BtnCalStdCo2Set.TabIndex = 309
        Me.BtnCalStdCo2Set.Text = "校正"
        Me.BtnCalStdCo2Set.UseVisualStyleBackColor = True
        '
        'LblCalStdCo2Title
        '
        Me.LblCalStdCo2Title.Location = New System.Drawing.Point(10, 121)
        Me.LblCalStdCo2Title.Name = "LblCalStdCo2Title"
        Me.LblCalStdCo2Title.Size = New System.Drawing.Size(86, 26)
        Me.LblCalStdCo2Title.TabIndex = 303
        Me.LblCalStdCo2Title.Text = "基準ガス濃度"
        Me.LblCalStdCo2Title.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UdCo2StdGas
        '
        Me.UdCo2StdGas.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.UdCo2StdGas.Location = New System.Drawing.Point(102, 121)
        Me.UdCo2StdGas.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.UdCo2StdGas.Minimum = New Decimal(New Integer() {400, 0, 0, 0})
        Me.UdCo2StdGas.Name = "UdCo2StdGas"
        Me.UdCo2StdGas.Size = New System.Drawing.Size(74, 26)
        Me.UdCo2StdGas.TabIndex = 304
        Me.UdCo2StdGas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.UdCo2StdGas.Value = New Decimal(New Integer() {400, 0, 0, 0})
        '
        'LblCalStdCo2Unit
        '
        Me.LblCalStdCo2Unit.Location = New System.Drawing.Point(182, 122)
        Me.LblCalStdCo2Unit.Name = "LblCalStdCo2Unit"
        Me.LblCalStdCo2Unit.Size = New System.Drawing.Size(45, 26)
        Me.LblCalStdCo2Unit.TabIndex = 305
        Me.LblCalStdCo2Unit.Text = "ppm"
        Me.LblCalStdCo2Unit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnStartStop
        '
        Me.BtnStartStop.Location = New System.Drawing.Point(239, 66)
        Me.BtnStartStop.Name = "BtnStartStop"
        Me.BtnStartStop.Size = New System.Drawing.Size(86, 37)
        Me.BtnStartStop.TabIndex = 308
        Me.BtnStartStop.Text = "測定開始"
        Me.BtnStartStop.UseVisualStyleBackColor = True
        '
        'LblMeasureCo2Unit
        '
        Me.LblMeasureCo2Unit.Location = New System.Drawing.Point(182, 71)
        Me.LblMeasureCo2Unit.Name = "LblMeasureCo2Unit"
        Me.LblMeasureCo2Unit.Size = New System.Drawing.Size(45, 26)
        Me.LblMeasureCo2Unit.TabIndex = 306
        Me.LblMeasureCo2Unit.Text = "ppm"
        Me.LblMeasureCo2Unit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblMeasureCo2Title
        '
        Me.LblMeasureCo2Title.Location = New System.Drawing.Point(20, 71)
        Me.LblMeasureCo2Title.Name = "LblMeasureCo2Title"
        Me.LblMeasureCo2Title.Size = New System.Drawing.Size(63, 26)
        Me.LblMeasureCo2Title.TabIndex = 167
        Me.LblMeasureCo2Title.Text = "測定値"
        Me.LblMeasureCo2Title.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblMessage
        '
        Me.LblMessage.BackColor = System.Drawing.Color.Yellow
        Me.LblMessage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblMessage.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblMessage.Location = New System.Drawing.Point(355, 23)
        Me.LblMessage.Name = "LblMessage"
        Me.LblMessage.Size = New System.Drawing.Size(312, 24)
        Me.LblMessage.TabIndex = 280
        Me.LblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GrpCoefs
        '
        Me.GrpCoefs.Controls.Add(Me.BtnFileSave)
        Me.GrpCoefs.Controls.Add(Me.TxtPressCoefs)
        Me.GrpCoefs.Location = New System.Drawing.Point(355, 50)
        Me.GrpCoefs.Name = "GrpCoefs"
        Me.GrpCoefs.Size = New System.Drawing.Size(316, 186)
        Me.GrpCoefs.TabIndex = 281
        Me.GrpCoefs.TabStop = False
        Me.GrpCoefs.Text = "校正結果"
        '
        'BtnFileSave
        '
        Me.BtnFileSave.Enabled = False
        Me.BtnFileSave.Location = New System.Drawing.Point(12, 146)
        Me.BtnFileSave.Name = "BtnFileSave"
        Me.BtnFileSave.Size = New System.Drawing.Size(112, 23)
        Me.BtnFileSave.TabIndex = 110
        Me.BtnFileSave.Text = "ファイル保存"
        '
        'TxtPressCoefs
        '
        Me.TxtPressCoefs.Location = New System.Drawing.Point(12, 18)
        Me.TxtPressCoefs.Multiline = True
        Me.TxtPressCoefs.Name = "TxtPressCoefs"
        Me.TxtPressCoefs.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtPressCoefs.Size = New System.Drawing.Size(292, 122)
        Me.TxtPressCoefs.TabIndex = 0
        '
        'BtnOK
        '
        Me.BtnOK.Enabled = False
        Me.BtnOK.Location = New System.Drawing.Point(584, 255)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 36)
        Me.BtnOK.TabIndex = 17
        Me.BtnOK.Text = "OK"
        '
        'GrpInfo
        '
        Me.GrpInfo.Controls.Add(Me.TxtMemo)
        Me.GrpInfo.Controls.Add(Me.LblMemoTitle)
        Me.GrpInfo.Controls.Add(Me.LblOperatorNameTitle)
        Me.GrpInfo.Controls.Add(Me.LblDateTitle)
        Me.GrpInfo.Controls.Add(Me.DateTimePicker)
        Me.GrpInfo.Controls.Add(Me.CboOperatorName)
        Me.GrpInfo.Location = New System.Drawing.Point(355, 255)
        Me.GrpInfo.Name = "GrpInfo"
        Me.GrpInfo.Size = New System.Drawing.Size(204, 116)
        Me.GrpInfo.TabIndex = 282
        Me.GrpInfo.TabStop = False
        Me.GrpInfo.Text = "校正情報"
        '
        'TxtMemo
        '
        Me.TxtMemo.Location = New System.Drawing.Point(76, 80)
        Me.TxtMemo.MaxLength = 16
        Me.TxtMemo.Name = "TxtMemo"
        Me.TxtMemo.Size = New System.Drawing.Size(112, 19)
        Me.TxtMemo.TabIndex = 112
        '
        'LblMemoTitle
        '
        Me.LblMemoTitle.Location = New System.Drawing.Point(12, 80)
        Me.LblMemoTitle.Name = "LblMemoTitle"
        Me.LblMemoTitle.Size = New System.Drawing.Size(44, 23)
        Me.LblMemoTitle.TabIndex = 228
        Me.LblMemoTitle.Text = "備考"
        Me.LblMemoTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblOperatorNameTitle
        '
        Me.LblOperatorNameTitle.Location = New System.Drawing.Point(12, 52)
        Me.LblOperatorNameTitle.Name = "LblOperatorNameTitle"
        Me.LblOperatorNameTitle.Size = New System.Drawing.Size(60, 23)
        Me.LblOperatorNameTitle.TabIndex = 227
        Me.LblOperatorNameTitle.Text = "作業者名"
        Me.LblOperatorNameTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblDateTitle
        '
        Me.LblDateTitle.Location = New System.Drawing.Point(12, 24)
        Me.LblDateTitle.Name = "LblDateTitle"
        Me.LblDateTitle.Size = New System.Drawing.Size(60, 23)
        Me.LblDateTitle.TabIndex = 226
        Me.LblDateTitle.Text = "日付"
        Me.LblDateTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DateTimePicker
        '
        Me.DateTimePicker.Location = New System.Drawing.Point(76, 24)
        Me.DateTimePicker.Name = "DateTimePicker"
        Me.DateTimePicker.Size = New System.Drawing.Size(112, 19)
        Me.DateTimePicker.TabIndex = 110
        '
        'CboOperatorName
        '
        Me.CboOperatorName.Location = New System.Drawing.Point(76, 52)
        Me.CboOperatorName.Name = "CboOperatorName"
        Me.CboOperatorName.Size = New System.Drawing.Size(112, 20)
        Me.CboOperatorName.TabIndex = 111
        '
        'BtnCancel
        '
        Me.BtnCancel.Location = New System.Drawing.Point(584, 324)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 36)
        Me.BtnCancel.TabIndex = 283
        Me.BtnCancel.Text = "キャンセル"
        '
        'frmCal_Co2
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(682, 377)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.GrpInfo)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.GrpCoefs)
        Me.Controls.Add(Me.LblMessage)
        Me.Controls.Add(Me.GrpSample)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmCal_Co2"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CO2校正"
        Me.GrpSample.ResumeLayout(False)
        CType(Me.UdCo2StdGas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpCoefs.ResumeLayout(False)
        Me.GrpCoefs.PerformLayout()
        Me.GrpInfo.ResumeLayout(False)
        Me.GrpInfo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
