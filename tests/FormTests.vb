''' <summary>
''' The start, the version window, the log window's save and the file's info window.
''' </summary>
Public Class FormTests

    ''' <summary>
    ''' A downloaded log of three records, as FrmMain leaves it for FrmLogData.
    ''' </summary>
    Private Shared Sub SetDownloadedLog()
        ' Text fields are set to empty strings and Comment to one empty line, so the windows never
        ' read Nothing.
        LogFileInfo = New LogFileInfo_t With {.FileName = "", .ConstructionName = "", .MeasureLocation = "", .MeasureCompany = "", .Comment = {""}}
        LogFileInfo.LogFileData.StartDateTime = #12/1/2026 10:00:00 AM#
        LogFileInfo.LogFileData.EndDateTime = #12/1/2026 10:02:00 AM#
        LogFileInfo.LogFileData.LogInterval = 60
        LogFileInfo.LogFileData.LogDataCount = 3
        ' No record gets a MeasureDateTime here; any time checked later has to come from the start
        ' time and the interval.
        MeasureData = {
            New MeasureData_t With {.Co2 = 412, .Temp = 23.5F, .Humi = 48.1F},
            New MeasureData_t With {.Co2 = 418, .Temp = 23.6F, .Humi = 48.0F},
            New MeasureData_t With {.Co2 = 430, .Temp = -1.2F, .Humi = 47.5F}}
    End Sub

    <Fact>
    Public Sub Start_OpensFrmMainWithTitleSettingsAndDataFolder()
        Dim app As Object = My.MyProject.Application
        ' Building the main form and reading the protected MainForm property both go through
        ' reflection, so the startup path is checked without running the application loop.
        CallPrivate(app, "OnCreateMainForm")
        Dim mainForm As Object = GetType(ApplicationServices.WindowsFormsApplicationBase).GetProperty("MainForm", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(app)
        Assert.IsType(Of FrmMain)(mainForm)

        FreshRegistry()
        PsInfo.LogInterval = 300
        ' An interval of 300 is saved to the registry before the form loads, so the up-down
        ' control can only show 300 if loading reads the registry.
        Reg_Save_Setup()
        Dim form As FrmMain = LoadedMainForm()
        Assert.Same(mainForm, form)
        Assert.Equal("CS_DSP", form.Text)
        Assert.Equal(300D, form.UdLogInterval.Value)
        Assert.True(Directory.Exists("C:\CS_DSP\Data"))
        Assert.Equal(11, PsInfo.LogFileInfo.Length)
    End Sub

    <Fact>
    Public Sub Version_ShowsProductNameVersionAndCompany()
        Using form As New FrmAbout()
            form.Show()
            Assert.Equal("CS_DSP", form.lblProductName.Text)
            Assert.Equal("Version 1.00", form.lblVersion.Text)
            Assert.Equal("ZALMERIX SCIENTIFIC TECHNOLOGY LTD.", form.lblCompanyName.Text)
        End Using
    End Sub

    <Fact>
    Public Sub LogData_SavedFileReadsBackAndIsListed()
        FreshRegistry()
        SetData.Person = "山田"
        ' The person is saved through SaveData so that the log window fills txtPerson with it when
        ' it opens.
        SaveData()
        SetDownloadedLog()
        Directory.CreateDirectory(DATA_SAVE_FOLDER)
        Dim path As String = System.IO.Path.Combine(DATA_SAVE_FOLDER, "log-test.cs")

        Using form As New FrmLogData()
            form.Show()
            Assert.Equal("2026年12月01日 10時02分00秒", form.lblEndDateTime.Text)
            Assert.Equal("3", form.lblLogDataCount.Text)
            Assert.Equal("山田", form.txtPerson.Text)
            form.txtConstructionName.Text = "第二工区"
            form.txtMeasureLocation.Text = "地下1階"
            form.txtMeasureCompany.Text = "測定社"
            form.txtPerson.Text = "田中"
            form.txtComment.Text = "換気あり" & vbCrLf & "晴れ"
            ' Saving also stores the edited person: after it, LoadData brings back the new name in
            ' place of the one saved above.
            CallPrivate(form, "Save_LogFile", path)
        End Using
        SetData.Person = ""
        LoadData()
        Assert.Equal("田中", SetData.Person)

        LogFileInfo = Nothing
        ' Both globals are cleared so that every value below has to come from reading the file.
        MeasureData = Nothing
        Assert.Equal(0, Get_LogData(path))
        Assert.Equal("第二工区", LogFileInfo.ConstructionName)
        Assert.Equal("地下1階", LogFileInfo.MeasureLocation)
        Assert.Equal("測定社", LogFileInfo.MeasureCompany)
        ' The comment typed with a CRLF comes back as two separate lines.
        Assert.Equal({"換気あり", "晴れ"}, LogFileInfo.Comment)
        Assert.Equal(60, LogFileInfo.LogFileData.LogInterval)
        Assert.Equal(3, MeasureData.Length)
        Assert.Equal(-1.2F, MeasureData(2).Temp)
        ' This time was never set. It is derived as the start plus two 60 s intervals: 10:00:00 +
        ' 120 s = 10:02:00.
        Assert.Equal(#12/1/2026 10:02:00 AM#, MeasureData(2).MeasureDateTime)

        Using manager As New FrmFilemanage()
            manager.Show()
            ' Selecting the item runs the list's selection handler, which reads the file and fills
            ' the labels.
            manager.lstDataFile.SelectedItem = "log-test.cs"
            Assert.Equal("地下1階", manager.lblMeasureLocation.Text)
            Assert.Equal("田中", manager.lblPerson.Text)
        End Using
        File.Delete(path)
    End Sub

    <Fact>
    Public Sub DataInfo_ShowsTheLoadedFile()
        SetDownloadedLog()
        LogFileInfo.FileName = "a.cs"
        LogFileInfo.MeasureLocation = "屋上"
        LogFileInfo.Comment = {"一行目", "二行目"}
        Using form As New FrmDataInfo()
            form.Show()
            Assert.Equal("a.cs", form.lblFileName.Text)
            Assert.Equal("屋上", form.lblMeasureLocation.Text)
            ' The stored comment lines are joined with vbNewLine for display.
            Assert.Equal("一行目" & vbNewLine & "二行目", form.lblComment.Text)
            Assert.Equal("60秒", form.lblLogInterval.Text)
            Assert.Equal("3", form.lblLogDataCount.Text)
        End Using
    End Sub

End Class
