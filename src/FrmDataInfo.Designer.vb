<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDataInfo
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
        Me.lblFileNameTitle = New System.Windows.Forms.Label()
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.lblConstructionNameTitle = New System.Windows.Forms.Label()
        Me.lblConstructionName = New System.Windows.Forms.Label()
        Me.lblMeasureLocationTitle = New System.Windows.Forms.Label()
        Me.lblMeasureLocation = New System.Windows.Forms.Label()
        Me.lblMeasureCompanyTitle = New System.Windows.Forms.Label()
        Me.lblMeasureCompany = New System.Windows.Forms.Label()
        Me.lblPersonTitle = New System.Windows.Forms.Label()
        Me.lblPerson = New System.Windows.Forms.Label()
        Me.lblCommentTitle = New System.Windows.Forms.Label()
        Me.lblComment = New System.Windows.Forms.Label()
        Me.lblStartDateTimeTitle = New System.Windows.Forms.Label()
        Me.lblStartDateTime = New System.Windows.Forms.Label()
        Me.lblEndDateTimeTitle = New System.Windows.Forms.Label()
        Me.lblEndDateTime = New System.Windows.Forms.Label()
        Me.lblLogIntervalTitle = New System.Windows.Forms.Label()
        Me.lblLogInterval = New System.Windows.Forms.Label()
        Me.lblLogDataCountTitle = New System.Windows.Forms.Label()
        Me.lblLogDataCount = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblFileNameTitle
        '
        Me.lblFileNameTitle.Location = New System.Drawing.Point(12, 15)
        Me.lblFileNameTitle.Name = "lblFileNameTitle"
        Me.lblFileNameTitle.Size = New System.Drawing.Size(100, 12)
        Me.lblFileNameTitle.TabIndex = 0
        Me.lblFileNameTitle.Text = ""
        Me.lblFileNameTitle.AutoSize = True
        '
        'lblFileName
        '
        Me.lblFileName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFileName.Location = New System.Drawing.Point(125, 12)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(300, 18)
        Me.lblFileName.TabIndex = 1
        Me.lblFileName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblConstructionNameTitle
        '
        Me.lblConstructionNameTitle.Location = New System.Drawing.Point(12, 41)
        Me.lblConstructionNameTitle.Name = "lblConstructionNameTitle"
        Me.lblConstructionNameTitle.Size = New System.Drawing.Size(100, 12)
        Me.lblConstructionNameTitle.TabIndex = 2
        Me.lblConstructionNameTitle.Text = ""
        Me.lblConstructionNameTitle.AutoSize = True
        '
        'lblConstructionName
        '
        Me.lblConstructionName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblConstructionName.Location = New System.Drawing.Point(125, 38)
        Me.lblConstructionName.Name = "lblConstructionName"
        Me.lblConstructionName.Size = New System.Drawing.Size(300, 18)
        Me.lblConstructionName.TabIndex = 3
        Me.lblConstructionName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMeasureLocationTitle
        '
        Me.lblMeasureLocationTitle.Location = New System.Drawing.Point(12, 67)
        Me.lblMeasureLocationTitle.Name = "lblMeasureLocationTitle"
        Me.lblMeasureLocationTitle.Size = New System.Drawing.Size(100, 12)
        Me.lblMeasureLocationTitle.TabIndex = 4
        Me.lblMeasureLocationTitle.Text = ""
        Me.lblMeasureLocationTitle.AutoSize = True
        '
        'lblMeasureLocation
        '
        Me.lblMeasureLocation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMeasureLocation.Location = New System.Drawing.Point(125, 64)
        Me.lblMeasureLocation.Name = "lblMeasureLocation"
        Me.lblMeasureLocation.Size = New System.Drawing.Size(300, 18)
        Me.lblMeasureLocation.TabIndex = 5
        Me.lblMeasureLocation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMeasureCompanyTitle
        '
        Me.lblMeasureCompanyTitle.Location = New System.Drawing.Point(12, 93)
        Me.lblMeasureCompanyTitle.Name = "lblMeasureCompanyTitle"
        Me.lblMeasureCompanyTitle.Size = New System.Drawing.Size(100, 12)
        Me.lblMeasureCompanyTitle.TabIndex = 6
        Me.lblMeasureCompanyTitle.Text = ""
        Me.lblMeasureCompanyTitle.AutoSize = True
        '
        'lblMeasureCompany
        '
        Me.lblMeasureCompany.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMeasureCompany.Location = New System.Drawing.Point(125, 90)
        Me.lblMeasureCompany.Name = "lblMeasureCompany"
        Me.lblMeasureCompany.Size = New System.Drawing.Size(300, 18)
        Me.lblMeasureCompany.TabIndex = 7
        Me.lblMeasureCompany.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPersonTitle
        '
        Me.lblPersonTitle.Location = New System.Drawing.Point(12, 119)
        Me.lblPersonTitle.Name = "lblPersonTitle"
        Me.lblPersonTitle.Size = New System.Drawing.Size(100, 12)
        Me.lblPersonTitle.TabIndex = 8
        Me.lblPersonTitle.Text = ""
        Me.lblPersonTitle.AutoSize = True
        '
        'lblPerson
        '
        Me.lblPerson.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPerson.Location = New System.Drawing.Point(125, 116)
        Me.lblPerson.Name = "lblPerson"
        Me.lblPerson.Size = New System.Drawing.Size(300, 18)
        Me.lblPerson.TabIndex = 9
        Me.lblPerson.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCommentTitle
        '
        Me.lblCommentTitle.Location = New System.Drawing.Point(12, 145)
        Me.lblCommentTitle.Name = "lblCommentTitle"
        Me.lblCommentTitle.Size = New System.Drawing.Size(100, 12)
        Me.lblCommentTitle.TabIndex = 10
        Me.lblCommentTitle.Text = ""
        Me.lblCommentTitle.AutoSize = True
        '
        'lblComment
        '
        Me.lblComment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblComment.Location = New System.Drawing.Point(125, 142)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.Size = New System.Drawing.Size(300, 80)
        Me.lblComment.TabIndex = 11
        Me.lblComment.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'lblStartDateTimeTitle
        '
        Me.lblStartDateTimeTitle.Location = New System.Drawing.Point(12, 233)
        Me.lblStartDateTimeTitle.Name = "lblStartDateTimeTitle"
        Me.lblStartDateTimeTitle.Size = New System.Drawing.Size(100, 12)
        Me.lblStartDateTimeTitle.TabIndex = 12
        Me.lblStartDateTimeTitle.Text = ""
        Me.lblStartDateTimeTitle.AutoSize = True
        '
        'lblStartDateTime
        '
        Me.lblStartDateTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStartDateTime.Location = New System.Drawing.Point(125, 230)
        Me.lblStartDateTime.Name = "lblStartDateTime"
        Me.lblStartDateTime.Size = New System.Drawing.Size(300, 18)
        Me.lblStartDateTime.TabIndex = 13
        Me.lblStartDateTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEndDateTimeTitle
        '
        Me.lblEndDateTimeTitle.Location = New System.Drawing.Point(12, 259)
        Me.lblEndDateTimeTitle.Name = "lblEndDateTimeTitle"
        Me.lblEndDateTimeTitle.Size = New System.Drawing.Size(100, 12)
        Me.lblEndDateTimeTitle.TabIndex = 14
        Me.lblEndDateTimeTitle.Text = ""
        Me.lblEndDateTimeTitle.AutoSize = True
        '
        'lblEndDateTime
        '
        Me.lblEndDateTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEndDateTime.Location = New System.Drawing.Point(125, 256)
        Me.lblEndDateTime.Name = "lblEndDateTime"
        Me.lblEndDateTime.Size = New System.Drawing.Size(300, 18)
        Me.lblEndDateTime.TabIndex = 15
        Me.lblEndDateTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLogIntervalTitle
        '
        Me.lblLogIntervalTitle.Location = New System.Drawing.Point(12, 285)
        Me.lblLogIntervalTitle.Name = "lblLogIntervalTitle"
        Me.lblLogIntervalTitle.Size = New System.Drawing.Size(100, 12)
        Me.lblLogIntervalTitle.TabIndex = 16
        Me.lblLogIntervalTitle.Text = ""
        Me.lblLogIntervalTitle.AutoSize = True
        '
        'lblLogInterval
        '
        Me.lblLogInterval.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLogInterval.Location = New System.Drawing.Point(125, 282)
        Me.lblLogInterval.Name = "lblLogInterval"
        Me.lblLogInterval.Size = New System.Drawing.Size(300, 18)
        Me.lblLogInterval.TabIndex = 17
        Me.lblLogInterval.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLogDataCountTitle
        '
        Me.lblLogDataCountTitle.Location = New System.Drawing.Point(12, 311)
        Me.lblLogDataCountTitle.Name = "lblLogDataCountTitle"
        Me.lblLogDataCountTitle.Size = New System.Drawing.Size(100, 12)
        Me.lblLogDataCountTitle.TabIndex = 18
        Me.lblLogDataCountTitle.Text = ""
        Me.lblLogDataCountTitle.AutoSize = True
        '
        'lblLogDataCount
        '
        Me.lblLogDataCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLogDataCount.Location = New System.Drawing.Point(125, 308)
        Me.lblLogDataCount.Name = "lblLogDataCount"
        Me.lblLogDataCount.Size = New System.Drawing.Size(300, 18)
        Me.lblLogDataCount.TabIndex = 19
        Me.lblLogDataCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(350, 334)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 20
        Me.btnClose.Text = "閉じる"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'FrmDataInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(440, 369)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lblLogDataCount)
        Me.Controls.Add(Me.lblLogDataCountTitle)
        Me.Controls.Add(Me.lblLogInterval)
        Me.Controls.Add(Me.lblLogIntervalTitle)
        Me.Controls.Add(Me.lblEndDateTime)
        Me.Controls.Add(Me.lblEndDateTimeTitle)
        Me.Controls.Add(Me.lblStartDateTime)
        Me.Controls.Add(Me.lblStartDateTimeTitle)
        Me.Controls.Add(Me.lblComment)
        Me.Controls.Add(Me.lblCommentTitle)
        Me.Controls.Add(Me.lblPerson)
        Me.Controls.Add(Me.lblPersonTitle)
        Me.Controls.Add(Me.lblMeasureCompany)
        Me.Controls.Add(Me.lblMeasureCompanyTitle)
        Me.Controls.Add(Me.lblMeasureLocation)
        Me.Controls.Add(Me.lblMeasureLocationTitle)
        Me.Controls.Add(Me.lblConstructionName)
        Me.Controls.Add(Me.lblConstructionNameTitle)
        Me.Controls.Add(Me.lblFileName)
        Me.Controls.Add(Me.lblFileNameTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmDataInfo"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "測定情報"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblFileNameTitle As System.Windows.Forms.Label
    Friend WithEvents lblFileName As System.Windows.Forms.Label
    Friend WithEvents lblConstructionNameTitle As System.Windows.Forms.Label
    Friend WithEvents lblConstructionName As System.Windows.Forms.Label
    Friend WithEvents lblMeasureLocationTitle As System.Windows.Forms.Label
    Friend WithEvents lblMeasureLocation As System.Windows.Forms.Label
    Friend WithEvents lblMeasureCompanyTitle As System.Windows.Forms.Label
    Friend WithEvents lblMeasureCompany As System.Windows.Forms.Label
    Friend WithEvents lblPersonTitle As System.Windows.Forms.Label
    Friend WithEvents lblPerson As System.Windows.Forms.Label
    Friend WithEvents lblCommentTitle As System.Windows.Forms.Label
    Friend WithEvents lblComment As System.Windows.Forms.Label
    Friend WithEvents lblStartDateTimeTitle As System.Windows.Forms.Label
    Friend WithEvents lblStartDateTime As System.Windows.Forms.Label
    Friend WithEvents lblEndDateTimeTitle As System.Windows.Forms.Label
    Friend WithEvents lblEndDateTime As System.Windows.Forms.Label
    Friend WithEvents lblLogIntervalTitle As System.Windows.Forms.Label
    Friend WithEvents lblLogInterval As System.Windows.Forms.Label
    Friend WithEvents lblLogDataCountTitle As System.Windows.Forms.Label
    Friend WithEvents lblLogDataCount As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
