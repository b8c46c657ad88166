Imports System.IO

''' <summary>
''' Shows the log just downloaded from the logger, takes its measurement info and saves it as a
''' data file, or shows its graph.
''' </summary>
Public Class FrmLogData

    Private Sub FrmLogData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        lblStartDateTimeTitle.Text = TITLE_START_DATETIME
        lblEndDateTimeTitle.Text = TITLE_END_DATETIME
        lblLogIntervalTitle.Text = TITLE_LOG_INTERVAL
        lblLogDataCountTitle.Text = TITLE_LOG_DATA_COUNT
        lblConstructionNameTitle.Text = TITLE_CONSTRUCTION_NAME
        lblMeasureLocationTitle.Text = TITLE_MEASURE_LOCATION
        lblMeasureCompanyTitle.Text = TITLE_MEASURE_COMPANY
        lblPersonTitle.Text = TITLE_PERSON
        lblCommentTitle.Text = TITLE_COMMENT

        ' MaxLength caps only what the user types in each box; text set from code, such as the
        ' person below, is not cut to these limits.
        txtConstructionName.MaxLength = LIMIT_CONSTRUCTION_NAME_LENGTH
        txtMeasureLocation.MaxLength = LIMIT_MEASURE_LOCATION_LENGTH
        txtMeasureCompany.MaxLength = LIMIT_MEASURE_COMPANY_LENGTH
        txtPerson.MaxLength = LIMIT_PERSON_LENGTH
        txtComment.MaxLength = LIMIT_COMMENT_LENGTH

        ' The download fills LogFileData before this form opens; only its times, interval and
        ' record count are shown here.
        With LogFileInfo.LogFileData
            lblStartDateTime.Text = .StartDateTime.ToString(LOGFILE_DATETIME_FORMAT)
            lblEndDateTime.Text = .EndDateTime.ToString(LOGFILE_DATETIME_FORMAT)
            lblLogInterval.Text = .LogInterval.ToString(LOG_INTERVAL_FORMAT) & "秒"
            lblLogDataCount.Text = .LogDataCount.ToString
        End With

        ' 前回の記録者
        Call LoadData()
        ' LoadData refills SetData before its Person is read, so the person saved last time is
        ' offered again.
        txtPerson.Text = SetData.Person

    End Sub

    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        With dlgFileSave
            .InitialDirectory = DATA_SAVE_FOLDER
            .Filter = DATA_FILE_FILTER
            .DefaultExt = DATA_FILE_EXT
            ' The suggested name is the fourteen digits of the start time, from year down to
            ' seconds, followed by DATA_FILE_EXT.
            .FileName = LogFileInfo.LogFileData.StartDateTime.ToString("yyyyMMddHHmmss") & DATA_FILE_EXT
            .OverwritePrompt = True

            'キャンセルボタン選択時はイベント終了
            If .ShowDialog() = DialogResult.Cancel Then Exit Sub
        End With

        ' Any exception from Save_LogFile, whether in saving the settings or in writing the file,
        ' ends in the same save error, and the success message is then skipped.
        Try
            Save_LogFile(dlgFileSave.FileName)
        Catch ex As Exception
            Call DispMessage_Error_FileSave()
            Exit Sub
        End Try

        Call DispMessage_Finish_LogFileSave()

    End Sub

    ''' <summary>
    ''' Puts the typed info into LogFileInfo, keeps the person in the registry and writes the file.
    ''' </summary>
    Private Sub Save_LogFile(ByVal FileName As String)

        With LogFileInfo
            ' Only the bare file name is kept; the folder chosen in the dialog is dropped.
            .FileName = Path.GetFileName(FileName)
            .ConstructionName = txtConstructionName.Text
            .MeasureLocation = txtMeasureLocation.Text
            .MeasureCompany = txtMeasureCompany.Text
            .Person = txtPerson.Text
            ' 備考は1行1項目
            .Comment = txtComment.Lines
        End With

        ' The person goes to the registry through SaveData before the data file is written, so it
        ' is kept even when the write fails.
        SetData.Person = txtPerson.Text
        Call SaveData()

        Save_LogData(FileName, LogFileInfo, MeasureData)

    End Sub

    Private Sub BtnDispGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDispGraph.Click

        ' FrmDispGraph reads this shared value to know which form called it, so it has to be set
        ' before ShowDialog.
        GraphParentForm = UserDefine.enumFORM.FORM_MAIN

        '波形表示画面呼び出し
        FrmDispGraph.ShowDialog()
        ' Disposing the default instance after the modal dialog closes makes the next use of
        ' FrmDispGraph build a fresh form.
        FrmDispGraph.Dispose()

    End Sub

    Private Sub BtnReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReturn.Click
        Me.Close()
    End Sub

End Class
