' Shows a measurement log's CO2, temperature and humidity readings as a time chart that is paged
' through fixed-width time windows, and prints or previews every page. On load, GetData copies
' modData.MeasureData into a DataSet, Init_Graph binds it to Chart1, and setting the two combo
' boxes applies the Y scale and the time-window width. Page and Page_Max hold the shared paging
' state, and AxisX_Min_Update turns Page and the time-window choice into the visible X range.
' Printing reuses the same chart: PrintPage moves Page, redraws the chart for each sheet, and then
' restores the page that was showing when printing began.
Imports System.IO

Public Class FrmDispGraph

    Dim FormLoadFlag As Boolean
    ''' <summary>
    ''' 表示中のページを保持します
    ''' </summary>
    ''' <remarks></remarks>
    Dim myPage As Integer
    ''' <summary>
    ''' データの合計ページ数を保持します
    ''' </summary>
    ''' <remarks></remarks>
    Dim myPage_Max As Integer

    ''' <summary>
    ''' 印刷開始時のページを保持します
    ''' </summary>
    ''' <remarks></remarks>
    Dim PrintStartPage As Integer
    ''' <summary>
    ''' フォームロード処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FrmDispGraph_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        FormLoadFlag = False

        ' Only a graph opened from the file-management screen shows the data-info button; any
        ' other parent value keeps the designer's visibility.
        Select Case (modData.GraphParentForm)
            Case UserDefine.enumFORM.FORM_MAIN
                btnDataInfo.Visible = False
                lblDataInfoTitle.Visible = False
            Case UserDefine.enumFORM.FORM_FILE_MANAGE
                btnDataInfo.Visible = True
                lblDataInfoTitle.Visible = True
        End Select

        lblFileName.Text = modData.LogFileInfo.FileName
        ' The header labels show the log's start time, end time and logging interval, all taken
        ' from modData.LogFileInfo.
        lblStartDateTime.Text = modData.LogFileInfo.LogFileData.StartDateTime.ToString(LOGFILE_DATETIME_FORMAT)
        lblEndDateTime.Text = modData.LogFileInfo.LogFileData.EndDateTime.ToString(LOGFILE_DATETIME_FORMAT)
        lblLogInterval.Text = modData.LogFileInfo.LogFileData.LogInterval.ToString(LOG_INTERVAL_FORMAT) & "秒"

        ' This must run before Init_Graph, which reads Graph_DataSet.Tables(0) for both its data
        ' source and its series names.
        modData.Graph_DataSet = GetData()

        ' グラフの初期化
        Init_Graph()

        ' Setting the indexes below raises the SelectedIndexChanged handlers whenever the index
        ' actually changes. This applies the 0–10000 CO2 scale, computes Page_Max, and places the
        ' X window on the first one-hour page.
        FormLoadFlag = True

        'CO2軸、時間軸を初期選択にする
        cboCo2Axis.SelectedIndex = 0
        cboTimeAxis.SelectedIndex = 0


        ' Page is set first and Page_Max second; the Page_Max setter also puts myPage back to 0
        ' and redraws the "1 / n" label with the final count.
        Page = 0
        Page_Max = Get_GraphPageCount()
    End Sub

    ''' <summary>
    ''' フォームクローズ処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FrmDispGraph_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' The info form is closed together with this form. It is disposed, since Mono ignores its
        ' Close while this modal form is the active one.
        If True = FrmDataInfo.Created Then
            '測定情報を閉じる
            FrmDataInfo.Dispose()
        End If

    End Sub
#Region "ボタンのクリック処理"
    ''' <summary>
    ''' 印刷ボタンクリック処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        ' Remembered so that PrtDocChart_PrintPage can return the chart to this page once the last
        ' sheet has been rendered.
        PrintStartPage = Page

        '最初のページから印刷するようにページ番号を調整し、印刷の準備をする
        Page = 0
        ' Moves the chart's X window back to page 0 before the preview starts drawing pages.
        AxisX_Min_Update()

        '用紙を横長で印刷するよう設定する
        prtDocChart.DefaultPageSettings.Landscape = True

        'カラーで印刷できるようであれば、カラーを基本にする
        If prtDocChart.PrinterSettings.SupportsColor Then
            prtDocChart.DefaultPageSettings.Color = True
        End If

        prtDocChart.PrinterSettings.MinimumPage = 1
        ' Page holds a zero-based index and Page_Max is the last index, so the printable pages run
        ' from 1 to Page_Max + 1.
        prtDocChart.PrinterSettings.MaximumPage = Page_Max + 1
        prtDocChart.PrinterSettings.FromPage = 1
        prtDocChart.PrinterSettings.ToPage = Page_Max + 1

        prtPreview.Document = prtDocChart

        prtPreview.PrintPreviewControl.StartPage = 0

        ' While rendering, the preview raises BeginPrint and PrintPage. Those handlers move Page
        ' and the axis, so the form's chart also moves during the preview.
        prtPreview.ShowDialog()
    End Sub

    Private Sub BtnDataInfo_Click(sender As Object, e As EventArgs) Handles btnDataInfo.Click

        '測定情報の表示
        FrmDataInfo.Show()
        ' Show opens the info form without blocking, and BringToFront raises it again if it is
        ' already open behind this form.
        FrmDataInfo.BringToFront()
    End Sub

    ''' <summary>
    ''' 戻るボタンクリック処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnReturn_Click(sender As Object, e As EventArgs) Handles btnReturn.Click
        '自分自身の画面を閉じる
        Me.Close()

    End Sub
#End Region

#Region "定義関数サブルーチン"
    ''' <summary>
    ''' グラフの初期化
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Init_Graph()

        Dim Idx As Integer
        Dim tmpColumnName As String

        '参照データソース
        Dim TargetData As DataView
        Dim tmpChart As DataVisualization.Charting.Chart

        ' The chart binds to a view over table 0. That table's column 0 is the time, and the
        ' remaining columns are the plotted values.
        TargetData = New DataView(modData.Graph_DataSet.Tables(0))

        tmpChart = Chart1
        With tmpChart

            ' Titles, series and legends are cleared first, so the elements added below are never
            ' duplicated.
            .Titles.Clear()
            .Series.Clear()
            .Legends.Clear()

            '参照データの設定
            .DataSource = TargetData

            ' The two chart titles act as captions for the left (CO2) and right
            ' (temperature/humidity) axes, because the axis Title properties are set to empty
            ' further down.
            .Titles.Add("Y_Axis")
            .Titles.Add("Y2_Axis")

            '軸>タイトル
            .Titles(0).Alignment = ContentAlignment.TopLeft
            .Titles(0).DockingOffset = 5
            .Titles(0).Text = "CO2"

            .Titles(1).Alignment = ContentAlignment.TopRight
            .Titles(1).DockingOffset = 0
            .Titles(1).Text = "温度／湿度"

            '軸>プロットエリア
            .ChartAreas("ChartArea1").InnerPlotPosition.Auto = True

            .BorderlineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
            .BorderlineWidth = 1
            .BorderlineColor = Color.Black

            '軸>枠線
            .ChartAreas(0).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
            .ChartAreas(0).BorderWidth = 2
            .ChartAreas(0).BorderColor = Color.DimGray

            .Legends.Add("Legend1")
            .Legends.Add("Legend2")

            ' The loop starts at 1 because column 0 is the X value. Each further column becomes
            ' one series with the same name as the column.
            For Idx = 1 To Graph_DataSet.Tables(0).Columns.Count - 1

                tmpColumnName = Graph_DataSet.Tables(0).Columns(Idx).ColumnName

                ' 新しいシリーズを作成してオプションを設定
                With .Series.Add(tmpColumnName)

                    .XValueMember = Graph_DataSet.Tables(0).Columns(0).ColumnName
                    .XValueType = DataVisualization.Charting.ChartValueType.DateTime

                    .IsXValueIndexed = False                                         'ポイント間の等間隔 true でポイント間を等間隔に表示
                    .XAxisType = DataVisualization.Charting.AxisType.Primary         'X軸の関連付け
                    .YValueMembers = tmpColumnName 'タイトル

                    ' These cases match the column names created in GetData. CO2 uses the left Y
                    ' axis, while temperature and humidity share the right axis. A column with any
                    ' other name keeps the chart defaults.
                    Select Case tmpColumnName
                        Case "CO2"
                            .ChartType = DataVisualization.Charting.SeriesChartType.FastLine
                            .YAxisType = DataVisualization.Charting.AxisType.Primary
                            .Color = Color.Blue
                            .BorderWidth = 1
                        Case "温度"

                            .ChartType = DataVisualization.Charting.SeriesChartType.FastLine
                            .YAxisType = DataVisualization.Charting.AxisType.Secondary

                            .Color = Color.Red

                            .BorderWidth = 1
                        Case "湿度"
                            .ChartType = DataVisualization.Charting.SeriesChartType.FastLine
                            .YAxisType = DataVisualization.Charting.AxisType.Secondary

                            .Color = Color.Brown

                            .BorderWidth = 1
                    End Select


                    ' All series use Legend1; Legend2 is added but turned off further down.
                    .Legend = "Legend1"
                End With
            Next

            With .ChartAreas(0).AxisX
                .Title = ""
                .LineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
                .LineColor = Color.DarkGray
                .LineWidth = 2


                ' X values are OLE Automation dates, counted in days, so 1/24 is one hour. The
                ' first window runs one hour from the log start, which matches time-axis index 0.
                .Minimum = modData.LogFileInfo.LogFileData.StartDateTime.ToOADate() '最小値
                .Maximum = .Minimum + (1 / 24) '最大値

                .LabelStyle.IsEndLabelVisible = True  '終点ラベルが切れる際、非表示指定がなければ表示されます


                '目盛間隔、上下にはみ出る長さ
                .Interval = 0
                .IntervalType = DataVisualization.Charting.DateTimeIntervalType.Auto
                .IntervalOffset = 0
                .IntervalOffsetType = DataVisualization.Charting.DateTimeIntervalType.Auto

                '前後にグラフのエリアに余白を作る
                .IsMarginVisible = False
                ' グラフ内の間隔が等間隔でない場合は、【通過するポイントがない】のエラーになります

                ''目盛間隔
                '//　主グリットの設定　//
                .MajorGrid.Enabled = True  'グリッドを表示するか否か
                .MajorTickMark.Enabled = True
                .MajorTickMark.LineColor = Color.White
                .MajorTickMark.LineWidth = 5
                .MajorGrid.LineColor = Color.Gray
                .MajorGrid.LineWidth = 2 'グラフ中の線の太さ
                ' Major grid every hour (1/24 day), minor grid every 10 minutes (1/144), labels
                ' every 20 minutes (1/72). AxisX_Max_Update overwrites these values once a
                ' time-axis choice is applied.
                .MajorGrid.Interval = (1 / 24) 'X軸間隔（横幅）
                .MajorGrid.IntervalType = DataVisualization.Charting.DateTimeIntervalType.Auto
                .MajorGrid.IntervalOffset = 0         '始点の位置
                .MajorGrid.IntervalOffsetType = DataVisualization.Charting.DateTimeIntervalType.Auto

                '//　補助グリッドの設定　//
                .MinorGrid.Enabled = True
                .MinorTickMark.Enabled = False
                .MinorGrid.LineColor = Color.Gray
                .MinorGrid.LineWidth = 1
                .MinorGrid.Interval = (1 / 144) ' X軸間隔（横幅）
                .MinorGrid.IntervalType = DataVisualization.Charting.DateTimeIntervalType.Auto
                .MinorGrid.IntervalOffset = 0
                .MinorGrid.IntervalOffsetType = DataVisualization.Charting.DateTimeIntervalType.Auto

                '//　ラベル設定　//
                ' X 軸ラベル間隔
                .LabelStyle.Interval = (1 / 72)
                .LabelStyle.IntervalType = DataVisualization.Charting.DateTimeIntervalType.Auto
                .LabelStyle.IntervalOffset = 0
                .LabelStyle.IntervalOffsetType = DataVisualization.Charting.DateTimeIntervalType.Auto
                .LabelStyle.Format = GRAPH_DATETIME_FORMAT
            End With

            With .ChartAreas(0).AxisY
                .Title = ""
                .LineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
                .LineColor = Color.DimGray
                .LineWidth = 2

                .IsMarginVisible = False

                '//　主グリットの設定　//
                .MajorGrid.Enabled = True
                .MajorTickMark.LineColor = Color.White
                .MajorTickMark.LineWidth = 1
                .MajorGrid.LineColor = Color.Black
                .MajorGrid.Interval = 100
                .MajorGrid.LineWidth = 2

                '//　補助グリッドの設定　//
                .MinorGrid.Enabled = True
                .MinorTickMark.Enabled = False
                .MinorGrid.LineColor = Color.Gray
                .MinorGrid.Interval = 20
                .MinorGrid.LineWidth = 1

                '最大値
                .Maximum = 10000
                .Minimum = 0

                ' ラベル
                .Interval = .MinorGrid.Interval
                .ScrollBar.Enabled = False
            End With

            With .ChartAreas(0).AxisY2
                .Title = ""

                ' 軸タイトル
                .TitleAlignment = StringAlignment.Center

                ' 軸方向
                .TextOrientation = DataVisualization.Charting.TextOrientation.Horizontal

                .LineDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
                .LineColor = Color.DimGray
                .LineWidth = 2

                .IsMarginVisible = False

                '//　主グリットの設定　//
                .MajorGrid.Enabled = False
                .MajorTickMark.Enabled = True
                .MajorTickMark.LineColor = Color.Black
                .MajorTickMark.LineWidth = 1

                '//　主目盛設定　//
                .MajorTickMark.Interval = 20

                '//　補助グリッドの設定　//
                .MinorGrid.Enabled = False
                .MinorTickMark.Enabled = False

                ' The right axis has a fixed range of −20 to 100 with a label every 20, and it is
                ' shared by temperature and humidity.
                .Maximum = 100
                .Minimum = -20

                ' ラベル
                .Interval = 20
                .ScrollBar.Enabled = False

            End With

            ' 凡例の初期化
            With .Legends("Legend1")
                .Alignment = StringAlignment.Center
                .Docking = DataVisualization.Charting.Docking.Top

                ' With Auto off, the legend's position values are percentages of the chart area:
                ' 27% wide and 5% high, placed 40% from the left and 5% from the top.
                .Position.Auto = False
                .Position.Height = 5
                .Position.Width = 27
                .Position.X = 40
                .Position.Y = 5

            End With

            .Legends("Legend2").Enabled = False

            ' DataBind loads the rows from DataSource into the series points. It has to come after
            ' every series has its X and Y members set.
            .DataBind()

        End With

    End Sub

    ''' <summary>
    ''' グラフ表示するためのデータセットを設定する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetData() As DataSet

        Dim Idx As Integer
        Dim tmpRow As DataRow

        Dim WrkDS As DataSet
        WrkDS = New DataSet

        ' The column order (time, CO2, temperature, humidity) must match both the Item indexes in
        ' the loop below and Init_Graph's use of column 0 as the X axis.
        Dim WrkDT As New DataTable
        With WrkDT

            'カラムの追加
            .Columns.Add("MeasureDateTime", Type.GetType("System.DateTime"))
            .Columns.Add("CO2", Type.GetType("System.Single"))
            .Columns.Add("温度", Type.GetType("System.Single"))
            .Columns.Add("湿度", Type.GetType("System.Single"))

        End With

        '０番目のテーブルを作成
        WrkDS.Tables.Add(WrkDT)

        ' One row is added per element of MeasureData, in array order. For a zero-length array,
        ' UBound is −1 and the table stays empty.
        For Idx = 0 To UBound(modData.MeasureData)
            tmpRow = WrkDS.Tables(0).NewRow()
            tmpRow.Item(0) = modData.MeasureData(Idx).MeasureDateTime
            tmpRow.Item(1) = modData.MeasureData(Idx).Co2
            tmpRow.Item(2) = modData.MeasureData(Idx).Temp
            tmpRow.Item(3) = modData.MeasureData(Idx).Humi
            WrkDS.Tables(0).Rows.Add(tmpRow)
        Next

        Return WrkDS

    End Function

    Private Sub CboCo2Axis_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCo2Axis.SelectedIndexChanged

        Dim tmpMax As Double
        Dim tmpBase As Double

        Chart1.ChartAreas(0).AxisX.LineColor = Color.DimGray

        ' Each index sets the top of the scale and the step used for the minor grid and labels.
        ' For example, index 2 gives a 0–2000 axis with a line and label every 500. The major grid
        ' interval equals the maximum, so major lines fall only at 0 and at the top.
        Select Case cboCo2Axis.SelectedIndex
            Case 0
                '最大値
                tmpMax = 10000
                '基準
                tmpBase = 2000


            Case 1
                '最大値
                tmpMax = 5000
                '基準
                tmpBase = 1000


            Case 2
                '最大値
                tmpMax = 2000
                '基準
                tmpBase = 500


            Case 3
                '最大値
                tmpMax = 1000
                '基準
                tmpBase = 200


            Case 4
                '最大値
                tmpMax = 500
                '基準
                tmpBase = 100


        End Select

        With Chart1.ChartAreas(0).AxisY


            .MajorGrid.Interval = tmpMax
            .MinorGrid.Interval = tmpBase

            .Interval = tmpBase
            .Maximum = tmpMax
            .Minimum = 0

            .LabelStyle.Interval = tmpBase

        End With
    End Sub

    Private Sub CboTimeAxis_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTimeAxis.SelectedIndexChanged
        ' Page_Max is recomputed for the new window width; its setter also sends the page back to
        ' 0. The axis is then moved to match.
        Page_Max = Get_GraphPageCount()
        AxisX_Min_Update()
        AxisX_Max_Update()
    End Sub

    Private Sub AxisX_Min_Update()
        Dim tmpAxisXMin As Double

        ' The cases map to window widths of 1, 4, 8, 12 and 24 hours, expressed in days.
        Select Case cboTimeAxis.SelectedIndex
            Case 0
                tmpAxisXMin = 1 / 24
            Case 1
                tmpAxisXMin = 4 / 24
            Case 2
                tmpAxisXMin = 8 / 24
            Case 3
                tmpAxisXMin = 12 / 24
            Case 4
                tmpAxisXMin = 24 / 24
        End Select

        ' The window starts width × Page after the log start. For example, index 1 (4 hours) with
        ' Page 2 starts 8 hours after StartDateTime.
        Chart1.ChartAreas(0).AxisX.Minimum = modData.LogFileInfo.LogFileData.StartDateTime.ToOADate() + tmpAxisXMin * Page
        AxisX_Max_Update()
    End Sub

    Private Sub AxisX_Max_Update()
        Dim tmpAxisXMaxOffset As Double
        Dim tmpAxisXScaleMargin As Double

        Select Case cboTimeAxis.SelectedIndex
            Case 0
                tmpAxisXMaxOffset = 1 / 24
            Case 1
                tmpAxisXMaxOffset = 4 / 24
            Case 2
                tmpAxisXMaxOffset = 8 / 24
            Case 3
                tmpAxisXMaxOffset = 12 / 24
            Case 4
                tmpAxisXMaxOffset = 24 / 24
        End Select

        ' Half a second expressed in days (0.5 / 86400). It stretches the window just past its
        ' nominal end, so a point at exactly the end time still lies inside the axis range.
        tmpAxisXScaleMargin = 5.787037037037037E-06 ' 0.5秒

        With Chart1.ChartAreas(0).AxisX
            ' Maximum depends on the Minimum that is already set, so this must run after
            ' AxisX_Min_Update has set Minimum.
            .Maximum = .Minimum + tmpAxisXMaxOffset + tmpAxisXScaleMargin
            .MajorGrid.Interval = tmpAxisXMaxOffset
            ' The minor grid and the labels divide the window into six steps; for example, a
            ' 4-hour window gets a mark every 40 minutes.
            .MinorGrid.Interval = tmpAxisXMaxOffset / 6

            '//　ラベル設定　//
            .LabelStyle.Interval = tmpAxisXMaxOffset / 6
        End With

    End Sub

    Private Sub BtnPage_First_Click(sender As Object, e As EventArgs) Handles btnPage_First.Click
        Page = 0
        AxisX_Min_Update()
    End Sub

    Private Sub BtnPage_Prev_Click(sender As Object, e As EventArgs) Handles btnPage_Prev.Click
        ' The Prev and Next buttons stop at 0 and Page_Max respectively. The Page setter clamps
        ' only the upper end, so the lower bound depends on this check.
        If Page > 0 Then
            Page -= 1
            AxisX_Min_Update()

        End If
    End Sub

    Private Sub BtnPage_Next_Click(sender As Object, e As EventArgs) Handles btnPage_Next.Click
        If Page < Page_Max Then
            Page += 1
            AxisX_Min_Update()
        End If
    End Sub

    Private Sub BtnPage_Last_Click(sender As Object, e As EventArgs) Handles btnPage_Last.Click
        Page = Page_Max
        AxisX_Min_Update()
    End Sub

    ''' <summary>
    ''' グラフ表示ページ数を求める
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Get_GraphPageCount() As Integer
        Dim DispRange As Integer
        Dim DataRange As Integer
        Dim DiffHours As Integer
        Dim DiffDays As Integer

        Select Case cboTimeAxis.SelectedIndex
            Case 0
                DispRange = 1
            Case 1
                DispRange = 4
            Case 2
                DispRange = 8
            Case 3
                DispRange = 12
            Case 4
                DispRange = 24
        End Select

        With modData.LogFileInfo.LogFileData
            ' Only whole hours are counted: Days × 24 + Hours, with the minutes dropped.
            DiffHours = .EndDateTime.Subtract(.StartDateTime).Hours
            DiffDays = .EndDateTime.Subtract(.StartDateTime).Days
            DataRange = DiffHours + (DiffDays * 24)

            ' The result is the last zero-based page index, not a page count. For example, 10 h 30
            ' m of data on the 4-hour axis gives Floor(10 / 4) = 2, so pages 0 to 2 are shown as
            ' "/ 3". An 8-hour log on the same axis also gives 2.
            Return Math.Floor(DataRange / DispRange)
        End With
    End Function


#End Region

    ''' <summary>
    ''' 現在表示しているページ番号
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Property Page() As Integer
        Get
            Return myPage
        End Get
        Set(value As Integer)
            ' Values above Page_Max are clamped to it. Values below zero are not clamped, so
            ' callers keep Page at 0 or more.
            If Page_Max < value Then
                value = Page_Max
            End If
            myPage = value

            ' The label shows the page 1-based; for example, myPage 0 with Page_Max 2 displays "1
            ' / 3".
            lblPage.Text = (myPage + 1).ToString & " / " & (Page_Max + 1).ToString
        End Set
    End Property

    ''' <summary>
    ''' ページ数の最大値
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Property Page_Max() As Integer
        Get
            Return myPage_Max
        End Get
        Set(value As Integer)
            myPage_Max = value
            ' myPage is written directly, so the X axis does not move here. Callers must follow
            ' this with AxisX_Min_Update, as CboTimeAxis_SelectedIndexChanged does.
            myPage = 0

            lblPage.Text = (myPage + 1).ToString & " / " & (myPage_Max + 1).ToString
        End Set
    End Property

    ''' <summary>
    ''' 印刷プレビューにプリンタ選択の表示をする
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub PrtPreview_Load(sender As Object, e As EventArgs) Handles prtPreview.Load
        ' プレビューダイアログのツールバーを取得します（ToolStripでない場合は印刷ボタンをプリンタ選択にする）
        Dim prtToolStrip As ToolStrip = TryCast(prtPreview.Controls(1), ToolStrip)
        ' If the preview dialog's second control is not a ToolStrip, the toolbar is treated as a
        ' ToolBar at index 0 instead.
        If prtToolStrip Is Nothing Then
            ' ToolBarの場合は１つめの印刷ボタンでプリンタ選択（プレビューが残す印刷コントローラーでは印刷されないので標準に戻す）
            Dim bar As ToolBar = TryCast(prtPreview.Controls(0), ToolBar)
            ' 再表示のたびにLoadが走るので、ハンドラは一度だけ追加する
            Static barHooked As Boolean
            If bar IsNot Nothing AndAlso Not barHooked Then
                barHooked = True
                ' Only the first toolbar button prints. Its click event arguments are passed on to
                ' Print_Start as a plain EventArgs.
                AddHandler bar.ButtonClick, Sub(s, ev)
                                                If ev.Button IsNot bar.Buttons(0) Then Exit Sub
                                                ' 印刷後はプレビューの印刷コントローラーに戻す（次のプレビューが実際に印刷しないように）
                                                Dim previewController As Printing.PrintController = prtDocChart.PrintController
                                                prtDocChart.PrintController = New Printing.StandardPrintController()
                                                Print_Start(s, ev)
                                                ' The preview's own controller is put back even
                                                ' after printing, so the next preview only renders
                                                ' and does not send anything to the printer.
                                                prtDocChart.PrintController = previewController
                                            End Sub
            End If
            Exit Sub
        End If

        ' 印刷ボタンの画像を流用します
        Dim baseImage As Image = prtToolStrip.Items(0).Image

        ' カスタムのプリンタ選択ボタンを作成します
        Dim printerSelectButton As ToolStripButton = New ToolStripButton()

        printerSelectButton.DisplayStyle = ToolStripItemDisplayStyle.Image
        printerSelectButton.Image = baseImage
        printerSelectButton.ImageTransparentColor = Color.Magenta
        printerSelectButton.Name = "ToolStripButton1"
        printerSelectButton.Size = New Size(23, 22)
        printerSelectButton.Text = "プリンタ選択"

        ' 印刷ボタンを削除します（プリンタ選択が先に表示されます）
        prtToolStrip.Items.RemoveAt(0)

        ' プリンタ選択ボタンを追加します
        prtToolStrip.Items.Insert(0, printerSelectButton)

        ' プリンタ選択ボタンのイベントを追加します
        AddHandler printerSelectButton.Click, AddressOf Me.Print_Start

    End Sub

    ''' <summary>
    ''' 印刷処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Print_Start(sender As Object, e As EventArgs)
        prtDlg.Document = prtDocChart
        ' The dialog offers the same page range as the preview, 1 to Page_Max + 1. If the user
        ' picks a range, the PrintRange becomes SomePages, which PrtDocChart_PrintPage checks.
        prtDlg.AllowSomePages = True ' ページ指定可に
        prtDlg.PrinterSettings.MinimumPage = 1
        prtDlg.PrinterSettings.MaximumPage = Page_Max + 1
        prtDlg.PrinterSettings.FromPage = 1
        prtDlg.PrinterSettings.ToPage = Page_Max + 1

        If prtDlg.ShowDialog() = DialogResult.OK Then
            ' ドキュメント名にファイル名（拡張子なし）を設定する
            prtDocChart.DocumentName = Path.GetFileNameWithoutExtension(modData.LogFileInfo.FileName)
            ' Print raises BeginPrint and then PrintPage once for each sheet.
            prtDocChart.Print()
        End If
    End Sub

    ''' <summary>
    ''' 印刷ジョブの初期化を行う
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub PrtDocChart_BeginPrint(sender As Object, e As Printing.PrintEventArgs) Handles prtDocChart.BeginPrint
        ' 印刷ジョブの初期化を行う
        Page = 0
        ' Every print or preview job starts from page 0, whatever page the form was showing.
        AxisX_Min_Update()
    End Sub

    ''' <summary>
    ''' 印刷
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub PrtDocChart_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles prtDocChart.PrintPage
        Dim printFont As New Font("ＭＳ ゴシック", 10)
        Dim textWidth As Integer
        Dim textHeight As Integer
        Dim str As String

        ' Because BeginPrint reset Page to 0, Page is 0 here only on the first sheet. In that case
        ' the job jumps to the chosen start; for example, FromPage 3 gives Page 2. With FromPage 1
        ' the page stays at 0.
        If e.PageSettings.PrinterSettings.PrintRange = Drawing.Printing.PrintRange.SomePages Then
            If Page = 0 Then
                Page = e.PageSettings.PrinterSettings.FromPage - 1
                AxisX_Min_Update()
            End If
        End If

        ' 印刷するグラフを描く   
        Chart1.Printing.PrintPaint(e.Graphics, e.MarginBounds)

        ' ページ番号の印刷
        str = String.Format("{0} / {1}", Page + 1, Page_Max + 1)
        ' The page number is centred horizontally inside the margins: the left edge plus half of
        ' the width that the text does not use.
        textWidth = e.MarginBounds.X + ((e.MarginBounds.Width - e.Graphics.MeasureString(str, printFont).Width) / 2)
        ' The text is placed one text height below the bottom margin edge, in the page's lower
        ' margin.
        textHeight = e.MarginBounds.Top + e.MarginBounds.Height + e.Graphics.MeasureString(str, printFont).Height
        e.Graphics.DrawString(str, printFont, Brushes.Black, textWidth, textHeight)
        printFont.Dispose()

        If e.PageSettings.PrinterSettings.PrintRange = Drawing.Printing.PrintRange.SomePages Then
            ' ToPage is 1-based and Page is zero-based, so the last sheet is printed when Page
            ' reaches ToPage − 1.
            If Page < e.PageSettings.PrinterSettings.ToPage - 1 Then
                Page += 1
                AxisX_Min_Update()
                e.HasMorePages = True ' 次のページを印刷する
            Else
                e.HasMorePages = False ' もう印刷するページがない
                ' After the last sheet, the chart returns to the page the user was viewing when
                ' Print was clicked.
                Page = PrintStartPage
                AxisX_Min_Update()
            End If
        Else
            If Page < Page_Max Then
                Page += 1
                AxisX_Min_Update()
                e.HasMorePages = True ' 次のページを印刷する
            Else
                e.HasMorePages = False ' もう印刷するページがない
                Page = PrintStartPage
                AxisX_Min_Update()
            End If
        End If

    End Sub

End Class
