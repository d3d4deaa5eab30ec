Option Strict Off
Option Explicit On

Imports System.Net
Imports System.IO
Imports System.Text
Imports MimeKit
Imports MailKit.Net.Smtp
Imports MailKit.Security
Imports ZALVITIA.mod92MYSQL
Imports ZALVITIA.mod00MAIN
Imports ZALVITIA.mod20COMMON
Imports ZALVITIA.mod70MPOSMST
Imports ZALVITIA.mod74DBマスタ定義

Partial Public Class frm00MAIN
    Inherits System.Windows.Forms.Form

    ' ****************************************
    ' メニューアイテムの配列
    ' ****************************************
    Private Sub HAIRETSU_SETTEI()

        ' ReDim pnlFKEY(21) makes 22 slots (0 to 21), but only 0 to 20 are filled and slot 21
        ' stays Nothing. BUTTON_ICHI reads slots 0 to 20 without a null check, so this must run
        ' before it is called.
        ReDim pnlFKEY(21)
        pnlFKEY(0) = pnlFKEY01
        pnlFKEY(1) = pnlFKEY02
        pnlFKEY(2) = pnlFKEY03
        pnlFKEY(3) = pnlFKEY04
        pnlFKEY(4) = pnlFKEY05
        pnlFKEY(5) = pnlFKEY06
        pnlFKEY(6) = pnlFKEY07
        pnlFKEY(7) = pnlFKEY08
        pnlFKEY(8) = pnlFKEY09
        pnlFKEY(9) = pnlFKEY10
        pnlFKEY(10) = pnlFKEY11
        pnlFKEY(11) = pnlFKEY12
        pnlFKEY(12) = pnlFKEY13
        pnlFKEY(13) = pnlFKEY14
        pnlFKEY(14) = pnlFKEY15
        pnlFKEY(15) = pnlFKEY16
        pnlFKEY(16) = pnlFKEY17
        pnlFKEY(17) = pnlFKEY18
        pnlFKEY(18) = pnlFKEY19
        pnlFKEY(19) = pnlFKEY20
        pnlFKEY(20) = pnlFKEY21

    End Sub
    ''' <summary>
    ''' Startup sequence, run once because the timer is disabled first. It checks for an update,
    ''' runs JISSEKI_10001_DEL, logs the version and PC name, and checks the user flag. It then
    ''' opens the register-open password dialog and only after that loads the system and store
    ''' masters. If an update is launched, every later step is skipped.
    ''' </summary>
    Private Sub timSTART_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timSTART.Tick

        ' Any exception in the sequence is logged, beeps and shows a status-bar message, and the
        ' form stays open.
        Try

            '起動タイマーストップ
            timSTART.Enabled = False

            'アップデートチェック
            If VERSION_UP_SYORI() = True Then
                '新しいバージョンがある場合、通常の起動はしない
                Exit Sub
            End If

            JISSEKI_10001_DEL()

            ' The name is stored before the trace lines below so the log records it.
            SYS_PC_NAME = My.Computer.Name

            TraceOut("VERSION : " & SYS_AP_VERSION)
            TraceOut("PC NAME : " & SYS_PC_NAME)
            ' Forces a repaint so the form is drawn before the modal dialogs below block the UI
            ' thread.
            Me.Refresh()


            ' An empty string clears the status-bar message.
            DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "")

            '教科判定
            BUTTON_ICHI(4)
            ' Only KYOKA = "1" rejects the user. Any other value, including empty, goes on to the
            ' password dialog. On rejection, End stops the process at once, so neither the master
            ' loads nor the FormClosing save run.
            If M_ONPHRUSR.KYOKA <> "1" Then
                Call menu0_OPEN_Click()
            Else
                frm91KAKUNIN_TITLE = "警告"
                frm91KAKUNIN_MSG1 = "このユーザーIDは使用できません。"
                frm91KAKUNIN_MSG2 = ""
                frm91KAKUNIN_MSG3 = ""
                SYS_BLACKBACK_FORM = "frm91KAKUNIN"
                Dim objFORM = New frm01BACKFORM
                objFORM.ShowDialog()
                End
            End If

            'システム管理マスタ読込
            Call M_SYSF_GETALL()

            '店舗マスタ読込
            Call M_TENP_GETALL()

            ' Parks focus on btnFOCUS, the same step every menu handler takes, so no menu button
            ' keeps keyboard focus.
            btnFOCUS.Focus()

        Catch ex As Exception
            ' The method name is passed as text so the error log can name where the failure came
            ' from.
            ERROR_MESSAGE(Me.Name, "timSTART_Tick", ex.Message)
            SPKBEEP(4)
            DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "起動に失敗しました。システム状態を確認してください。")
        End Try

    End Sub
    '****************************************************************
    'サブ機能　　：バージョンアップ処理
    '返り値　　　：True = バージョンアップ処理中
    '             False = それ以外
    '****************************************************************
    Function VERSION_UP_SYORI() As Boolean

        ' Returns True only when SYS_VARSION_UP is True after the update dialog closes. The flag
        ' is reset below, so a value left over from an earlier check cannot trigger a relaunch.
        Dim retBOOL As Boolean = False

        TraceOut("◆アップデートチェック")

        'バージョンアップフラグオフ
        SYS_VARSION_UP = False

        '旧データ削除
        Dim str_files() As String =
            Directory.GetFiles(SYS_UPD_PATH & "\Back")
        ' Keeps the newest 10 backups by name order. With 13 files, i runs from 0 to 13 - 11 = 2,
        ' so the three first-sorted files are deleted. This block sits outside the Try, so a
        ' missing Back folder throws to the caller.
        Array.Sort(str_files)   '名前順（古い順）に（Mono は順不同で返す）

        If (str_files.Length()) > 10 Then

            For i As Integer = 0 To str_files.Length() - 11  '配列の長さ分繰り返す
                File.Delete(str_files(i))  'ファイル名よりファイル削除
            Next
        End If


        Dim WS_FILE_NEW As String
        Dim WS_FILE_OLD As String
        Dim WS_FILE_NEW_PATH As String
        Dim WS_FILE_OLD_PATH As String

        Try

            '初期化
            WS_FILE_NEW = ""
            WS_FILE_OLD = ""

            Try

                ' An empty UPDKBN is written back as "0" and picks the update folder in the URL,
                ' for example ZALVITIA0.
                If M_ONPHRUSR.UPDKBN = "" Then
                    M_ONPHRUSR.UPDKBN = "0"
                End If

                'ファイルコピー
                Dim wkuri As String = "http://www.update.example/update/ZALVITIA" & M_ONPHRUSR.UPDKBN & "/version.txt"
                Dim wkpath As String = SYS_UPD_PATH & "\Down\version.txt"

                ' Any download failure returns False at once, so normal startup continues without
                ' an update.
                Dim wc As WebClient = New WebClient()
                Try
                    wc.DownloadFile(wkuri, wkpath)
                Finally
                    wc.Dispose()
                End Try

            Catch ex As Exception
                Return retBOOL
            End Try

            WS_FILE_NEW = ""
            WS_FILE_OLD = ""

            ' version.txt is the file just downloaded and version.old is compared against it. Both
            ' are read whole as Shift_JIS text, so even a whitespace difference counts as a
            ' change.
            WS_FILE_NEW_PATH = SYS_UPD_PATH & "\Down\version.txt"
            WS_FILE_OLD_PATH = SYS_UPD_PATH & "\Down\version.old"

            If File.Exists(WS_FILE_NEW_PATH) = True Then
                Dim sReader As New StreamReader(WS_FILE_NEW_PATH, System.Text.Encoding.GetEncoding("shift_jis"))
                Dim accessInst As String = sReader.ReadToEnd()
                sReader.Close()
                WS_FILE_NEW = accessInst
            End If

            If File.Exists(WS_FILE_OLD_PATH) = True Then
                Dim sReader As New StreamReader(WS_FILE_OLD_PATH, System.Text.Encoding.GetEncoding("shift_jis"))
                Dim accessInst As String = sReader.ReadToEnd()
                sReader.Close()
                WS_FILE_OLD = accessInst
            End If

            TraceOut("NEW:" & WS_FILE_NEW)
            TraceOut("OLD:" & WS_FILE_OLD)


            ' An update is offered when the downloaded text is non-empty and differs from
            ' version.old. If version.old does not exist, its text is "" and any downloaded
            ' content triggers the dialog. The version text is passed to the dialog through
            ' SYS_VARUP_FILENAME.
            If WS_FILE_NEW <> "" Then

                If WS_FILE_NEW <> WS_FILE_OLD Then

                    TraceOut("◆バージョンアップ有")
                    TraceOut("NEW FILE (" & WS_FILE_NEW & ")")
                    TraceOut("OLD FILE (" & WS_FILE_OLD & ")")

                    SYS_BLACKBACK_FORM = "frm06VERSIONUP"
                    SYS_VARUP_FILENAME = WS_FILE_NEW
                    Dim objFORM = New frm01BACKFORM
                    objFORM.ShowDialog()

                    ' Restores SYS_FORM_NAME after the modal dialog, the same step the menu
                    ' handlers take after each dialog.
                    SYS_FORM_NAME = Me.Name

                End If
            End If

        Catch ex As Exception

        End Try

        ' This runs outside the Try, so a failed copy or launch throws to timSTART_Tick. Enabling
        ' timEND and returning True makes the caller skip normal startup.
        If SYS_VARSION_UP = True Then

            '常に最新のONPUPD.exeを使用するため、ONPUPD2.exeにコピーする
            File.Copy(SYS_SYS_PATH & "\Bin\ONPUPD.exe", SYS_SYS_PATH & "\Bin\ONPUPD2.exe", True)

            Dim ONPUPDpath As String = SYS_SYS_PATH & "\Bin\" & "ONPUPD2.exe"

            TraceOut("ONPUPD 起動")
            Process.Start(ONPUPDpath, "UPDATE")

            timEND.Enabled = True

            retBOOL = True

        End If

        VERSION_UP_SYORI = retBOOL

    End Function

    ''' <summary>
    ''' Lays out a grid of 3 rows by intYOKO columns, with cells 138 px apart vertically and 145 px
    ''' horizontally. The last cell holds ESC and the others get function-key panels in order. For
    ''' intYOKO = 4 there are 12 cells: pnlFKEY(0) to (10) fill cells 0 to 10, and cell 11 (row 2,
    ''' column 3) puts pnlESC at Top 103 + 276 = 379 and Left 63 + 435 = 498. Values above 7 would
    ''' reach slot 21, which is Nothing.
    ''' </summary>
    Private Sub BUTTON_ICHI(intYOKO As Integer)

        Dim WK_CNT As Integer

        '最大数キープ
        For i = 0 To 20
            ' All 21 panels are hidden first, so panels outside the new grid do not stay visible.
            pnlFKEY(i).Visible = False
        Next
        If intYOKO = 4 Then
            Panel4.Visible = True
        Else
            Panel4.Visible = False
        End If

        WK_CNT = 0

        For i = 0 To 2
            For j = 0 To intYOKO - 1
                If WK_CNT = intYOKO * 3 - 1 Then
                    pnlESC.Top = 103 + 138 * i
                    pnlESC.Left = 63 + 145 * j
                Else
                    pnlFKEY(WK_CNT).Visible = True
                    pnlFKEY(WK_CNT).Top = 103 + 138 * i
                    pnlFKEY(WK_CNT).Left = 63 + 145 * j
                End If

                WK_CNT = WK_CNT + 1

            Next
        Next

    End Sub


    ''' <summary>
    ''' Maps F1 to F11 and Escape to their button handlers, passing the key event through. e.KeyData
    ''' includes modifier keys, so Shift+F1 or Ctrl+F1 match no case and are ignored, as is F12.
    ''' </summary>
    Private Sub frm00MAIN_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) _
    Handles Me.KeyDown

        ' ****************************************
        ' キー入力検知
        ' ****************************************
        Select Case e.KeyData
            Case Keys.F1
                btnFKEY01_Click(sender, e)
            Case Keys.F2
                btnFKEY02_Click(sender, e)
            Case Keys.F3
                btnFKEY03_Click(sender, e)
            Case Keys.F4
                btnFKEY04_Click(sender, e)
            Case Keys.F5
                btnFKEY05_Click(sender, e)
            Case Keys.F6
                btnFKEY06_Click(sender, e)
            Case Keys.F7
                btnFKEY07_Click(sender, e)
            Case Keys.F8
                btnFKEY08_Click(sender, e)
            Case Keys.F9
                btnFKEY09_Click(sender, e)
            Case Keys.F10
                btnFKEY10_Click(sender, e)
            Case Keys.F11
                btnFKEY11_Click(sender, e)
            Case Keys.Escape
                btnESC_Click(sender, e)
        End Select

    End Sub

    ''' <summary>
    ''' Stores the current output printer and folder in m_onphrusr for this machine's MAC address
    ''' before closing. The SQL text is passed to frm08MySQLServer through the shared MySQL_MODE and
    ''' MySQL_SQL. Single quotes are doubled so values such as folder paths cannot break the string
    ''' literal.
    ''' </summary>
    Private Sub frm00MAIN_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Try

            Try
                '最後に使用した出力設定を記憶
                MySQL_MODE = "update"
                MySQL_SQL = ""
                MySQL_SQL = MySQL_SQL & "UPDATE m_onphrusr "
                MySQL_SQL = MySQL_SQL & "   SET outprt  = '" & Replace(M_ONPHRUSR.OUTPRT, "'", "''") & "'"
                MySQL_SQL = MySQL_SQL & "     , outdir  = '" & Replace(M_ONPHRUSR.OUTDIR, "'", "''") & "'"
                MySQL_SQL = MySQL_SQL & " WHERE macaddr = '" & Replace(M_ONPHRUSR.MACADDR, "'", "''") & "'"
                frm08MySQLServer.ShowDialog()
                ' Neither branch acts on the result, so a failed save does not stop the form from
                ' closing.
                Select Case MySQL_REC(0)
                    Case MySQL_OK
                    Case Else
                End Select

            Catch ex As Exception
                ERROR_MESSAGE("mod92MYSQL", "M_ONPHRUSR_UPD", ex.Message)
            End Try

            TraceOut("■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■")
            TraceOut("■■　　　　　　　　　　ＯＮＰＨＲ<終了>　　　　　　　　　　■■")
            TraceOut("■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■■")

        Catch ex As Exception
            ' If the closing code itself fails, the error is logged and the process ends at once.
            ERROR_MESSAGE(Me.Name, "frm00MAIN_FormClosing", ex.Message)
            End
        End Try

    End Sub

    ''' <summary>
    ''' Updates the clock every tick and switches the F1 button once the switch time is reached.
    ''' Both sides are fixed-width yyyyMMddHHmm digit strings, so string order matches time order:
    ''' ...1159 &lt;= ...1200 is True.
    ''' </summary>
    Private Sub timTOKEI_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timTOKEI.Tick


        lblHEAD_TOKEI.Text = Format(Now(), "yyyy/MM/dd HH:mm:ss")

        '切替時間が来たら切替済みにしてボタンをグレー表示する
        If SYS_KIRIKAE_TIME <= Now.ToString("yyyyMMddHHmm") AndAlso SYS_KIRIKAE_SUMI = 0 Then

            ' SYS_KIRIKAE_SUMI latches to 1, so the gray-out happens only once per run.
            SYS_KIRIKAE_SUMI = 1

            btnFKEY01.BackColor = Color.Gray

        End If

    End Sub

    Private Sub lblTOKEI_DoubleClick(ByVal sender As Object, _
                                         ByVal e As System.EventArgs) Handles lblHEAD_TOKEI.DoubleClick
        ' Double-clicking the clock drops the always-on-top state so other windows can cover this
        ' form.
        TopMost = False
    End Sub


    ''' <summary>
    ''' Each F-key handler follows the same pattern. It skips a blank button, and JIKKOU = 1 blocks
    ''' re-entry while a dialog is open. It dispatches on lblMENU_TITLE, the title of the menu now
    ''' shown. Every path that sets JIKKOU must reset it before leaving.
    ''' </summary>
    Private Sub btnFKEY01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFKEY01.Click

        btnFOCUS.Focus()

        Call DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "")

        If btnFKEY01.Text = "" Then Exit Sub

        If JIKKOU = 1 Then Exit Sub
        JIKKOU = 1

        TraceOut("【" & btnFKEY01.Text & "】をクリック")

        Select Case lblMENU_TITLE.Text
            Case "業務選択"

                ' With no stores registered, the warning is shown and the submenu is not opened.
                ' JIKKOU is reset here because this path returns early.
                If M_TENP_CNT = 0 Then

                    frm91KAKUNIN_TITLE = "警告"
                    frm91KAKUNIN_MSG1 = "管理する店舗が登録されていないため基本情報設定以外"
                    frm91KAKUNIN_MSG2 = "の機能を起動することができません。"
                    frm91KAKUNIN_MSG3 = ""

                    SYS_BLACKBACK_FORM = "frm91KAKUNIN"
                    Dim objFORM = New frm01BACKFORM

                    objFORM.ShowDialog()

                    JIKKOU = 0

                    Exit Sub

                End If

                Call MENU_BUTTON("レジ実績管理")

            Case "レジ実績管理"

                SYS_REPORT_TITLE = "店舗会計レポート"

                SYS_BLACKBACK_FORM = "frm10レジ集計表印刷"
                Dim objFORM = New frm01BACKFORM

                objFORM.ShowDialog()
            Case "月間実績管理"

                ' This entry only shows a status-bar message and returns, clearing the JIKKOU
                ' guard first.
                DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "現在開発中です。開発が完了するまでお待ちください。")
                JIKKOU = 0
                Exit Sub

            Case "仕入・在庫管理"

                Dim objFORM = New frm51買掛管理

                objFORM.ShowDialog()

                SYS_FORM_NAME = Me.Name

            Case "日報・仕訳"

                Dim objFORM = New frm45日報

                objFORM.ShowDialog()

            Case "調剤実績管理"

                SYS_REPORT_TITLE = "日別調剤報酬"

                SYS_BLACKBACK_FORM = "frm20月間実績帳票"
                Dim objFORM = New frm01BACKFORM

                objFORM.ShowDialog()

                SYS_FORM_NAME = Me.Name

            Case "基礎情報設定"
                SYS_BLACKBACK_FORM = "frm70MNT_基本"
                Dim objFORM = New frm01BACKFORM

                objFORM.ShowDialog()
                SYS_FORM_NAME = Me.Name

        End Select

        JIKKOU = 0

    End Sub

    ''' <summary>
    ''' Same dispatch pattern as F1. Unlike F1 and F3, opening the 月間実績管理 submenu from the top menu
    ''' has no store-count check.
    ''' </summary>
    Private Sub btnFKEY02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFKEY02.Click

        btnFOCUS.Focus()

        Call DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "")

        If btnFKEY02.Text = "" Then Exit Sub

        If JIKKOU = 1 Then Exit Sub
        JIKKOU = 1

        TraceOut("【" & btnFKEY02.Text & "】をクリック")

        Select Case lblMENU_TITLE.Text
            Case "業務選択"

                Call MENU_BUTTON("月間実績管理")

            Case "レジ実績管理"
                SYS_REPORT_TITLE = "部門売上レポート"
                SYS_BLACKBACK_FORM = "frm10レジ集計表印刷"
                Dim objFORM = New frm01BACKFORM

                objFORM.ShowDialog()
            Case "月間実績管理"

                SYS_REPORT_TITLE = "売上仕入月報"
                SYS_BLACKBACK_FORM = "frm20月間実績帳票"
                Dim objFORM = New frm01BACKFORM

                objFORM.ShowDialog()

                SYS_FORM_NAME = Me.Name

            Case "仕入・在庫管理"

                Dim objFORM = New frm54OTC在庫一覧

                objFORM.ShowDialog()

                SYS_FORM_NAME = Me.Name

            Case "日報・仕訳"

                SYS_BLACKBACK_FORM = "frm47日報_仕訳"
                Dim objFORM = New frm01BACKFORM

                objFORM.ShowDialog()
                SYS_FORM_NAME = Me.Name

            Case "調剤実績管理"

                SYS_REPORT_TITLE = "保険種別別実績"

                SYS_BLACKBACK_FORM = "frm20月間実績帳票"
                Dim objFORM = New frm01BACKFORM

                objFORM.ShowDialog()

                SYS_FORM_NAME = Me.Name

            Case "基礎情報設定"

                SYS_BLACKBACK_FORM = "frm71MNT_担当"
                Dim objFORM = New frm01BACKFORM
                objFORM.ShowDialog()

                SYS_FORM_NAME = Me.Name

        End Select

        JIKKOU = 0

    End Sub

    ''' <summary>
    ''' Same dispatch pattern as F1, including the store-count check before the 仕入・在庫管理 submenu
    ''' opens.
    ''' </summary>
    Private Sub btnFKEY03_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFKEY03.Click

        btnFOCUS.Focus()

        Call DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "")

        If btnFKEY03.Text = "" Then Exit Sub

        If JIKKOU = 1 Then Exit Sub
        JIKKOU = 1

        TraceOut("【" & btnFKEY03.Text & "】をクリック")

        Select Case lblMENU_TITLE.Text
            Case "業務選択"

                If M_TENP_CNT = 0 Then

                    frm91KAKUNIN_TITLE = "警告"
                    frm91KAKUNIN_MSG1 = "管理する店舗が登録されていないため基本情報設定以外"
                    frm91KAKUNIN_MSG2 = "の機能を起動することができません。"
                    frm91KAKUNIN_MSG3 = ""

                    SYS_BLACKBACK_FORM = "frm91KAKUNIN"
                    Dim objFORM = New frm01BACKFORM

                    objFORM.ShowDialog()

                    JIKKOU = 0

                    Exit Sub

                End If

                Call MENU_BUTTON("仕入・在庫管理")

            Case "レジ実績管理"

                SYS_REPORT_TITLE = "ＯＴＣ商品売上レポート"

                SYS_BLACKBACK_FORM = "frm10レジ集計表印刷"
                Dim objFORM = New frm01BACKFORM

                objFORM.ShowDialog()
            Case "月間実績管理"

                SYS_REPORT_TITLE = "仕入月報"
                SYS_BLACKBACK_FORM = "frm20月間実績帳票"

                Dim objFORM = New frm01BACKFORM

                objFORM.ShowDialog()

                SYS_FORM_NAME = Me.Name

            Case "仕入・在庫管理"

                SYS_BLACKBACK_FORM = "frm54OTC棚卸"

                Dim objFORM = New frm01BACKFORM

                objFORM.ShowDialog()

                SYS_FORM_NAME = Me.Name

            Case "日報・仕訳"

                SYS_BLACKBACK_FORM = "frm47日報_仕訳"

                Dim objFORM = New frm01BACKFORM

                objFORM.ShowDialog()

                SYS_FORM_NAME = Me.Name

            Case "調剤実績管理"

                SYS_REPORT_TITLE = "時間帯別実績"

                SYS_BLACKBACK_FORM = "frm20月間実績帳票"

                Dim objFORM = New frm01BACKFORM

                objFORM.ShowDialog()

                SYS_FORM_NAME = Me.Name

            Case "基礎情報設定"

                SYS_BLACKBACK_FORM = "frm72MNT_部門"

                Dim objFORM = New frm01BACKFORM

                objFORM.ShowDialog()

                SYS_FORM_NAME = Me.Name

        End Select

        JIKKOU = 0

    End Sub

    ''' <summary>
    ''' Opens the password dialog in REGOPN mode. The operator it records in SYS_TANTOU_NEW is then
    ''' copied to both SYS_TANTOU and SYS_TANTOU_BACK, so both start as the same person.
    ''' </summary>
    Private Sub menu0_OPEN_Click()

        TraceOut("レジ開始処理　開始")

        DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "")

        'レジオープン
        SYS_BLACKBACK_FORM = "frm02PSWDIN"
        SYS_TANTOU_MODE = "REGOPN"
        Dim objFORM = New frm01BACKFORM

        objFORM.ShowDialog()

        SYS_FORM_NAME = Me.Name

        SYS_TANTOU = SYS_TANTOU_NEW
        SYS_TANTOU_BACK = SYS_TANTOU_NEW

        Exit Sub

    End Sub
    ''' <summary>
    ''' Only logs and clears the status bar.
    ''' </summary>
    Private Sub menu2_4_SYSF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        TraceOut("システム機能設定")

        DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "")

    End Sub
    ''' <summary>
    ''' Starts MPOSStart.exe from SYS_BIN_PATH, then closes this form and ends the process. If the
    ''' file is missing, it only shows a message and stays open.
    ''' </summary>
    Private Sub menu0_REBOOT_Click()
        TraceOut("ＰＯＳレジ再起動")
        DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "")

        Try

            Dim pathMenuOpen As String

            pathMenuOpen = SYS_BIN_PATH & "\MPOSStart.exe"

            If File.Exists(pathMenuOpen) = True Then

                '新しいウィンドウでMPOSStart.exeを起動
                Process.Start(pathMenuOpen)

                '自分自身を終了させる
                Me.Close()
                End

            Else
                DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "ＰＯＳレジ起動プログラムが存在しません。")
            End If

        Catch ex As Exception
            ERROR_MESSAGE(Me.Name, "menu0_REBOOT_Click", ex.Message)
        End Try

    End Sub


    Private Sub menu0_SYSEND_Click()

        TraceOut("ＰＯＳレジ終了")
        DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "")

        ' Me.Close raises FormClosing, so the output settings are saved before End stops the
        ' process.
        Me.Close()
        End

    End Sub

End Class
