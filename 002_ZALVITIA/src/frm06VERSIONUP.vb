''' <summary>
''' Runs a one-shot update wizard for ZALVITIA. Load hides the progress panel, and Next shows it and
''' starts Timer1. A single tick then downloads the update archive on pass 0 and extracts it on pass
''' 5. A failure in either step returns early, leaving only the back button and a failure message.
''' On success the end button appears, and clicking it sets the shared SYS_VARSION_UP flag before
''' closing. Load and FormClosing save and restore the shared SYS_FORM_NAME, so the two handlers
''' must stay paired.
''' </summary>
Public Class frm06VERSIONUP

    Private VERUP_PAGE As Integer

    '*******************************************************************************
    '　処理名　：フォームロード
    '　関数名　：frm00MAIN_Load()
    '　戻り値　：なし
    '　機能　　：
    '*******************************************************************************
    Private Sub frm00MAIN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The caller's form name is kept in SYS_FORM_NAME_SAV2 so FormClosing can put it back when
        ' this form closes.
        SYS_FORM_NAME_SAV2 = SYS_FORM_NAME      'フォーム名保存
        SYS_FORM_NAME = Me.Name                 'フォーム名設定

        VERUP_PAGE = 0
        Panel1.Visible = False
        ' btnFOCUS is moved to Top 500 and given focus, so the initial focus is not on btnNEXT or
        ' btnBACK.
        btnFOCUS.Top = 500
        Me.ActiveControl = btnFOCUS

    End Sub

    '*******************************************************************************
    '　処理名　：フォームクロージング
    '　関数名　：ME_FormClosing()
    '　戻り値　：なし
    '　機能　　：
    '*******************************************************************************
    Private Sub ME_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SYS_FORM_NAME = SYS_FORM_NAME_SAV2      'フォーム名復元
    End Sub

    Private Sub btnEND_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub btnNEXT_Click(sender As Object, e As EventArgs) Handles btnNEXT.Click


        lblMSG1.Text = "チェーン店舗管理システム ZALVITIA のアップデートを実行しています。"

        lblMSG2.Visible = False
        lblProgressMSG.Text = ""
        ' The work is deferred to Timer1 so this handler returns first and these label and panel
        ' changes can paint before the blocking tick runs.
        Panel1.Visible = True
        btnBACK.Visible = False
        btnNEXT.Enabled = False
        Timer1.Enabled = True

    End Sub

    Private Sub btnBACK_Click(sender As Object, e As EventArgs) Handles btnBACK.Click
        Me.Close()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        ' Timer1 is disabled first so the tick body runs only once, even though it blocks for
        ' about eleven seconds.
        Timer1.Enabled = False
        ProgressBar1.Value = 0

        ' There are eleven passes (0 to 10), and only passes 0 and 5 do real work. Each pass
        ' sleeps 1000 ms and steps the bar, so the run takes at least eleven seconds.
        For i As Integer = 0 To 10

            ' DoEvents is needed because the loop runs on the UI thread; without it the label and
            ' progress updates would not repaint.
            System.Windows.Forms.Application.DoEvents()

            Select Case i

                Case 0
                    lblProgressMSG.Text = "新しいシステムをダウンロードしています。"
                    Try
                        ' An empty UPDKBN becomes "0", which is appended to the download folder
                        ' name, giving ZALVITIA0.
                        If M_ONPHRUSR.UPDKBN = "" Then M_ONPHRUSR.UPDKBN = "0"
                        Using WebClient As New System.Net.WebClient()
                            WebClient.DownloadFile("http://www.update-vendor.example/update/ZALVITIA" & M_ONPHRUSR.UPDKBN & "/" & SYS_VARUP_FILENAME, SYS_UPD_PATH & "\Down\" & SYS_VARUP_FILENAME)
                        End Using
                    Catch ex As Exception
                        TraceOut("◆ダウンロード失敗", 0)
                        btnBACK.Visible = True
                        lblMSG1.Text = "チェーン店舗管理システム ZALVITIA のバージョンアップに失敗しました"
                        lblMSG2.Text = "ファイアウォールの設定等を確認してください。"
                        lblMSG2.Visible = True
                        Panel1.Visible = False
                        btnBACK.Visible = True
                        btnNEXT.Enabled = False
                        ' On failure btnBACK takes btnNEXT's horizontal position, since btnNEXT
                        ' stays disabled.
                        btnBACK.Left = btnNEXT.Left
                        Return
                    End Try
                    TraceOut("◆ダウンロード完了", 0)

                Case 5

                    Try
                        lblProgressMSG.Text = "ダウンロードファイルを解凍しています。"
                        Dim UpdPath As String = SYS_SYS_PATH & "\UPD\Down"
                        ' Any earlier extracted folder is removed because ExtractToDirectory
                        ' throws when a destination file already exists.
                        If IO.Directory.Exists(UpdPath & "\ZALVITIA") Then
                            IO.Directory.Delete(UpdPath & "\ZALVITIA", True)
                        End If
                        System.IO.Compression.ZipFile.ExtractToDirectory(UpdPath & "\" & SYS_VARUP_FILENAME, UpdPath & "\ZALVITIA", System.Text.Encoding.GetEncoding("shift_jis"))
                        ' The archive is deleted only after extraction succeeds; on failure it
                        ' stays in place.
                        IO.File.Delete(UpdPath & "\" & SYS_VARUP_FILENAME)
                        TraceOut("◆ダウンロード解凍完了", 0)
                    Catch ex As Exception
                        Call ERROR_MESSAGE("frm06VERSIONUP", "Timer1", ex.Message)
                        lblMSG1.Text = "チェーン店舗管理システム ZALVITIA のバージョンアップに失敗しました"
                        Panel1.Visible = False
                        btnBACK.Visible = True
                        btnNEXT.Enabled = False
                        btnBACK.Left = btnNEXT.Left
                        Return
                    End Try

                Case Else

            End Select

            System.Threading.Thread.Sleep(1000)
            ProgressBar1.PerformStep()
        Next

        lblMSG1.Text = "チェーン店舗管理システム ZALVITIA のバージョンアップを完了しました。"
        lblMSG2.Text = "終了をクリックすると自動的に再起動します。" & vbNewLine & "画面を表示するまで時間がかかりますのでしばらくお待ちください。"
        lblMSG2.Visible = True
        Panel1.Visible = False
        btnBACK.Visible = False
        btnNEXT.Visible = False
        ' btnEND takes btnNEXT's position once Next and Back are hidden.
        btnEND.Top = btnNEXT.Top
        btnEND.Left = btnNEXT.Left
        btnEND.Visible = True

    End Sub

    Private Sub btnEND_Click_1(sender As Object, e As EventArgs) Handles btnEND.Click
        ' btnEND is only shown after both steps succeed, so this flag marks a completed update.
        SYS_VARSION_UP = True
        Me.Close()
    End Sub
End Class
