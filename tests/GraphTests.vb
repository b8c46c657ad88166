Imports System.Drawing
Imports System.Drawing.Printing

''' <summary>
''' The graph window's own code over the chart, and the printed pages of the file manager and the
''' graph.
''' </summary>
Public Class GraphTests

    ''' <summary>
    ''' A loaded log of 10 h 30 min, one record every 30 minutes.
    ''' </summary>
    Private Shared Sub SetLoadedLog(ByVal comment As String)
        ' Every text field is filled, so the printed and shown pages have content to lay out.
        LogFileInfo = New LogFileInfo_t With {.FileName = "g.cs", .ConstructionName = "第二工区", .MeasureLocation = "屋上", .MeasureCompany = "測定社", .Person = "田中", .Comment = {comment}}
        With LogFileInfo.LogFileData
            .StartDateTime = #12/1/2026 10:00:00 AM#
            .EndDateTime = #12/1/2026 8:30:00 PM#
            .LogInterval = 1800
            .LogDataCount = 22
        End With
        ReDim MeasureData(21)
        For i As Integer = 0 To 21
            ' The records are 30 minutes apart, from 10:00 to 20:30. Humidity is 40 + i, so the
            ' last record, i = 21, has 61.
            MeasureData(i) = New MeasureData_t With {.MeasureDateTime = #12/1/2026 10:00:00 AM#.AddMinutes(30 * i), .Co2 = 400 + i, .Temp = 20.5F, .Humi = 40 + i}
        Next
    End Sub

    ''' <summary>
    ''' The page is 800 by 600 with a 700 by 450 margin box starting at (50, 50). The print range
    ''' and the from and to pages decide which pages a job prints.
    ''' </summary>
    Private Shared Function PageArgs(ByVal g As Graphics, ByVal range As PrintRange, Optional ByVal fromPage As Integer = 0, Optional ByVal toPage As Integer = 0) As PrintPageEventArgs
        Dim settings As New PageSettings()
        settings.PrinterSettings.PrintRange = range
        settings.PrinterSettings.FromPage = fromPage
        settings.PrinterSettings.ToPage = toPage
        Return New PrintPageEventArgs(g, New Rectangle(50, 50, 700, 450), New Rectangle(0, 0, 800, 600), settings)
    End Function

    <Fact>
    Public Sub Graph_BindsOneRowPerRecord_AndFollowsTheCombos()
        SetLoadedLog("")
        ' The graph is opened as if from the file manager; the data info button is then expected
        ' to be visible.
        GraphParentForm = UserDefine.enumFORM.FORM_FILE_MANAGE
        Using form As New FrmDispGraph()
            form.Show()
            Dim table As DataTable = Graph_DataSet.Tables(0)
            Assert.Equal(22, table.Rows.Count)
            Assert.Equal({"MeasureDateTime", "CO2", "温度", "湿度"}, table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToArray())
            Assert.Equal(#12/1/2026 8:30:00 PM#, table.Rows(21)("MeasureDateTime"))
            Assert.Equal(61.0F, table.Rows(21)("湿度"))
            Assert.True(form.btnDataInfo.Visible)

            form.cboCo2Axis.SelectedIndex = 2
            ' Combo index 2 sets the CO2 axis to a maximum of 2000 in steps of 500.
            Assert.Equal(2000.0, form.Chart1.ChartAreas(0).AxisY.Maximum)
            Assert.Equal(500.0, form.Chart1.ChartAreas(0).AxisY.Interval)
        End Using
    End Sub

    <Fact>
    Public Sub Graph_PagesMoveTheTimeWindow()
        SetLoadedLog("")
        Using form As New FrmDispGraph()
            form.Show()
            Dim axisX = form.Chart1.ChartAreas(0).AxisX
            Dim start As Double = LogFileInfo.LogFileData.StartDateTime.ToOADate()
            form.cboTimeAxis.SelectedIndex = 1
            Assert.Equal("1 / 3", form.lblPage.Text)
            Assert.Equal(start, axisX.Minimum, 6)
            ' OADate counts days, so a 4-hour window is 4/24. 10 h 30 min of data in 4-hour
            ' windows gives three pages: 10:00, 14:00 and 18:00.
            Assert.Equal(start + 4 / 24, axisX.Maximum, 4)

            Click(form, "BtnPage_Next_Click")
            Assert.Equal("2 / 3", form.lblPage.Text)
            Assert.Equal(start + 4 / 24, axisX.Minimum, 6)
            Click(form, "BtnPage_Last_Click")
            ' Next on the last page stays on page 3.
            Click(form, "BtnPage_Next_Click")
            Assert.Equal("3 / 3", form.lblPage.Text)
            Assert.Equal(start + 8 / 24, axisX.Minimum, 6)
            Click(form, "BtnPage_Prev_Click")
            Click(form, "BtnPage_First_Click")
            Assert.Equal("1 / 3", form.lblPage.Text)
        End Using
    End Sub

    <Fact>
    Public Sub GraphPrint_GoesPageByPage_ThenPutsTheViewedPageBack()
        SetLoadedLog("")
        Using form As New FrmDispGraph(), bmp As New Bitmap(800, 600), g As Graphics = Graphics.FromImage(bmp)
            form.Show()
            form.cboTimeAxis.SelectedIndex = 1
            Click(form, "BtnPage_Next_Click")
            ' The private PrintStartPage field is set to 1 through reflection while the view stays
            ' on page 2.
            form.GetType().GetField("PrintStartPage", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(form, 1)

            ' Printing all pages gives three pages. Printing pages 2 to 3 gives two.
            For Each job In {New With {.Range = PrintRange.AllPages, .From = 0, .To = 0, .Pages = 3},
                             New With {.Range = PrintRange.SomePages, .From = 2, .To = 3, .Pages = 2}}
                CallPrivate(form, "PrtDocChart_BeginPrint", form.prtDocChart, New PrintEventArgs())
                ' every job starts on the log's first window, not on the viewed page 2
                Assert.Equal(LogFileInfo.LogFileData.StartDateTime.ToOADate(), form.Chart1.ChartAreas(0).AxisX.Minimum, 6)
                Dim pages As Integer = 0
                Dim args As PrintPageEventArgs
                Do
                    args = PageArgs(g, job.Range, job.From, job.To)
                    CallPrivate(form, "PrtDocChart_PrintPage", form.prtDocChart, args)
                    pages += 1
                Loop While args.HasMorePages AndAlso pages < 10
                Assert.Equal(job.Pages, pages)
                ' After each job the view returns to page 2, the page shown before printing.
                Assert.Equal("2 / 3", form.lblPage.Text)
            Next
        End Using
    End Sub

    ''' <summary>
    ''' The lowest row of the page that has ink on it.
    ''' </summary>
    Private Shared Function PrintFileInfoPage(ByVal comment As String) As Integer
        SetLoadedLog(comment)
        Using form As New FrmFilemanage(), bmp As New Bitmap(800, 600), g As Graphics = Graphics.FromImage(bmp)
            ' The bitmap is cleared to white so that any pixel with red below 128 is ink. Rows are
            ' scanned from the bottom up, so the first such row is the lowest ink; -1 means the
            ' page is blank.
            g.Clear(Color.White)
            Dim args As PrintPageEventArgs = PageArgs(g, PrintRange.AllPages)
            CallPrivate(form, "PrtFileDoc_PrintPage", form.prtFileDoc, args)
            Assert.False(args.HasMorePages)
            For y As Integer = bmp.Height - 1 To 0 Step -1
                For x As Integer = 0 To bmp.Width - 1
                    If bmp.GetPixel(x, y).R < 128 Then Return y
                Next
            Next
        End Using
        Return -1
    End Function

    <Fact>
    Public Sub FileInfoPrint_DrawsTheFieldsAndWrapsALongRemark()
        Dim oneLine As Integer = PrintFileInfoPage("短い備考")
        Dim wrapped As Integer = PrintFileInfoPage(New String("備"c, 60))
        Assert.InRange(oneLine, 150, 599)
        ' 60 characters wrap into three lines of the 16 pt font, two more than the short remark
        Assert.InRange(wrapped - oneLine, 40, 60)
    End Sub

End Class
