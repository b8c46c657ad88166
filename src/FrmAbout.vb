''' <summary>
''' Fills the About dialog's labels from the application's assembly information when the form loads,
''' and closes the dialog when OK is clicked. The version appears as major.minor with minor padded
''' to two digits, and the build number is added only when it is non-zero.
''' </summary>
Public NotInheritable Class FrmAbout

    Private Sub FrmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' フォームのタイトルを設定する
        Me.Text = "バージョン情報"
        ' 製品名を取得する
        Dim appName As String = My.Application.Info.Title
        ' アプリケーション名が設定されていないときは、プロジェクトのプロパティの
        ' 「アセンブリ名」から取得する
        If appName = "" Then
            appName = System.IO.Path.GetFileNameWithoutExtension( _
                My.Application.Info.AssemblyName)
        End If
        ' 製品に関する情報を設定する
        Me.lblProductName.Text = My.Application.Info.ProductName

        ' バージョンを表示する
        Dim major As Integer = My.Application.Info.Version.Major
        Dim minor As Integer = My.Application.Info.Version.Minor
        Dim build As Integer = My.Application.Info.Version.Build
        Dim ver As String
        ' For example, version 1.5.0 shows "Version 1.05" and 1.5.3 shows "Version 1.05.3"; the
        ' revision number is never shown.
        If (build = 0) Then
            ver = major.ToString & "." & minor.ToString("00")
        Else
            ver = major.ToString & "." & minor.ToString("00") & "." & build.ToString
        End If
        Me.lblVersion.Text = "Version " & ver

        'Copyright情報を取得する
        Me.lblCopyright.Text = My.Application.Info.Copyright

        ' 会社名を表示する
        Me.lblCompanyName.Text = My.Application.Info.CompanyName
    End Sub

    Private Sub BtnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
End Class
