Option Compare Text
Public Class frm10MEISAI

    '****************************************************************
    '*機能ID  ：初期表示
    '*関数名  ：Private Sub frm10MEISAI_Load
    '*機能　　：画面の初期化を行う
    '*                              
    '*引数    ：sender    : フォームインスタンス        (I)
    '*        ：e         : イベント                    (I)
    '*戻り値  ：なし 
    '*
    '*機能説明：画面の初期化を行う
    '                      
    '*備考    ：
    '****************************************************************
    Private Sub frm10MEISAI_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '初期設定
        btnFOCUS.Top = 500
        ' Parking btnFOCUS at Top 500, below the 355-pixel client area, keeps focus on a hidden
        ' button, so no visible button starts focused.
        Me.ActiveControl = btnFOCUS

        lblProgressMSG.Text = ""
        ' The install runs from the timer tick so the form can show before the work starts.
        Timer1.Enabled = True
    End Sub

    '****************************************************************
    '*機能ID  ：終了ボタンクリック処理関数
    '*関数名  ：Private Sub btnEND_Click
    '*機能　　：終了ボタンクリック処理関数
    '*                              
    '*引数    ：sender    : フォームインスタンス        (I)
    '*        ：e         : イベント                    (I)
    '*戻り値  ：なし
    '*機能説明：画面を閉じる
    '*          
    '*備考    ：
    '****************************************************************
    Private Sub btnEND_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEND.Click
        Me.Close()
    End Sub

    '****************************************************************
    '*機能ID  ：戻るボタンクリック処理関数
    '*関数名  ：Private Sub btnBACK_Click
    '*機能　　：戻るボタンクリック処理関数
    '*                              
    '*引数    ：sender    : フォームインスタンス        (I)
    '*        ：e         : イベント                    (I)
    '*戻り値  ：なし
    '*機能説明：画面を閉じる。
    '*          
    '*備考    ：
    '****************************************************************
    Private Sub btnBACK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBACK.Click
        '戻る
        Me.Close()
    End Sub


    '****************************************************************
    '*機能ID  ：インストールタイマ
    '*関数名  ：Private Sub Timer1_Tick
    '*機能　　：(Form load時)インストール処理
    '*                              
    '*引数    ：sender    : フォームインスタンス        (I)
    '*        ：e         : イベント                    (I)
    '*戻り値  ：なし
    '*機能説明：インストール処理を順に行い、進捗を表示する。
    '*            
    '*備考    ：
    '****************************************************************
    Private intPAGE As Integer = 0
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim i As Integer          '//処理ステップカウンタ
        ' Stop the timer first so the tick runs only once, even though DoEvents below pumps
        ' messages.
        Timer1.Enabled = False
        ProgressBar1.Value = 0
        '初期設定
        For i = 0 To 13
            ' All work runs on the UI thread, so this lets the label and bar repaint.
            Application.DoEvents()
            Select Case i
                Case 0
                    'ONPHRを解凍してディスクにコピーしています
                    lblProgressMSG.Text = "ＯＮＰＨＲを解凍してディスクにコピーしています。"
                    If System.IO.Directory.Exists(SYS_PATH_FORM + "\ZALVITIA") = False Then
                        System.IO.Directory.CreateDirectory(SYS_PATH_FORM + "\ZALVITIA")
                    End If

                    ' カレントディレクトリ以下の全てのファイルを対象とする
                    For Each strFILE_NAME In System.IO.Directory.GetFiles(System.IO.Directory.GetCurrentDirectory(), "*", System.IO.SearchOption.AllDirectories)

                        ' ファイル名が"ZALVITIA"で始まるファイルだけを解凍する
                        If Strings.Left(System.IO.Path.GetFileName(strFILE_NAME), 8) = "ZALVITIA" Then
                            ' Option Compare Text makes the "ZALVITIA" prefix check case-insensitive.
                            ' Entry names are decoded as Shift_JIS.
                            System.IO.Compression.ZipFile.ExtractToDirectory(strFILE_NAME, SYS_PATH_FORM + "\ZALVITIA", System.Text.Encoding.GetEncoding("shift_jis"))

                            'インストール先をレジストリーに登録する
                            Dim subKey3 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\RalreVo\ONRegi")
                            ' This stores the parent folder, not the ZALVITIA subfolder.
                            subKey3.SetValue("Path", SYS_PATH_FORM)
                            ' Only the first matching archive is used, and the registry is written
                            ' only if one was found.
                            Exit For
                        End If
                    Next
                Case 5
                    lblProgressMSG.Text = "ショートカットを登録しています。"
                    SHORT_CUT_SAKUSEI()
                    STRAT_MENU_SAKUSEI()
                Case 7
                    lblProgressMSG.Text = "プログラムと機能に登録しています。"
                    UNINSTALL_PROG_TOUROKU()
                Case 9
                    lblProgressMSG.Text = "ファイヤーウォールの受信の規則に登録しています。"
                    FireWallAddNewRule(SYS_PATH_FORM + "\zalvitia\bin\zalvitia.exe")

                ' Steps without work still sleep and advance the bar.
                Case 6
                Case 8
            End Select
            ' Fourteen one-second passes make the install take at least 14 seconds.
            System.Threading.Thread.Sleep(1000)
            ProgressBar1.PerformStep()
        Next i
        Dim frmEND_OBJ As New frm20END
        frmEND_OBJ.ShowDialog()

        ' This runs only after the completion form closes.
        Me.Close()

    End Sub


End Class
