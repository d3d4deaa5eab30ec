' Startup form whose load handler prepares the application before anything else runs. It sets
' global names and paths, rebuilds the install folder from the executable's location, and makes
' sure the LOG and UPD folders exist. It then writes a start banner to the trace log and matches
' this machine's MAC addresses against the user master, showing a registration dialog when none
' match. Next it picks the database folder and loads the chain record, fills the branding labels
' according to that chain, and finally starts timSTART. Every early exit and every exception skips
' the last step, so timSTART starts only after a full successful load.
Partial Public Class frm00MAIN
    Inherits System.Windows.Forms.Form

#Region "フォームロード"
    Private Sub frm00MAIN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            SYS_CompanyName = My.Application.Info.CompanyName
            SYS_ProductName = "ＯＮＰＨＲ"
            ' This default comes before INI_FILE_READ, and the Bin check below always overwrites
            ' SYS_SYS_PATH.
            SYS_SYS_PATH = "C:\ZALVITIA"
            SYS_SYS_NAME = "ZALVITIA"
            SYS_FORM_NAME = Me.Name

            'システム設定読込み
            INI_FILE_READ()

            'システムフォルダを設定
            Dim sPATH As String = My.Application.Info.DirectoryPath                             'Bin確認
            ' Only "BIN" or "Bin" is recognised; any other folder, including "bin", falls back to
            ' C:\ZALVITIA. The last 4 characters ("\BIN") are cut off, so "C:\ZALVITIA\Bin" gives
            ' "C:\ZALVITIA".
            If Strings.Right(sPATH, 3) = "BIN" Or Strings.Right(sPATH, 3) = "Bin" Then
                SYS_SYS_PATH = Strings.Left(sPATH, sPATH.Length - 4)
            Else
                SYS_SYS_PATH = "C:\ZALVITIA"
            End If
            ' BIN, LOG and UPD are all built from SYS_SYS_PATH, so they follow wherever the
            ' program was installed.
            SYS_BIN_PATH = SYS_SYS_PATH & "\BIN"

            'ログフォルダ
            SYS_LOG_PATH = SYS_SYS_PATH & "\LOG"
            If Not System.IO.Directory.Exists(SYS_LOG_PATH) Then
                System.IO.Directory.CreateDirectory(SYS_LOG_PATH)                  '存在しない場合はフォルダ作成
            End If

            'アップデートフォルダチェック
            SYS_UPD_PATH = SYS_SYS_PATH & "\UPD"
            If Not System.IO.Directory.Exists(SYS_UPD_PATH) Then
                System.IO.Directory.CreateDirectory(SYS_UPD_PATH)                  '存在しない場合はフォルダ作成
            End If
            If Not System.IO.Directory.Exists(SYS_UPD_PATH & "\Down") Then
                System.IO.Directory.CreateDirectory(SYS_UPD_PATH & "\Down")        'ダウンロード用フォルダ
            End If
            If Not System.IO.Directory.Exists(SYS_UPD_PATH & "\Back") Then
                System.IO.Directory.CreateDirectory(SYS_UPD_PATH & "\Back")        'バックアップ用フォルダ
            End If

            Dim sWA As System.Drawing.Rectangle = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea

            'バージョン情報表示（アセンブリ情報から取得）
            SYS_AP_VERSION = My.Application.Info.Version.ToString
            lblVERSION.Text = "V " & SYS_AP_VERSION

            'プログラム仮番号用日付セット
            Dim wDATE As DateTime = Now
            ' The string is the current date as eight digits: year, then month, then day.
            SYS_EDATE = wDATE.ToString("yyyyMMdd")

            TraceOut("■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■", 0)
            TraceOut("■■　　　　　　　　　　ＯＮＰＨＲ<開始>　　　　　　　　　　■■", 0)
            TraceOut("■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■", 0)

            '配列にコード設定（引数の数が増えたら要変更）
            HAIRETSU_SETTEI()

            btnFOCUS.Top = 1000

            timTOKEI.Enabled = True

            'エラーメッセージの初期化
            DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)

            'マックアドレスを取得
            GET_MACADDR()

            '--------------------------------------------------
            'ユーザーマスタを検索して登録されていない場合は
            'ユーザー取得画面を表示
            '--------------------------------------------------
            M_CHAIN.CHASVER = "http://www.vendor-server.example/"
            Dim iSVER As Integer = 0
            ' The loop stops at the first address the user master accepts. When MAC_ADDR_CNT is 0
            ' the loop never runs, iSVER stays 0, and the registration dialog is shown.
            For iADDR As Integer = 0 To MAC_ADDR_CNT - 1
                If M_ONPHRUSR_GET("MACADDR", MAC_ADDR(iADDR)) Then
                    iSVER = 1
                    Exit For
                End If
            Next
            If iSVER = 0 Then
                TraceOut("ユーザーＩＤ未登録のため登録画面を表示", 0)
                frm93ユーザーＩＤ取得.ShowDialog()
                SYS_FORM_NAME = Me.Name
            End If

            'メニューボタンの表示
            MENU_BUTTON("業務選択")

            'チェーン取得（開発環境のみ）
            If System.IO.File.Exists(SYS_BIN_PATH & "\belsanix.txt") Then
                ' Development mode is chosen only by the marker file in BIN. It then adds the
                ' chain number as a subfolder, so chain 12 gives C:\ZALVITIA\DBM\12. Both branches
                ' use a fixed drive path rather than SYS_SYS_PATH.
                SYS_KAIHATSU_MODE = True
                Dim f90 As New frm90チェーン切替     'フォームのインスタンスを作成
                f90.ShowDialog()    'フォームを表示
                SYS_DBM_PATH = "C:\ZALVITIA\DBM\" & M_ONPHRUSR.CHAIN
            Else
                SYS_KAIHATSU_MODE = False
                SYS_DBM_PATH = "C:\ZALVITIA\DBM"
            End If
            ' A chain of 0 and a failed chain lookup both show the same message and leave before
            ' timSTART is enabled.
            If M_ONPHRUSR.CHAIN = 0 Then
                DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "チェーンコードの取得に失敗しました。", True)
                Exit Sub
            End If
            If Not M_CHAIN_GET(M_ONPHRUSR.CHAIN) Then
                DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "チェーンコードの取得に失敗しました。", True)
                Exit Sub
            End If
            SYS_CHAIN_CODE = M_CHAIN.CHACODE

            'チェーン設定を取得しKPOS機専用ロゴ等表示可能化
            Select Case M_CHAIN.CHABKBN
                Case "1"
                    'ONPHRロゴのみ表示
                    picKPOS_ONLINE.Visible = False
                    lblCORP.Text = "Copyright © Sample Vendor LLC All Rights Reserved"
                    SYS_MAILADDR = "zalvitia@vendor-mail.example"
                Case "2"
                    'ＫＰＯＳロゴ表示
                    picKPOS_ONLINE.Visible = True
                    lblCORP.Text = "Copyright © Partner Pharmacy, Inc. All Rights Reserved"
                    SYS_MAILADDR = "zalvitia@partner-server.example"
            End Select
            'チェーン番号、チェーン名
            lblCHAIN.Text = M_CHAIN.CHACODE & " " & M_CHAIN.CHANAME
            'ONID
            lblUSERID.Text = CStr(10000 + M_ONPHRUSR.USERID)

            '位置を保存
            SYS_BACK_TOP = Me.Top
            SYS_BACK_LEFT = Me.Left

            'タイマー起動
            timSTART.Enabled = True

        Catch ex As Exception
            ' Any exception thrown above is reported with this method's name, and the steps after
            ' the failing one, including starting timSTART, do not run.
            ERROR_MESSAGE(Me.Name, "frm00MAIN_Load", ex.Message)
        End Try

    End Sub
#End Region

End Class
