<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDispGraph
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend4 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataPoint1 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0.1,0")
        Dim DataPoint2 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(1.0R, "-0.1,0")
        Dim DataPoint3 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(2.0R, "0.2,0")
        Dim DataPoint4 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(3.0R, "-0.2,0")
        Dim DataPoint5 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(4.0R, "0.3,0")
        Dim DataPoint6 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(5.0R, "-0.3,0")
        Dim DataPoint7 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(6.0R, "0.4,0")
        Dim DataPoint8 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(7.0R, "-0.4,0")
        Dim DataPoint9 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(8.0R, "0.5,0")
        Dim DataPoint10 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(9.0R, "-0.5,0")
        Dim DataPoint11 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(10.0R, "0.6,0")
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataPoint12 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R)
        Dim DataPoint13 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(1.0R, 0.0R)
        Dim DataPoint14 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(2.0R, 0.0R)
        Dim DataPoint15 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(3.0R, 0.0R)
        Dim DataPoint16 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(4.0R, 0.0R)
        Dim DataPoint17 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(5.0R, 0.0R)
        Dim DataPoint18 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(6.0R, 0.0R)
        Dim DataPoint19 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(7.0R, 0.0R)
        Dim DataPoint20 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(8.0R, 0.0R)
        Dim DataPoint21 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(9.0R, 0.0R)
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataPoint22 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 30.0R)
        Dim DataPoint23 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(1.0R, 31.0R)
        Dim DataPoint24 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(2.0R, 33.0R)
        Dim DataPoint25 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(3.0R, 33.0R)
        Dim DataPoint26 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(4.0R, 32.0R)
        Dim DataPoint27 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(5.0R, 31.0R)
        Dim DataPoint28 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(6.0R, 30.0R)
        Dim DataPoint29 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(7.0R, 30.0R)
        Dim DataPoint30 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(8.0R, 33.0R)
        Dim DataPoint31 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(9.0R, 32.0R)
        Dim Title1 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim Title2 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDispGraph))
        Me.cboCo2Axis = New System.Windows.Forms.ComboBox()
        Me.lblDustAxisTitle = New System.Windows.Forms.Label()
        Me.lblTimeAxisTitle = New System.Windows.Forms.Label()
        Me.cboTimeAxis = New System.Windows.Forms.ComboBox()
        Me.lblFileNameTitle = New System.Windows.Forms.Label()
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.lblStartDateTimeTitle = New System.Windows.Forms.Label()
        Me.lblStartDateTime = New System.Windows.Forms.Label()
        Me.lblEndDateTimeTitle = New System.Windows.Forms.Label()
        Me.lblEndDateTime = New System.Windows.Forms.Label()
        Me.lblLogIntervalTitle = New System.Windows.Forms.Label()
        Me.lblLogInterval = New System.Windows.Forms.Label()
        Me.lblReturnTitle = New System.Windows.Forms.Label()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.lblDataInfoTitle = New System.Windows.Forms.Label()
        Me.lblPrintTitle = New System.Windows.Forms.Label()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnDataInfo = New System.Windows.Forms.Button()
        Me.btnReturn = New System.Windows.Forms.Button()
        Me.grpPage = New System.Windows.Forms.GroupBox()
        Me.lblPageTitle = New System.Windows.Forms.Label()
        Me.lblPage = New System.Windows.Forms.Label()
        Me.btnPage_Next = New System.Windows.Forms.Button()
        Me.btnPage_Prev = New System.Windows.Forms.Button()
        Me.btnPage_Last = New System.Windows.Forms.Button()
        Me.btnPage_First = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.prtPreview = New System.Windows.Forms.PrintPreviewDialog()
        Me.prtDlg = New System.Windows.Forms.PrintDialog()
        Me.prtDocChart = New System.Drawing.Printing.PrintDocument()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPage.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboCo2Axis
        '
        Me.cboCo2Axis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCo2Axis.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cboCo2Axis.FormattingEnabled = True
        Me.cboCo2Axis.Items.AddRange(New Object() {"10000ppm", "5000ppm", "2000ppm", "1000ppm", "500ppm"})
        Me.cboCo2Axis.Location = New System.Drawing.Point(514, 75)
        Me.cboCo2Axis.Name = "cboCo2Axis"
        Me.cboCo2Axis.Size = New System.Drawing.Size(108, 23)
        Me.cboCo2Axis.TabIndex = 2
        '
        'lblDustAxisTitle
        '
        Me.lblDustAxisTitle.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDustAxisTitle.Location = New System.Drawing.Point(534, 48)
        Me.lblDustAxisTitle.Name = "lblDustAxisTitle"
        Me.lblDustAxisTitle.Size = New System.Drawing.Size(70, 23)
        Me.lblDustAxisTitle.TabIndex = 3
        Me.lblDustAxisTitle.Text = "CO2軸"
        Me.lblDustAxisTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTimeAxisTitle
        '
        Me.lblTimeAxisTitle.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTimeAxisTitle.Location = New System.Drawing.Point(653, 48)
        Me.lblTimeAxisTitle.Name = "lblTimeAxisTitle"
        Me.lblTimeAxisTitle.Size = New System.Drawing.Size(79, 23)
        Me.lblTimeAxisTitle.TabIndex = 4
        Me.lblTimeAxisTitle.Text = "時間軸"
        Me.lblTimeAxisTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboTimeAxis
        '
        Me.cboTimeAxis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimeAxis.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cboTimeAxis.FormattingEnabled = True
        Me.cboTimeAxis.Items.AddRange(New Object() {"1時間", "4時間", "8時間", "12時間", "24時間"})
        Me.cboTimeAxis.Location = New System.Drawing.Point(653, 75)
        Me.cboTimeAxis.Name = "cboTimeAxis"
        Me.cboTimeAxis.Size = New System.Drawing.Size(79, 23)
        Me.cboTimeAxis.TabIndex = 5
        '
        'lblFileNameTitle
        '
        Me.lblFileNameTitle.AutoSize = True
        Me.lblFileNameTitle.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFileNameTitle.Location = New System.Drawing.Point(19, 12)
        Me.lblFileNameTitle.Name = "lblFileNameTitle"
        Me.lblFileNameTitle.Size = New System.Drawing.Size(82, 19)
        Me.lblFileNameTitle.TabIndex = 8
        Me.lblFileNameTitle.Text = "ファイル名"
        Me.lblFileNameTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFileName
        '
        Me.lblFileName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFileName.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFileName.Location = New System.Drawing.Point(132, 9)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(255, 23)
        Me.lblFileName.TabIndex = 9
        Me.lblFileName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStartDateTimeTitle
        '
        Me.lblStartDateTimeTitle.AutoSize = True
        Me.lblStartDateTimeTitle.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblStartDateTimeTitle.Location = New System.Drawing.Point(18, 51)
        Me.lblStartDateTimeTitle.Name = "lblStartDateTimeTitle"
        Me.lblStartDateTimeTitle.Size = New System.Drawing.Size(104, 16)
        Me.lblStartDateTimeTitle.TabIndex = 10
        Me.lblStartDateTimeTitle.Text = "記録開始日時"
        Me.lblStartDateTimeTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStartDateTime
        '
        Me.lblStartDateTime.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStartDateTime.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblStartDateTime.Location = New System.Drawing.Point(132, 48)
        Me.lblStartDateTime.Name = "lblStartDateTime"
        Me.lblStartDateTime.Size = New System.Drawing.Size(255, 23)
        Me.lblStartDateTime.TabIndex = 11
        Me.lblStartDateTime.Text = "2014年12月31日 22時22分22秒"
        Me.lblStartDateTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEndDateTimeTitle
        '
        Me.lblEndDateTimeTitle.AutoSize = True
        Me.lblEndDateTimeTitle.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblEndDateTimeTitle.Location = New System.Drawing.Point(18, 78)
        Me.lblEndDateTimeTitle.Name = "lblEndDateTimeTitle"
        Me.lblEndDateTimeTitle.Size = New System.Drawing.Size(104, 16)
        Me.lblEndDateTimeTitle.TabIndex = 12
        Me.lblEndDateTimeTitle.Text = "記録終了日時"
        Me.lblEndDateTimeTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEndDateTime
        '
        Me.lblEndDateTime.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEndDateTime.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblEndDateTime.Location = New System.Drawing.Point(132, 75)
        Me.lblEndDateTime.Name = "lblEndDateTime"
        Me.lblEndDateTime.Size = New System.Drawing.Size(255, 23)
        Me.lblEndDateTime.TabIndex = 13
        Me.lblEndDateTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLogIntervalTitle
        '
        Me.lblLogIntervalTitle.AutoSize = True
        Me.lblLogIntervalTitle.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLogIntervalTitle.Location = New System.Drawing.Point(412, 51)
        Me.lblLogIntervalTitle.Name = "lblLogIntervalTitle"
        Me.lblLogIntervalTitle.Size = New System.Drawing.Size(72, 16)
        Me.lblLogIntervalTitle.TabIndex = 14
        Me.lblLogIntervalTitle.Text = "記録間隔"
        Me.lblLogIntervalTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLogInterval
        '
        Me.lblLogInterval.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLogInterval.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLogInterval.Location = New System.Drawing.Point(415, 75)
        Me.lblLogInterval.Name = "lblLogInterval"
        Me.lblLogInterval.Size = New System.Drawing.Size(69, 23)
        Me.lblLogInterval.TabIndex = 15
        Me.lblLogInterval.Text = "5秒"
        Me.lblLogInterval.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblReturnTitle
        '
        Me.lblReturnTitle.Location = New System.Drawing.Point(938, 70)
        Me.lblReturnTitle.Name = "lblReturnTitle"
        Me.lblReturnTitle.Size = New System.Drawing.Size(50, 23)
        Me.lblReturnTitle.TabIndex = 20
        Me.lblReturnTitle.Text = "戻る"
        Me.lblReturnTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Chart1
        '
        Me.Chart1.BorderlineColor = System.Drawing.Color.Black
        Me.Chart1.BorderlineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea4.AxisX.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartArea4.AxisX.Interval = 120.0R
        ChartArea4.AxisX.IsMarksNextToAxis = False
        ChartArea4.AxisX.LabelStyle.Format = "dd日 HH:mm:ss"
        ChartArea4.AxisX.LabelStyle.Interval = 0.0R
        ChartArea4.AxisX.LabelStyle.IntervalOffset = 0.0R
        ChartArea4.AxisX.LabelStyle.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea4.AxisX.LabelStyle.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Seconds
        ChartArea4.AxisX.LineColor = System.Drawing.Color.DimGray
        ChartArea4.AxisX.LineWidth = 2
        ChartArea4.AxisX.MajorGrid.Interval = 720.0R
        ChartArea4.AxisX.MajorGrid.IntervalOffset = 0.0R
        ChartArea4.AxisX.MajorGrid.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea4.AxisX.MajorGrid.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea4.AxisX.MajorGrid.LineWidth = 2
        ChartArea4.AxisX.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea4.AxisX.MajorTickMark.Size = 5.0!
        ChartArea4.AxisX.MaximumAutoSize = 50.0!
        ChartArea4.AxisX.MinorGrid.Enabled = True
        ChartArea4.AxisX.MinorGrid.Interval = 120.0R
        ChartArea4.AxisX.ScaleBreakStyle.BreakLineStyle = System.Windows.Forms.DataVisualization.Charting.BreakLineStyle.Straight
        ChartArea4.AxisX.ScaleBreakStyle.Enabled = True
        ChartArea4.AxisX.ScaleBreakStyle.StartFromZero = System.Windows.Forms.DataVisualization.Charting.StartFromZero.Yes
        ChartArea4.AxisX.ScaleView.Zoomable = False
        ChartArea4.AxisX.ScrollBar.ButtonColor = System.Drawing.Color.Silver
        ChartArea4.AxisX.ScrollBar.ButtonStyle = System.Windows.Forms.DataVisualization.Charting.ScrollBarButtonStyles.SmallScroll
        ChartArea4.AxisX.ScrollBar.Enabled = False
        ChartArea4.AxisX.ScrollBar.Size = 20.0R
        ChartArea4.AxisX2.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[False]
        ChartArea4.AxisY.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartArea4.AxisY.InterlacedColor = System.Drawing.Color.Red
        ChartArea4.AxisY.Interval = 5.0R
        ChartArea4.AxisY.IsLabelAutoFit = False
        ChartArea4.AxisY.LabelAutoFitMaxFontSize = 15
        ChartArea4.AxisY.LabelAutoFitMinFontSize = 5
        ChartArea4.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea4.AxisY.LabelStyle.Format = "0"
        ChartArea4.AxisY.LabelStyle.Interval = 0.0R
        ChartArea4.AxisY.LabelStyle.IntervalOffset = 0.0R
        ChartArea4.AxisY.LabelStyle.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea4.AxisY.LabelStyle.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea4.AxisY.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.DashDot
        ChartArea4.AxisY.MajorGrid.Interval = 1.0R
        ChartArea4.AxisY.MajorGrid.IntervalOffset = 0.0R
        ChartArea4.AxisY.MajorGrid.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea4.AxisY.MajorGrid.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea4.AxisY.MajorGrid.LineColor = System.Drawing.Color.Red
        ChartArea4.AxisY.MajorGrid.LineWidth = 2
        ChartArea4.AxisY.MajorTickMark.Interval = 0.0R
        ChartArea4.AxisY.MajorTickMark.IntervalOffset = 0.0R
        ChartArea4.AxisY.MajorTickMark.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea4.AxisY.MajorTickMark.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea4.AxisY.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea4.AxisY.Maximum = 2.0R
        ChartArea4.AxisY.Minimum = 0.0R
        ChartArea4.AxisY.MinorGrid.Enabled = True
        ChartArea4.AxisY.MinorGrid.Interval = 0.5R
        ChartArea4.AxisY.ScrollBar.Enabled = False
        ChartArea4.AxisY2.Interval = 20.0R
        ChartArea4.AxisY2.MajorGrid.Enabled = False
        ChartArea4.AxisY2.MajorGrid.Interval = 0.0R
        ChartArea4.AxisY2.MajorGrid.IntervalOffset = 0.0R
        ChartArea4.AxisY2.MajorGrid.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea4.AxisY2.MajorGrid.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea4.AxisY2.MajorGrid.LineWidth = 2
        ChartArea4.AxisY2.MajorTickMark.Interval = 20.0R
        ChartArea4.AxisY2.Maximum = 100.0R
        ChartArea4.AxisY2.Minimum = -20.0R
        ChartArea4.AxisY2.TextOrientation = System.Windows.Forms.DataVisualization.Charting.TextOrientation.Horizontal
        ChartArea4.BorderColor = System.Drawing.Color.DimGray
        ChartArea4.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea4.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea4)
        Legend4.Alignment = System.Drawing.StringAlignment.Center
        Legend4.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Top
        Legend4.MaximumAutoSize = 100.0!
        Legend4.Name = "Legend1"
        Legend4.Position.Auto = False
        Legend4.Position.Height = 4.8!
        Legend4.Position.Width = 27.0!
        Legend4.Position.X = 39.57274!
        Legend4.Position.Y = 5.0!
        Me.Chart1.Legends.Add(Legend4)
        Me.Chart1.Location = New System.Drawing.Point(12, 119)
        Me.Chart1.Name = "Chart1"
        Series1.BackHatchStyle = System.Windows.Forms.DataVisualization.Charting.ChartHatchStyle.DarkDownwardDiagonal
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
        Series1.Color = System.Drawing.Color.Blue
        Series1.Legend = "Legend1"
        Series1.Name = "CO2"
        Series1.Points.Add(DataPoint1)
        Series1.Points.Add(DataPoint2)
        Series1.Points.Add(DataPoint3)
        Series1.Points.Add(DataPoint4)
        Series1.Points.Add(DataPoint5)
        Series1.Points.Add(DataPoint6)
        Series1.Points.Add(DataPoint7)
        Series1.Points.Add(DataPoint8)
        Series1.Points.Add(DataPoint9)
        Series1.Points.Add(DataPoint10)
        Series1.Points.Add(DataPoint11)
        Series1.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series1.YValuesPerPoint = 2
        Series1.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Single]
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series2.Legend = "Legend1"
        Series2.Name = "温度"
        Series2.Points.Add(DataPoint12)
        Series2.Points.Add(DataPoint13)
        Series2.Points.Add(DataPoint14)
        Series2.Points.Add(DataPoint15)
        Series2.Points.Add(DataPoint16)
        Series2.Points.Add(DataPoint17)
        Series2.Points.Add(DataPoint18)
        Series2.Points.Add(DataPoint19)
        Series2.Points.Add(DataPoint20)
        Series2.Points.Add(DataPoint21)
        Series2.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series2.YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
        Series2.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Single]
        Series3.ChartArea = "ChartArea1"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series3.Legend = "Legend1"
        Series3.Name = "湿度"
        Series3.Points.Add(DataPoint22)
        Series3.Points.Add(DataPoint23)
        Series3.Points.Add(DataPoint24)
        Series3.Points.Add(DataPoint25)
        Series3.Points.Add(DataPoint26)
        Series3.Points.Add(DataPoint27)
        Series3.Points.Add(DataPoint28)
        Series3.Points.Add(DataPoint29)
        Series3.Points.Add(DataPoint30)
        Series3.Points.Add(DataPoint31)
        Series3.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.DateTime
        Series3.YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
        Series3.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.[Single]
        Me.Chart1.Series.Add(Series1)
        Me.Chart1.Series.Add(Series2)
        Me.Chart1.Series.Add(Series3)
        Me.Chart1.Size = New System.Drawing.Size(984, 501)
        Me.Chart1.TabIndex = 21
        Me.Chart1.Text = "Chart1"
        Title1.Alignment = System.Drawing.ContentAlignment.TopLeft
        Title1.DockingOffset = 5
        Title1.IsDockedInsideChartArea = False
        Title1.Name = "Y_Axis"
        Title1.Text = "【ppm】"
        Title2.Alignment = System.Drawing.ContentAlignment.TopRight
        Title2.IsDockedInsideChartArea = False
        Title2.Name = "Y2_Axis"
        Title2.Text = "温度／湿度"
        Me.Chart1.Titles.Add(Title1)
        Me.Chart1.Titles.Add(Title2)
        '
        'lblDataInfoTitle
        '
        Me.lblDataInfoTitle.Location = New System.Drawing.Point(854, 70)
        Me.lblDataInfoTitle.Name = "lblDataInfoTitle"
        Me.lblDataInfoTitle.Size = New System.Drawing.Size(78, 23)
        Me.lblDataInfoTitle.TabIndex = 23
        Me.lblDataInfoTitle.Text = "測定情報"
        Me.lblDataInfoTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPrintTitle
        '
        Me.lblPrintTitle.Location = New System.Drawing.Point(798, 71)
        Me.lblPrintTitle.Name = "lblPrintTitle"
        Me.lblPrintTitle.Size = New System.Drawing.Size(50, 23)
        Me.lblPrintTitle.TabIndex = 25
        Me.lblPrintTitle.Text = "印刷"
        Me.lblPrintTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnPrint
        '
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnPrint.Image = My.Resources.Resources.imgPrint
        Me.btnPrint.Location = New System.Drawing.Point(800, 24)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(48, 43)
        Me.btnPrint.TabIndex = 24
        Me.ToolTip1.SetToolTip(Me.btnPrint, "グラフを印刷します")
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnDataInfo
        '
        Me.btnDataInfo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnDataInfo.Image = My.Resources.Resources.imgInfo
        Me.btnDataInfo.Location = New System.Drawing.Point(870, 24)
        Me.btnDataInfo.Name = "btnDataInfo"
        Me.btnDataInfo.Size = New System.Drawing.Size(48, 43)
        Me.btnDataInfo.TabIndex = 22
        Me.ToolTip1.SetToolTip(Me.btnDataInfo, "測定情報を表示します")
        Me.btnDataInfo.UseVisualStyleBackColor = True
        '
        'btnReturn
        '
        Me.btnReturn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnReturn.Image = My.Resources.Resources.imgBack
        Me.btnReturn.Location = New System.Drawing.Point(940, 24)
        Me.btnReturn.Name = "btnReturn"
        Me.btnReturn.Size = New System.Drawing.Size(48, 43)
        Me.btnReturn.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.btnReturn, "前の画面に戻ります")
        Me.btnReturn.UseVisualStyleBackColor = True
        '
        'grpPage
        '
        Me.grpPage.Controls.Add(Me.lblPageTitle)
        Me.grpPage.Controls.Add(Me.lblPage)
        Me.grpPage.Controls.Add(Me.btnPage_Next)
        Me.grpPage.Controls.Add(Me.btnPage_Prev)
        Me.grpPage.Controls.Add(Me.btnPage_Last)
        Me.grpPage.Controls.Add(Me.btnPage_First)
        Me.grpPage.Location = New System.Drawing.Point(376, 626)
        Me.grpPage.Name = "grpPage"
        Me.grpPage.Size = New System.Drawing.Size(267, 66)
        Me.grpPage.TabIndex = 26
        Me.grpPage.TabStop = False
        '
        'lblPageTitle
        '
        Me.lblPageTitle.Location = New System.Drawing.Point(89, 14)
        Me.lblPageTitle.Name = "lblPageTitle"
        Me.lblPageTitle.Size = New System.Drawing.Size(87, 11)
        Me.lblPageTitle.TabIndex = 5
        Me.lblPageTitle.Text = "ページ"
        Me.lblPageTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPage
        '
        Me.lblPage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPage.Location = New System.Drawing.Point(91, 31)
        Me.lblPage.Name = "lblPage"
        Me.lblPage.Size = New System.Drawing.Size(85, 23)
        Me.lblPage.TabIndex = 4
        Me.lblPage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnPage_Next
        '
        Me.btnPage_Next.Location = New System.Drawing.Point(182, 31)
        Me.btnPage_Next.Name = "btnPage_Next"
        Me.btnPage_Next.Size = New System.Drawing.Size(46, 23)
        Me.btnPage_Next.TabIndex = 3
        Me.btnPage_Next.Text = ">"
        Me.ToolTip1.SetToolTip(Me.btnPage_Next, "次のページを表示します")
        Me.btnPage_Next.UseVisualStyleBackColor = True
        '
        'btnPage_Prev
        '
        Me.btnPage_Prev.Location = New System.Drawing.Point(39, 31)
        Me.btnPage_Prev.Name = "btnPage_Prev"
        Me.btnPage_Prev.Size = New System.Drawing.Size(46, 23)
        Me.btnPage_Prev.TabIndex = 2
        Me.btnPage_Prev.Text = "<"
        Me.ToolTip1.SetToolTip(Me.btnPage_Prev, "前のページを表示します")
        Me.btnPage_Prev.UseVisualStyleBackColor = True
        '
        'btnPage_Last
        '
        Me.btnPage_Last.Location = New System.Drawing.Point(234, 31)
        Me.btnPage_Last.Name = "btnPage_Last"
        Me.btnPage_Last.Size = New System.Drawing.Size(27, 23)
        Me.btnPage_Last.TabIndex = 1
        Me.btnPage_Last.Text = ">>"
        Me.ToolTip1.SetToolTip(Me.btnPage_Last, "最後のページを表示します")
        Me.btnPage_Last.UseVisualStyleBackColor = True
        '
        'btnPage_First
        '
        Me.btnPage_First.Location = New System.Drawing.Point(6, 31)
        Me.btnPage_First.Name = "btnPage_First"
        Me.btnPage_First.Size = New System.Drawing.Size(27, 23)
        Me.btnPage_First.TabIndex = 0
        Me.btnPage_First.Text = "<<"
        Me.ToolTip1.SetToolTip(Me.btnPage_First, "最初のページを表示します")
        Me.btnPage_First.UseVisualStyleBackColor = True
        '
        'prtPreview
        '
        Me.prtPreview.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.prtPreview.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.prtPreview.ClientSize = New System.Drawing.Size(400, 300)
        Me.prtPreview.Enabled = True
        Me.prtPreview.Icon = CType(resources.GetObject("prtPreview.Icon"), System.Drawing.Icon)
        Me.prtPreview.Name = "prtPreview"
        Me.prtPreview.Visible = False
        '
        'prtDlg
        '
        Me.prtDlg.UseEXDialog = True
        '
        'prtDocChart
        '
        '
        'FrmDispGraph
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 695)
        Me.Controls.Add(Me.cboTimeAxis)
        Me.Controls.Add(Me.cboCo2Axis)
        Me.Controls.Add(Me.lblTimeAxisTitle)
        Me.Controls.Add(Me.grpPage)
        Me.Controls.Add(Me.lblDustAxisTitle)
        Me.Controls.Add(Me.lblPrintTitle)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.lblDataInfoTitle)
        Me.Controls.Add(Me.btnDataInfo)
        Me.Controls.Add(Me.Chart1)
        Me.Controls.Add(Me.lblReturnTitle)
        Me.Controls.Add(Me.btnReturn)
        Me.Controls.Add(Me.lblLogInterval)
        Me.Controls.Add(Me.lblLogIntervalTitle)
        Me.Controls.Add(Me.lblEndDateTime)
        Me.Controls.Add(Me.lblEndDateTimeTitle)
        Me.Controls.Add(Me.lblStartDateTime)
        Me.Controls.Add(Me.lblStartDateTimeTitle)
        Me.Controls.Add(Me.lblFileName)
        Me.Controls.Add(Me.lblFileNameTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmDispGraph"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "グラフ表示"
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPage.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents 印刷PToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 測定値ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cboCo2Axis As System.Windows.Forms.ComboBox
    Friend WithEvents lblDustAxisTitle As System.Windows.Forms.Label
    Friend WithEvents lblTimeAxisTitle As System.Windows.Forms.Label
    Friend WithEvents cboTimeAxis As System.Windows.Forms.ComboBox
    Friend WithEvents lblFileNameTitle As System.Windows.Forms.Label
    Friend WithEvents lblFileName As System.Windows.Forms.Label
    Friend WithEvents lblStartDateTimeTitle As System.Windows.Forms.Label
    Friend WithEvents lblStartDateTime As System.Windows.Forms.Label
    Friend WithEvents lblEndDateTimeTitle As System.Windows.Forms.Label
    Friend WithEvents lblEndDateTime As System.Windows.Forms.Label
    Friend WithEvents lblLogIntervalTitle As System.Windows.Forms.Label
    Friend WithEvents lblLogInterval As System.Windows.Forms.Label
    Friend WithEvents lblReturnTitle As System.Windows.Forms.Label
    Friend WithEvents btnReturn As System.Windows.Forms.Button
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents btnDataInfo As System.Windows.Forms.Button
    Friend WithEvents lblDataInfoTitle As System.Windows.Forms.Label
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents lblPrintTitle As System.Windows.Forms.Label
    Friend WithEvents grpPage As System.Windows.Forms.GroupBox
    Friend WithEvents lblPage As System.Windows.Forms.Label
    Friend WithEvents btnPage_Next As System.Windows.Forms.Button
    Friend WithEvents btnPage_Prev As System.Windows.Forms.Button
    Friend WithEvents btnPage_Last As System.Windows.Forms.Button
    Friend WithEvents btnPage_First As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblPageTitle As System.Windows.Forms.Label
    Friend WithEvents prtPreview As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents prtDlg As System.Windows.Forms.PrintDialog
    Friend WithEvents prtDocChart As System.Drawing.Printing.PrintDocument
End Class
