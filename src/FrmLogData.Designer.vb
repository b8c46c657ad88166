<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLogData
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
        Me.lblStartDateTimeTitle = New System.Windows.Forms.Label()
        Me.lblStartDateTime = New System.Windows.Forms.Label()
        Me.lblEndDateTimeTitle = New System.Windows.Forms.Label()
        Me.lblEndDateTime = New System.Windows.Forms.Label()
        Me.lblLogIntervalTitle = New System.Windows.Forms.Label()
        Me.lblLogInterval = New System.Windows.Forms.Label()
        Me.lblLogDataCountTitle = New System.Windows.Forms.Label()
        Me.lblLogDataCount = New System.Windows.Forms.Label()
        Me.lblConstructionNameTitle = New System.Windows.Forms.Label()
        Me.txtConstructionName = New System.Windows.Forms.TextBox()
        Me.lblMeasureLocationTitle = New System.Windows.Forms.Label()
        Me.txtMeasureLocation = New System.Windows.Forms.TextBox()
        Me.lblMeasureCompanyTitle = New System.Windows.Forms.Label()
        Me.txtMeasureCompany = New System.Windows.Forms.TextBox()
        Me.lblPersonTitle = New System.Windows.Forms.Label()
        Me.txtPerson = New System.Windows.Forms.TextBox()
        Me.lblCommentTitle = New System.Windows.Forms.Label()
        Me.txtComment = New System.Windows.Forms.TextBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnDispGraph = New System.Windows.Forms.Button()
        Me.btnReturn = New System.Windows.Forms.Button()
        Me.dlgFileSave = New System.Windows.Forms.SaveFileDialog()
        Me.SuspendLayout()
        '
        'lblStartDateTimeTitle
        '
        Me.lblStartDateTimeTitle.Location = New System.Drawing.Point(12, 15)
        Me.lblStartDateTimeTitle.Name = "lblStartDateTimeTitle"
        Me.lblStartDateTimeTitle.Size = New System.Drawing.Size(100, 12)
        Me.lblStartDateTimeTitle.TabIndex = 0
        Me.lblStartDateTimeTitle.Text = ""
        Me.lblStartDateTimeTitle.AutoSize = True
        '
        'lblStartDateTime
        '
        Me.lblStartDateTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStartDateTime.Location = New System.Drawing.Point(125, 12)
        Me.lblStartDateTime.Name = "lblStartDateTime"
        Me.lblStartDateTime.Size = New System.Drawing.Size(240, 18)
        Me.lblStartDateTime.TabIndex = 1
        Me.lblStartDateTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEndDateTimeTitle
        '
        Me.lblEndDateTimeTitle.Location = New System.Drawing.Point(12, 41)
        Me.lblEndDateTimeTitle.Name = "lblEndDateTimeTitle"
        Me.lblEndDateTimeTitle.Size = New System.Drawing.Size(100, 12)
        Me.lblEndDateTimeTitle.TabIndex = 2
        Me.lblEndDateTimeTitle.Text = ""
        Me.lblEndDateTimeTitle.AutoSize = True
        '
        'lblEndDateTime
        '
        Me.lblEndDateTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEndDateTime.Location = New System.Drawing.Point(125, 38)
        Me.lblEndDateTime.Name = "lblEndDateTime"
        Me.lblEndDateTime.Size = New System.Drawing.Size(240, 18)
        Me.lblEndDateTime.TabIndex = 3
        Me.lblEndDateTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLogIntervalTitle
        '
        Me.lblLogIntervalTitle.Location = New System.Drawing.Point(12, 67)
        Me.lblLogIntervalTitle.Name = "lblLogIntervalTitle"
        Me.lblLogIntervalTitle.Size = New System.Drawing.Size(100, 12)
        Me.lblLogIntervalTitle.TabIndex = 4
        Me.lblLogIntervalTitle.Text = ""
        Me.lblLogIntervalTitle.AutoSize = True
        '
        'lblLogInterval
        '
        Me.lblLogInterval.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLogInterval.Location = New System.Drawing.Point(125, 64)
        Me.lblLogInterval.Name = "lblLogInterval"
        Me.lblLogInterval.Size = New System.Drawing.Size(240, 18)
        Me.lblLogInterval.TabIndex = 5
        Me.lblLogInterval.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLogDataCountTitle
        '
        Me.lblLogDataCountTitle.Location = New System.Drawing.Point(12, 93)
        Me.lblLogDataCountTitle.Name = "lblLogDataCountTitle"
        Me.lblLogDataCountTitle.Size = New System.Drawing.Size(100, 12)
        Me.lblLogDataCountTitle.TabIndex = 6
        Me.lblLogDataCountTitle.Text = ""
        Me.lblLogDataCountTitle.AutoSize = True
        '
        'lblLogDataCount
        '
        Me.lblLogDataCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLogDataCount.Location = New System.Drawing.Point(125, 90)
        Me.lblLogDataCount.Name = "lblLogDataCount"
        Me.lblLogDataCount.Size = New System.Drawing.Size(240, 18)
        Me.lblLogDataCount.TabIndex = 7
        Me.lblLogDataCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblConstructionNameTitle
        '
        Me.lblConstructionNameTitle.Location = New System.Drawing.Point(12, 119)
        Me.lblConstructionNameTitle.Name = "lblConstructionNameTitle"
        Me.lblConstructionNameTitle.Size = New System.Drawing.Size(100, 12)
        Me.lblConstructionNameTitle.TabIndex = 8
        Me.lblConstructionNameTitle.Text = ""
        Me.lblConstructionNameTitle.AutoSize = True
        '
        'txtConstructionName
        '
        Me.txtConstructionName.Location = New System.Drawing.Point(125, 116)
        Me.txtConstructionName.Name = "txtConstructionName"
        Me.txtConstructionName.Size = New System.Drawing.Size(300, 19)
        Me.txtConstructionName.TabIndex = 9
        '
        'lblMeasureLocationTitle
        '
        Me.lblMeasureLocationTitle.Location = New System.Drawing.Point(12, 145)
        Me.lblMeasureLocationTitle.Name = "lblMeasureLocationTitle"
        Me.lblMeasureLocationTitle.Size = New System.Drawing.Size(100, 12)
        Me.lblMeasureLocationTitle.TabIndex = 10
        Me.lblMeasureLocationTitle.Text = ""
        Me.lblMeasureLocationTitle.AutoSize = True
        '
        'txtMeasureLocation
        '
        Me.txtMeasureLocation.Location = New System.Drawing.Point(125, 142)
        Me.txtMeasureLocation.Name = "txtMeasureLocation"
        Me.txtMeasureLocation.Size = New System.Drawing.Size(300, 19)
        Me.txtMeasureLocation.TabIndex = 11
        '
        'lblMeasureCompanyTitle
        '
        Me.lblMeasureCompanyTitle.Location = New System.Drawing.Point(12, 171)
        Me.lblMeasureCompanyTitle.Name = "lblMeasureCompanyTitle"
        Me.lblMeasureCompanyTitle.Size = New System.Drawing.Size(100, 12)
        Me.lblMeasureCompanyTitle.TabIndex = 12
        Me.lblMeasureCompanyTitle.Text = ""
        Me.lblMeasureCompanyTitle.AutoSize = True
        '
        'txtMeasureCompany
        '
        Me.txtMeasureCompany.Location = New System.Drawing.Point(125, 168)
        Me.txtMeasureCompany.Name = "txtMeasureCompany"
        Me.txtMeasureCompany.Size = New System.Drawing.Size(300, 19)
        Me.txtMeasureCompany.TabIndex = 13
        '
        'lblPersonTitle
        '
        Me.lblPersonTitle.Location = New System.Drawing.Point(12, 197)
        Me.lblPersonTitle.Name = "lblPersonTitle"
        Me.lblPersonTitle.Size = New System.Drawing.Size(100, 12)
        Me.lblPersonTitle.TabIndex = 14
        Me.lblPersonTitle.Text = ""
        Me.lblPersonTitle.AutoSize = True
        '
        'txtPerson
        '
        Me.txtPerson.Location = New System.Drawing.Point(125, 194)
        Me.txtPerson.Name = "txtPerson"
        Me.txtPerson.Size = New System.Drawing.Size(300, 19)
        Me.txtPerson.TabIndex = 15
        '
        'lblCommentTitle
        '
        Me.lblCommentTitle.Location = New System.Drawing.Point(12, 223)
        Me.lblCommentTitle.Name = "lblCommentTitle"
        Me.lblCommentTitle.Size = New System.Drawing.Size(100, 12)
        Me.lblCommentTitle.TabIndex = 16
        Me.lblCommentTitle.Text = ""
        Me.lblCommentTitle.AutoSize = True
        '
        'txtComment
        '
        Me.txtComment.Location = New System.Drawing.Point(125, 220)
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(300, 100)
        Me.txtComment.TabIndex = 17
        Me.txtComment.Multiline = True
        Me.txtComment.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(125, 330)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(90, 28)
        Me.btnSave.TabIndex = 18
        Me.btnSave.Text = "保存"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnDispGraph
        '
        Me.btnDispGraph.Location = New System.Drawing.Point(230, 330)
        Me.btnDispGraph.Name = "btnDispGraph"
        Me.btnDispGraph.Size = New System.Drawing.Size(90, 28)
        Me.btnDispGraph.TabIndex = 19
        Me.btnDispGraph.Text = "グラフ表示"
        Me.btnDispGraph.UseVisualStyleBackColor = True
        '
        'btnReturn
        '
        Me.btnReturn.Location = New System.Drawing.Point(335, 330)
        Me.btnReturn.Name = "btnReturn"
        Me.btnReturn.Size = New System.Drawing.Size(90, 28)
        Me.btnReturn.TabIndex = 20
        Me.btnReturn.Text = "閉じる"
        Me.btnReturn.UseVisualStyleBackColor = True
        '
        'dlgFileSave
        '
        '
        'FrmLogData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(440, 370)
        Me.Controls.Add(Me.btnReturn)
        Me.Controls.Add(Me.btnDispGraph)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.txtComment)
        Me.Controls.Add(Me.lblCommentTitle)
        Me.Controls.Add(Me.txtPerson)
        Me.Controls.Add(Me.lblPersonTitle)
        Me.Controls.Add(Me.txtMeasureCompany)
        Me.Controls.Add(Me.lblMeasureCompanyTitle)
        Me.Controls.Add(Me.txtMeasureLocation)
        Me.Controls.Add(Me.lblMeasureLocationTitle)
        Me.Controls.Add(Me.txtConstructionName)
        Me.Controls.Add(Me.lblConstructionNameTitle)
        Me.Controls.Add(Me.lblLogDataCount)
        Me.Controls.Add(Me.lblLogDataCountTitle)
        Me.Controls.Add(Me.lblLogInterval)
        Me.Controls.Add(Me.lblLogIntervalTitle)
        Me.Controls.Add(Me.lblEndDateTime)
        Me.Controls.Add(Me.lblEndDateTimeTitle)
        Me.Controls.Add(Me.lblStartDateTime)
        Me.Controls.Add(Me.lblStartDateTimeTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmLogData"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ログデータ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblStartDateTimeTitle As System.Windows.Forms.Label
    Friend WithEvents lblStartDateTime As System.Windows.Forms.Label
    Friend WithEvents lblEndDateTimeTitle As System.Windows.Forms.Label
    Friend WithEvents lblEndDateTime As System.Windows.Forms.Label
    Friend WithEvents lblLogIntervalTitle As System.Windows.Forms.Label
    Friend WithEvents lblLogInterval As System.Windows.Forms.Label
    Friend WithEvents lblLogDataCountTitle As System.Windows.Forms.Label
    Friend WithEvents lblLogDataCount As System.Windows.Forms.Label
    Friend WithEvents lblConstructionNameTitle As System.Windows.Forms.Label
    Friend WithEvents txtConstructionName As System.Windows.Forms.TextBox
    Friend WithEvents lblMeasureLocationTitle As System.Windows.Forms.Label
    Friend WithEvents txtMeasureLocation As System.Windows.Forms.TextBox
    Friend WithEvents lblMeasureCompanyTitle As System.Windows.Forms.Label
    Friend WithEvents txtMeasureCompany As System.Windows.Forms.TextBox
    Friend WithEvents lblPersonTitle As System.Windows.Forms.Label
    Friend WithEvents txtPerson As System.Windows.Forms.TextBox
    Friend WithEvents lblCommentTitle As System.Windows.Forms.Label
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnDispGraph As System.Windows.Forms.Button
    Friend WithEvents btnReturn As System.Windows.Forms.Button
    Friend WithEvents dlgFileSave As System.Windows.Forms.SaveFileDialog
End Class
