''' <summary>
''' Shows the measurement info of the file loaded in the file manager, beside its graph.
''' </summary>
Public Class FrmDataInfo

    Private Sub FrmDataInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        lblFileNameTitle.Text = TITLE_FILE_NAME
        lblConstructionNameTitle.Text = TITLE_CONSTRUCTION_NAME
        lblMeasureLocationTitle.Text = TITLE_MEASURE_LOCATION
        lblMeasureCompanyTitle.Text = TITLE_MEASURE_COMPANY
        lblPersonTitle.Text = TITLE_PERSON
        lblCommentTitle.Text = TITLE_COMMENT
        lblStartDateTimeTitle.Text = TITLE_START_DATETIME
        lblEndDateTimeTitle.Text = TITLE_END_DATETIME
        lblLogIntervalTitle.Text = TITLE_LOG_INTERVAL
        lblLogDataCountTitle.Text = TITLE_LOG_DATA_COUNT

        ' LogFileInfo is the shared record in modData; this form only reads it, so it must already
        ' hold the loaded file's info when the form opens.
        With LogFileInfo
            lblFileName.Text = .FileName
            lblConstructionName.Text = .ConstructionName
            lblMeasureLocation.Text = .MeasureLocation
            lblMeasureCompany.Text = .MeasureCompany
            lblPerson.Text = .Person
            ' 備考は1項目1行
            lblComment.Text = String.Join(vbNewLine, .Comment)
            lblStartDateTime.Text = .LogFileData.StartDateTime.ToString(LOGFILE_DATETIME_FORMAT)
            lblEndDateTime.Text = .LogFileData.EndDateTime.ToString(LOGFILE_DATETIME_FORMAT)
            ' The interval is formatted with LOG_INTERVAL_FORMAT and followed by the unit 秒,
            ' seconds.
            lblLogInterval.Text = .LogFileData.LogInterval.ToString(LOG_INTERVAL_FORMAT) & "秒"
            lblLogDataCount.Text = .LogFileData.LogDataCount.ToString
        End With

    End Sub

    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
