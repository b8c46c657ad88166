<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFilemanage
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFilemanage))
        Me.lstDataFile = New System.Windows.Forms.ListBox()
        Me.grpFileInfo = New System.Windows.Forms.GroupBox()
        Me.lblComment = New System.Windows.Forms.Label()
        Me.lblPerson = New System.Windows.Forms.Label()
        Me.lblMeasureLocation = New System.Windows.Forms.Label()
        Me.lblPersonTitle = New System.Windows.Forms.Label()
        Me.lblEndDateTime = New System.Windows.Forms.Label()
        Me.lblStartDateTime = New System.Windows.Forms.Label()
        Me.lblCommentTitle = New System.Windows.Forms.Label()
        Me.lblMeasureLocationTitle = New System.Windows.Forms.Label()
        Me.lblEndDateTimeTitle = New System.Windows.Forms.Label()
        Me.lblStartDateTimeTitle = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblExitTitle = New System.Windows.Forms.Label()
        Me.lblPrintTitle = New System.Windows.Forms.Label()
        Me.lblDispGraphTitle = New System.Windows.Forms.Label()
        Me.lblFileDeleteTitle = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnDispGraph = New System.Windows.Forms.Button()
        Me.btnFileConvert = New System.Windows.Forms.Button()
        Me.btnFileDelete = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnReturn = New System.Windows.Forms.Button()
        Me.lblFileConvertTitle = New System.Windows.Forms.Label()
        Me.dlgCSVFileSave = New System.Windows.Forms.SaveFileDialog()
        Me.prtFileDoc = New System.Drawing.Printing.PrintDocument()
        Me.prtPreView = New System.Windows.Forms.PrintPreviewDialog()
        Me.prtDlg = New System.Windows.Forms.PrintDialog()
        Me.grpFileInfo.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstDataFile
        '
        Me.lstDataFile.FormattingEnabled = True
        Me.lstDataFile.ItemHeight = 12
        Me.lstDataFile.Location = New System.Drawing.Point(6, 18)
        Me.lstDataFile.Name = "lstDataFile"
        Me.lstDataFile.Size = New System.Drawing.Size(212, 328)
        Me.lstDataFile.TabIndex = 0
        Me.lstDataFile.TabStop = False
        Me.ToolTip1.SetToolTip(Me.lstDataFile, "保存されているログデータファイルを表示します")
        '
        'grpFileInfo
        '
        Me.grpFileInfo.Controls.Add(Me.lblComment)
        Me.grpFileInfo.Controls.Add(Me.lblPerson)
        Me.grpFileInfo.Controls.Add(Me.lblMeasureLocation)
        Me.grpFileInfo.Controls.Add(Me.lblPersonTitle)
        Me.grpFileInfo.Controls.Add(Me.lblEndDateTime)
        Me.grpFileInfo.Controls.Add(Me.lblStartDateTime)
        Me.grpFileInfo.Controls.Add(Me.lblCommentTitle)
        Me.grpFileInfo.Controls.Add(Me.lblMeasureLocationTitle)
        Me.grpFileInfo.Controls.Add(Me.lblEndDateTimeTitle)
        Me.grpFileInfo.Controls.Add(Me.lblStartDateTimeTitle)
        Me.grpFileInfo.Location = New System.Drawing.Point(264, 120)
        Me.grpFileInfo.Name = "grpFileInfo"
        Me.grpFileInfo.Size = New System.Drawing.Size(328, 254)
        Me.grpFileInfo.TabIndex = 8
        Me.grpFileInfo.TabStop = False
        Me.grpFileInfo.Text = "ファイル情報"
        '
        'lblComment
        '
        Me.lblComment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblComment.Location = New System.Drawing.Point(125, 124)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.Size = New System.Drawing.Size(197, 122)
        Me.lblComment.TabIndex = 26
        '
        'lblPerson
        '
        Me.lblPerson.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPerson.Location = New System.Drawing.Point(125, 96)
        Me.lblPerson.Name = "lblPerson"
        Me.lblPerson.Size = New System.Drawing.Size(197, 18)
        Me.lblPerson.TabIndex = 25
        Me.lblPerson.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMeasureLocation
        '
        Me.lblMeasureLocation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMeasureLocation.Location = New System.Drawing.Point(125, 69)
        Me.lblMeasureLocation.Name = "lblMeasureLocation"
        Me.lblMeasureLocation.Size = New System.Drawing.Size(197, 18)
        Me.lblMeasureLocation.TabIndex = 23
        Me.lblMeasureLocation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPersonTitle
        '
        Me.lblPersonTitle.AutoSize = True
        Me.lblPersonTitle.Location = New System.Drawing.Point(20, 99)
        Me.lblPersonTitle.Name = "lblPersonTitle"
        Me.lblPersonTitle.Size = New System.Drawing.Size(41, 12)
        Me.lblPersonTitle.TabIndex = 21
        Me.lblPersonTitle.Text = "記録者"
        '
        'lblEndDateTime
        '
        Me.lblEndDateTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEndDateTime.Location = New System.Drawing.Point(125, 43)
        Me.lblEndDateTime.Name = "lblEndDateTime"
        Me.lblEndDateTime.Size = New System.Drawing.Size(197, 18)
        Me.lblEndDateTime.TabIndex = 19
        Me.lblEndDateTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStartDateTime
        '
        Me.lblStartDateTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStartDateTime.Location = New System.Drawing.Point(125, 18)
        Me.lblStartDateTime.Name = "lblStartDateTime"
        Me.lblStartDateTime.Size = New System.Drawing.Size(197, 18)
        Me.lblStartDateTime.TabIndex = 18
        Me.lblStartDateTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCommentTitle
        '
        Me.lblCommentTitle.AutoSize = True
        Me.lblCommentTitle.Location = New System.Drawing.Point(20, 125)
        Me.lblCommentTitle.Name = "lblCommentTitle"
        Me.lblCommentTitle.Size = New System.Drawing.Size(29, 12)
        Me.lblCommentTitle.TabIndex = 15
        Me.lblCommentTitle.Text = "備考"
        '
        'lblMeasureLocationTitle
        '
        Me.lblMeasureLocationTitle.AutoSize = True
        Me.lblMeasureLocationTitle.Location = New System.Drawing.Point(20, 72)
        Me.lblMeasureLocationTitle.Name = "lblMeasureLocationTitle"
        Me.lblMeasureLocationTitle.Size = New System.Drawing.Size(53, 12)
        Me.lblMeasureLocationTitle.TabIndex = 13
        Me.lblMeasureLocationTitle.Text = "測定場所"
        '
        'lblEndDateTimeTitle
        '
        Me.lblEndDateTimeTitle.AutoSize = True
        Me.lblEndDateTimeTitle.Location = New System.Drawing.Point(20, 46)
        Me.lblEndDateTimeTitle.Name = "lblEndDateTimeTitle"
        Me.lblEndDateTimeTitle.Size = New System.Drawing.Size(77, 12)
        Me.lblEndDateTimeTitle.TabIndex = 7
        Me.lblEndDateTimeTitle.Text = "記録終了日時"
        '
        'lblStartDateTimeTitle
        '
        Me.lblStartDateTimeTitle.AutoSize = True
        Me.lblStartDateTimeTitle.Location = New System.Drawing.Point(20, 21)
        Me.lblStartDateTimeTitle.Name = "lblStartDateTimeTitle"
        Me.lblStartDateTimeTitle.Size = New System.Drawing.Size(77, 12)
        Me.lblStartDateTimeTitle.TabIndex = 6
        Me.lblStartDateTimeTitle.Text = "記録開始日時"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lstDataFile)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(224, 362)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "データファイル名"
        '
        'lblExitTitle
        '
        Me.lblExitTitle.Location = New System.Drawing.Point(542, 76)
        Me.lblExitTitle.Name = "lblExitTitle"
        Me.lblExitTitle.Size = New System.Drawing.Size(50, 23)
        Me.lblExitTitle.TabIndex = 11
        Me.lblExitTitle.Text = "戻る"
        Me.lblExitTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPrintTitle
        '
        Me.lblPrintTitle.Location = New System.Drawing.Point(404, 76)
        Me.lblPrintTitle.Name = "lblPrintTitle"
        Me.lblPrintTitle.Size = New System.Drawing.Size(48, 23)
        Me.lblPrintTitle.TabIndex = 13
        Me.lblPrintTitle.Text = "印刷"
        Me.lblPrintTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDispGraphTitle
        '
        Me.lblDispGraphTitle.Location = New System.Drawing.Point(320, 76)
        Me.lblDispGraphTitle.Name = "lblDispGraphTitle"
        Me.lblDispGraphTitle.Size = New System.Drawing.Size(78, 23)
        Me.lblDispGraphTitle.TabIndex = 15
        Me.lblDispGraphTitle.Text = "グラフ表示"
        Me.lblDispGraphTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFileDeleteTitle
        '
        Me.lblFileDeleteTitle.Location = New System.Drawing.Point(251, 76)
        Me.lblFileDeleteTitle.Name = "lblFileDeleteTitle"
        Me.lblFileDeleteTitle.Size = New System.Drawing.Size(78, 23)
        Me.lblFileDeleteTitle.TabIndex = 16
        Me.lblFileDeleteTitle.Text = "ファイル削除"
        Me.lblFileDeleteTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnDispGraph
        '
        Me.btnDispGraph.Image = My.Resources.Resources.imgGraph
        Me.btnDispGraph.Location = New System.Drawing.Point(334, 30)
        Me.btnDispGraph.Name = "btnDispGraph"
        Me.btnDispGraph.Size = New System.Drawing.Size(48, 43)
        Me.btnDispGraph.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.btnDispGraph, "選択されているファイルのデータをグラフ表示します")
        Me.btnDispGraph.UseVisualStyleBackColor = True
        '
        'btnFileConvert
        '
        Me.btnFileConvert.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnFileConvert.Image = My.Resources.Resources.imgConvert
        Me.btnFileConvert.Location = New System.Drawing.Point(474, 30)
        Me.btnFileConvert.Name = "btnFileConvert"
        Me.btnFileConvert.Size = New System.Drawing.Size(48, 43)
        Me.btnFileConvert.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.btnFileConvert, "選択されているファイルをCSVファイル形式に変換します")
        Me.btnFileConvert.UseVisualStyleBackColor = True
        '
        'btnFileDelete
        '
        Me.btnFileDelete.Image = My.Resources.Resources.imgDelete
        Me.btnFileDelete.Location = New System.Drawing.Point(264, 30)
        Me.btnFileDelete.Name = "btnFileDelete"
        Me.btnFileDelete.Size = New System.Drawing.Size(48, 43)
        Me.btnFileDelete.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.btnFileDelete, "選択されているファイルを削除します")
        Me.btnFileDelete.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnPrint.Image = My.Resources.Resources.imgPrint
        Me.btnPrint.Location = New System.Drawing.Point(404, 30)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(48, 43)
        Me.btnPrint.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.btnPrint, "選択されているファイルの情報を印刷します")
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnReturn
        '
        Me.btnReturn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnReturn.Image = My.Resources.Resources.imgBack
        Me.btnReturn.Location = New System.Drawing.Point(544, 30)
        Me.btnReturn.Name = "btnReturn"
        Me.btnReturn.Size = New System.Drawing.Size(48, 43)
        Me.btnReturn.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.btnReturn, "メイン画面に戻ります")
        Me.btnReturn.UseVisualStyleBackColor = True
        '
        'lblFileConvertTitle
        '
        Me.lblFileConvertTitle.Location = New System.Drawing.Point(474, 76)
        Me.lblFileConvertTitle.Name = "lblFileConvertTitle"
        Me.lblFileConvertTitle.Size = New System.Drawing.Size(48, 23)
        Me.lblFileConvertTitle.TabIndex = 18
        Me.lblFileConvertTitle.Text = "変換"
        Me.lblFileConvertTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'prtFileDoc
        '
        Me.prtFileDoc.DocumentName = "ファイル情報ドキュメント"
        '
        'prtPreView
        '
        Me.prtPreView.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.prtPreView.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.prtPreView.ClientSize = New System.Drawing.Size(400, 300)
        Me.prtPreView.Enabled = True
        Me.prtPreView.Icon = CType(resources.GetObject("prtPreView.Icon"), System.Drawing.Icon)
        Me.prtPreView.Name = "prtPreView"
        Me.prtPreView.Visible = False
        '
        'prtDlg
        '
        Me.prtDlg.UseEXDialog = True
        '
        'FrmFilemanage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(614, 386)
        Me.Controls.Add(Me.lblFileConvertTitle)
        Me.Controls.Add(Me.lblFileDeleteTitle)
        Me.Controls.Add(Me.btnDispGraph)
        Me.Controls.Add(Me.btnFileConvert)
        Me.Controls.Add(Me.btnFileDelete)
        Me.Controls.Add(Me.lblDispGraphTitle)
        Me.Controls.Add(Me.lblPrintTitle)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.lblExitTitle)
        Me.Controls.Add(Me.btnReturn)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grpFileInfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmFilemanage"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ファイル管理"
        Me.grpFileInfo.ResumeLayout(False)
        Me.grpFileInfo.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstDataFile As System.Windows.Forms.ListBox
    Friend WithEvents grpFileInfo As System.Windows.Forms.GroupBox
    Friend WithEvents lblCommentTitle As System.Windows.Forms.Label
    Friend WithEvents lblMeasureLocationTitle As System.Windows.Forms.Label
    Friend WithEvents lblEndDateTimeTitle As System.Windows.Forms.Label
    Friend WithEvents lblStartDateTimeTitle As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblExitTitle As System.Windows.Forms.Label
    Friend WithEvents btnReturn As System.Windows.Forms.Button
    Friend WithEvents btnDispGraph As System.Windows.Forms.Button
    Friend WithEvents btnFileDelete As System.Windows.Forms.Button
    Friend WithEvents lblPrintTitle As System.Windows.Forms.Label
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents lblDispGraphTitle As System.Windows.Forms.Label
    Friend WithEvents lblFileDeleteTitle As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblEndDateTime As System.Windows.Forms.Label
    Friend WithEvents lblStartDateTime As System.Windows.Forms.Label
    Friend WithEvents lblFileConvertTitle As System.Windows.Forms.Label
    Friend WithEvents btnFileConvert As System.Windows.Forms.Button
    Friend WithEvents lblPersonTitle As System.Windows.Forms.Label
    Friend WithEvents dlgCSVFileSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents prtFileDoc As System.Drawing.Printing.PrintDocument
    Friend WithEvents prtPreView As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents prtDlg As System.Windows.Forms.PrintDialog
    Friend WithEvents lblComment As System.Windows.Forms.Label
    Friend WithEvents lblPerson As System.Windows.Forms.Label
    Friend WithEvents lblMeasureLocation As System.Windows.Forms.Label

End Class
