''' <summary>
''' Lists the data files in the save folder, loads the one picked in the list box through
''' Get_LogData, and shows its header fields on labels. A successful load enables the delete, graph,
''' print and convert buttons; a failed load or a rebuilt list disables them. FileList holds the
''' full paths in the same order as the list box items. LogFileInfo and MeasureData, as loaded, are
''' the shared state that the graph, CSV and print handlers read. Printing goes through a preview
''' whose print button is replaced so that it first opens a printer dialog, and PrintPage draws the
''' header and wrapped comments on one page.
''' </summary>
Public Class FrmFilemanage

    ''' <summary>
    ''' Full paths from Disp_DataFileList; index i matches lstDataFile item i, so SelectedIndex can
    ''' index this array directly.
    ''' </summary>
    Private FileList() As String
    ''' <summary>
    ''' True only while the labels are filled from a freshly loaded file, so text-change handlers
    ''' can tell loading apart from user edits.
    ''' </summary>
    Private FileSelectFlag As Boolean
    Private DataEditFlag As Boolean

    Private Sub FrmFilemanage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        DataEditFlag = False

        ' Builds the list and disables the action buttons until a file is selected.
        Disp_DataFileList()

        btnFileConvert.Enabled = False

    End Sub

    Private Sub LstDataFile_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstDataFile.SelectedIndexChanged

        Dim i As Integer

        '選択されていない場合はＥｘｉｔ
        If lstDataFile.SelectedIndex = -1 Then Exit Sub

        'データファイル読み込み
        If Get_LogData(FileList(lstDataFile.SelectedIndex)) = -1 Then
            ' A load that returns -1 leaves no usable data, so every action on the selection is
            ' blocked.
            btnFileDelete.Enabled = False
            btnDispGraph.Enabled = False
            btnPrint.Enabled = False
            btnFileConvert.Enabled = False
            Exit Sub
        End If

        FileSelectFlag = True

        With LogFileInfo

            ' Only the bare name is kept; BtnFileConvert_Click and Print_Start derive their
            ' default names from it.
            .FileName = System.IO.Path.GetFileName(FileList(lstDataFile.SelectedIndex))
            lblStartDateTime.Text = .LogFileData.StartDateTime.ToString(LOGFILE_DATETIME_FORMAT)
            lblEndDateTime.Text = .LogFileData.EndDateTime.ToString(LOGFILE_DATETIME_FORMAT)
            lblMeasureLocation.Text = .MeasureLocation
            lblPerson.Text = .Person
            lblComment.Text = ""
            ' Each comment entry becomes one label line, ending with a line break.
            For i = 0 To .Comment.Length - 1
                lblComment.Text &= .Comment(i) & vbNewLine
            Next

        End With

        FileSelectFlag = False

        btnFileDelete.Enabled = True
        btnDispGraph.Enabled = True
        btnPrint.Enabled = True
        ' The buttons are enabled only after Get_LogData succeeds. On -1 they are disabled above.
        btnFileConvert.Enabled = True

    End Sub

    ''' <summary>
    ''' Deletes the file at the selected list position after a Yes answer, then clears the labels
    ''' and rebuilds the list.
    ''' </summary>
    Private Sub BtnFileDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFileDelete.Click

        '確認メッセージ
        If DispMessage_Query_DataFileDelete() <> vbYes Then Exit Sub

        'ファイル削除
        Try
            ' If Delete throws, the Catch shows the message and the labels and list stay as they
            ' were.
            System.IO.File.Delete(FileList(lstDataFile.SelectedIndex))

            lblStartDateTime.Text = ""
            lblEndDateTime.Text = ""
            lblMeasureLocation.Text = ""
            lblPerson.Text = ""
            lblComment.Text = ""

            ' Rebuilding the list clears the selection and disables the buttons again, so no
            ' action can run against the deleted path.
            Disp_DataFileList()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub BtnDispGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDispGraph.Click

        ' Tells the graph form which screen opened it.
        GraphParentForm = UserDefine.enumFORM.FORM_FILE_MANAGE

        '表示データをコピーする(ログデータファイルのデータでは表示したデータを編集できない為)
        EditMeasureData = CType(MeasureData.Clone, MeasureData_t())

        '波形表示画面呼び出し
        FrmDispGraph.ShowDialog()
        ' Disposing the default instance makes the next access to FrmDispGraph create a fresh
        ' form.
        FrmDispGraph.Dispose()

    End Sub

    Private Sub BtnReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReturn.Click
        Me.Close()
    End Sub

    Private Sub Disp_DataFileList()

        ' With no matching files this is an empty array and UBound returns -1.
        FileList = System.IO.Directory.GetFiles(DATA_SAVE_FOLDER, "*" & DATA_FILE_EXT)

        ' Sized from UBound: 3 files give UBound 2 and elements 0 to 2; 0 files give UBound -1 and
        ' an empty array, so the loop below does not run.
        Dim DataFile(UBound(FileList)) As String

        For i As Integer = 0 To UBound(FileList)
            DataFile(i) = System.IO.Path.GetFileName(FileList(i))
        Next

        lstDataFile.Items.Clear()
        lstDataFile.Items.AddRange(DataFile)

        btnFileDelete.Enabled = False
        btnDispGraph.Enabled = False
        btnPrint.Enabled = False
        btnFileConvert.Enabled = False

    End Sub

    ''' <summary>
    ''' Each of these EnabledChanged handlers keeps a title label greyed out in step with its
    ''' button.
    ''' </summary>
    Private Sub BtnFileDelete_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFileDelete.EnabledChanged
        lblFileDeleteTitle.Enabled = btnFileDelete.Enabled
    End Sub

    Private Sub BtnFileConvert_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFileConvert.EnabledChanged
        lblFileConvertTitle.Enabled = btnFileConvert.Enabled
    End Sub

    Private Sub BtnDispGraph_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDispGraph.EnabledChanged
        lblDispGraphTitle.Enabled = btnDispGraph.Enabled
    End Sub

    Private Sub BtnPrint_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.EnabledChanged
        lblPrintTitle.Enabled = btnPrint.Enabled
    End Sub

    Private Sub TxtConstructionName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Changes made while a file is being displayed are not treated as edits.
        If FileSelectFlag Then Exit Sub

        DataEditFlag = True

        btnFileConvert.Enabled = True

    End Sub

    ''' <summary>
    ''' Writes the loaded LogFileInfo and MeasureData to a CSV file chosen in a save dialog.
    ''' </summary>
    Private Sub BtnFileConvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFileConvert.Click

        Dim fileName As String

        'CSVフォルダが存在しなければフォルダを作成する
        If System.IO.Directory.Exists(CSV_SAVE_FOLDER) = False Then
            MkDir(CSV_SAVE_FOLDER)
        End If

        'ファイル名
        fileName = System.IO.Path.GetFileNameWithoutExtension(LogFileInfo.FileName)

        'ファイル保存
        With dlgCSVFileSave

            .InitialDirectory = CSV_SAVE_FOLDER
            .DefaultExt = CSV_FILE_EXT
            ' The suggested name is the data file name with its extension swapped, for example abc
            ' plus CSV_FILE_EXT.
            .FileName = fileName & CSV_FILE_EXT
            .Filter = CSV_FILE_FILTER
            .CheckFileExists = False
            .OverwritePrompt = True

            'キャンセルボタン選択時はイベント終了
            If .ShowDialog() = DialogResult.Cancel Then Exit Sub

            ' The path chosen in the dialog replaces the default name and is passed to
            ' Save_CSVData.
            fileName = .FileName
        End With

        'CSV形式ファイルへの変換
        Save_CSVData(fileName, LogFileInfo, MeasureData)

        '保存完了メッセージ表示
        DispMessage_Finish_CSVFileSave()

    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        '横用紙に設定されていた場合(印刷はＡ4縦しかないのでなぜか横になっていることがある)
        prtFileDoc.DefaultPageSettings.Landscape = False

        '印刷プレビュー
        prtPreView.Document = prtFileDoc
        prtPreView.ShowDialog()

        Exit Sub

    End Sub

    ''' <summary>
    ''' Draws the header fields, comments and logging times of LogFileInfo top to bottom at a fixed
    ''' x, moving y down by one font height per printed line.
    ''' </summary>
    Private Sub PrtFileDoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles prtFileDoc.PrintPage

        Dim i As Integer, x As Integer, y As Integer
        Dim fnt As Font
        Dim lblText As String
        Dim msgText As String
        Dim tmpText As String
        Dim msgPos As Integer
        Dim wordWidth As Single

        ' The wrap width below is the width of the comment title plus 30 full-width digits in this
        ' font.
        fnt = New Font("ＭＳ ゴシック", 16)

        'X位置（固定）
        x = e.MarginBounds.X

        'Y位置（可変）
        y = e.MarginBounds.Top

        '備考３２文字幅
        wordWidth = e.Graphics.MeasureString("備考　　　　：１２３４５６７８９０１２３４５６７８９０１２３", fnt).Width

        '工事名
        lblText = PRINT_TITLE_CONSTRUCTION_NAME & LogFileInfo.ConstructionName
        e.Graphics.DrawString(lblText, fnt, Brushes.Black, x, y)
        y += fnt.GetHeight(e.Graphics)

        '測定場所
        lblText = PRINT_TITLE_MEASURE_LOCATION & LogFileInfo.MeasureLocation
        e.Graphics.DrawString(lblText, fnt, Brushes.Black, x, y)
        y += fnt.GetHeight(e.Graphics)

        '測定会社
        lblText = PRINT_TITLE_MEASURE_COMPANY & LogFileInfo.MeasureCompany
        e.Graphics.DrawString(lblText, fnt, Brushes.Black, x, y)
        y += fnt.GetHeight(e.Graphics)

        '記録者
        lblText = PRINT_TITLE_PERSON & LogFileInfo.Person
        e.Graphics.DrawString(lblText, fnt, Brushes.Black, x, y)

        ' With no comments, the comment title is still printed on a line of its own.
        If LogFileInfo.Comment.Length = 0 Then

            y += fnt.GetHeight(e.Graphics)
            lblText = PRINT_TITLE_COMMENT
            e.Graphics.DrawString(lblText, fnt, Brushes.Black, x, y)

        Else

            For i = 0 To LogFileInfo.Comment.Length - 1

                y += fnt.GetHeight(e.Graphics)

                ' Only the first comment line carries the title; later lines are indented with
                ' full-width spaces.
                If i = 0 Then
                    lblText = PRINT_TITLE_COMMENT
                Else
                    lblText = "　　　　　　　"
                End If

                msgText = ""
                msgPos = 0
                tmpText = LogFileInfo.Comment(i)

                '改行を全てvbLfに統一する
                tmpText = tmpText.Replace(vbCrLf, vbLf)
                ' After this, vbLf is the only line-break character left to test for.
                tmpText = tmpText.Replace(vbCr, vbLf)

                Do
                    ' Drawing stops at the end of the text or at the first vbLf, so only the text
                    ' before the first line break of each comment entry is printed.
                    If msgPos >= tmpText.Length OrElse tmpText(msgPos) = vbLf Then
                        '文字列の終わり、もしくは改行文字にぶつかったら描画する
                        e.Graphics.DrawString(lblText & msgText, fnt, Brushes.Black, x, y)
                        Exit Do
                    End If

                    ' Characters are added one at a time and the line is measured after each.
                    msgText &= tmpText(msgPos)
                    msgPos += 1

                    '文字列幅を計測し、描画幅を超えたら
                    If e.Graphics.MeasureString(lblText & msgText, fnt).Width > wordWidth Then

                        'lblTextに文字列を追加したことにより描画幅を超えてしまった場合には
                        'テキストtmpの次の文字へのポインタmsgPosをデクリメント
                        '同時にmsgTextの最終文字を削除し、描画する
                        'msgTextを初期化し、lblTextに全角空白を入れて次の行の先頭とする
                        msgPos -= 1
                        ' Example: if adding the 31st character makes the line wider than
                        ' wordWidth, that character is dropped here and msgPos is moved back, so
                        ' it starts the next line.
                        msgText = msgText.Substring(0, msgText.Length - 1)
                        e.Graphics.DrawString(lblText & msgText, fnt, Brushes.Black, x, y)
                        msgText = ""
                        ' Continuation lines reuse the indent so their text lines up under the
                        ' first line.
                        lblText = "　　　　　　　"

                        '次の行へ
                        y += fnt.GetHeight(e.Graphics)

                    End If
                Loop

            Next

        End If

        '記録開始日時
        y += fnt.GetHeight(e.Graphics)
        lblText = PRINT_TITLE_START_DATETIME & LogFileInfo.LogFileData.StartDateTime.ToString(LOGFILE_DATETIME_FORMAT)
        e.Graphics.DrawString(lblText, fnt, Brushes.Black, x, y)

        '記録終了日時
        y += fnt.GetHeight(e.Graphics)
        lblText = PRINT_TITLE_END_DATETIME & LogFileInfo.LogFileData.EndDateTime.ToString(LOGFILE_DATETIME_FORMAT)
        e.Graphics.DrawString(lblText, fnt, Brushes.Black, x, y)

        '記録間隔
        y += fnt.GetHeight(e.Graphics)
        lblText = PRINT_TITLE_LOG_INTERVAL & LogFileInfo.LogFileData.LogInterval.ToString & "秒"
        e.Graphics.DrawString(lblText, fnt, Brushes.Black, x, y)

        ' Everything is drawn on a single page.
        e.HasMorePages = False
        fnt.Dispose()

    End Sub

    ''' <summary>
    ''' Replaces the preview's print button so that it opens a printer dialog instead of printing at
    ''' once.
    ''' </summary>
    Private Sub PrtPreView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles prtPreView.Load

        ' ToolStripのインスタンスを得る（ToolStripでない場合は印刷ボタンをプリンタ選択にする）
        Dim tool As ToolStrip = TryCast(Me.prtPreView.Controls(1), ToolStrip)
        ' When no ToolStrip is found at index 1, the preview is treated as having a ToolBar at
        ' index 0.
        If tool Is Nothing Then
            ' ToolBarの場合は１つめの印刷ボタンでプリンタ選択（プレビューが残す印刷コントローラーでは印刷されないので標準に戻す）
            Dim bar As ToolBar = TryCast(Me.prtPreView.Controls(0), ToolBar)
            ' 再表示のたびにLoadが走るので、ハンドラは一度だけ追加する
            Static barHooked As Boolean
            ' Static keeps this flag across Load calls, so reopening the preview does not attach
            ' the handler twice.
            If bar IsNot Nothing AndAlso Not barHooked Then
                barHooked = True
                ' Only the first toolbar button is handled; the other buttons keep their normal
                ' behaviour.
                AddHandler bar.ButtonClick, Sub(s, ev)
                                                If ev.Button IsNot bar.Buttons(0) Then Exit Sub
                                                ' 印刷後はプレビューの印刷コントローラーに戻す（次のプレビューが実際に印刷しないように）
                                                Dim previewController As Printing.PrintController = prtFileDoc.PrintController
                                                ' The print controller is swapped for a standard one
                                                ' so that a real print job runs, and the previous
                                                ' controller is restored afterwards.
                                                prtFileDoc.PrintController = New Printing.StandardPrintController()
                                                Print_Start(s, ev)
                                                prtFileDoc.PrintController = previewController
                                            End Sub
            End If
            Exit Sub
        End If
        ' １つめのアイコンを格納
        Dim myIcon1 As Image = tool.Items(0).Image

        ' ToolStripButtonを作成する
        ' 新しく追加するツールバーを作成
        Dim printerSelectButton As ToolStripButton = New ToolStripButton With {
            .DisplayStyle = ToolStripItemDisplayStyle.Image,
            .Image = myIcon1,
            .ImageTransparentColor = Color.Magenta,
            .Name = "ToolStripButton1",
            .Size = New Size(23, 22),
            .Text = "プリンタ選択"}
        ' "印刷"アイコンを削除
        tool.Items.RemoveAt(0)

        ' The new button takes the print button's place and icon, so the toolbar looks the same
        ' but now runs Print_Start.
        tool.Items.Insert(0, printerSelectButton)

        'ToolStripButtonのクリック
        AddHandler printerSelectButton.Click, AddressOf Print_Start

    End Sub

    'プリンタ選択ボタンクリック時イベント
    Private Sub Print_Start(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' ダイアログボックスを使った印刷処理
        prtDlg.Document = prtFileDoc

        If prtDlg.ShowDialog() = DialogResult.OK Then
            ' The job is named after the data file, for example abc followed by のファイル情報, and Print
            ' raises PrtFileDoc_PrintPage.
            prtFileDoc.DocumentName = System.IO.Path.GetFileNameWithoutExtension(LogFileInfo.FileName) & "のファイル情報"
            prtFileDoc.Print()
        End If

    End Sub

End Class
