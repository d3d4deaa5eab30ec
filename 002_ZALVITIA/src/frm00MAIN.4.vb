' Handles function keys F4 through F17 and the Escape key on the main menu form, where the same
' key does different work depending on the menu title currently shown in lblMENU_TITLE. Each key
' handler first moves focus to btnFOCUS, clears the status-bar error, and ignores keys whose
' caption is empty. It then uses the shared JIKKOU flag as a guard: the flag is set to 1 while the
' work runs and put back to 0 on every path that set it, so a second click while a dialog is open
' does nothing. Screens are opened by writing a target name to the shared SYS_BLACKBACK_FORM, and
' for reports a title to SYS_REPORT_TITLE, then showing frm01BACKFORM modally; most branches set
' SYS_FORM_NAME back to this form's name after it returns. On the top menu some keys pass a menu
' title to MENU_BUTTON instead, and Escape either confirms exit or returns to the top menu.
Partial Public Class frm00MAIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ファンクションボタン４ｂｔｎ（暫定：発生区分）
    ''' </summary>
    Private Sub btnFKEY04_Click(sender As Object, e As EventArgs) Handles btnFKEY04.Click
        '
        btnFOCUS.Focus()
        'エラーメッセージクリア
        DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)
        '
        If btnFKEY04.Text <> "" Then
            '
            If JIKKOU <> 1 Then
                '
                JIKKOU = 1
                '
                TraceOut(
                    "【" & btnFKEY04.Text & "】をクリック",
                    0
                )
                '
                Try
                    '
                    Select Case lblMENU_TITLE.Text
                        'ログイン
                        '○メニュー
                        Case "業務選択"
                            '管理店舗の数量チェック
                            If M_TENP_CNT = 0 Then
                                '警告メッセージ画面をコール
                                frm91KAKUNIN_TITLE = "警告"
                                ' When no managed stores are registered (M_TENP_CNT = 0), this
                                ' warning is shown instead of entering the menu. The text says
                                ' only basic information settings can be started, which matches
                                ' F10, since F10 calls MENU_BUTTON for 基礎情報設定 without any
                                ' store-count check.
                                frm91KAKUNIN_MSG1 = "管理する店舗が登録されていないため基本情報設定以外"
                                ' The sentence continues here from MSG1; the confirmation text is
                                ' passed through separate shared fields, one per line.
                                frm91KAKUNIN_MSG2 = "の機能を起動することができません。"
                                ' MSG3 is cleared explicitly because these are shared fields that
                                ' keep their last value, so a third line from an earlier warning
                                ' would otherwise appear with this one.
                                frm91KAKUNIN_MSG3 = ""
                                ' The warning goes through the same backdrop form as the other
                                ' screens, selected by name. JIKKOU is reset before the Exit Sub
                                ' below because exiting skips the reset at the end of the handler,
                                ' which would otherwise leave every key locked.
                                SYS_BLACKBACK_FORM = "frm91KAKUNIN"
                                '
                                Dim form91KAKUNIN As New frm01BACKFORM
                                '
                                form91KAKUNIN.ShowDialog()
                                '
                                JIKKOU = 0
                                '
                                Exit Sub
                                '
                            End If
                            'メニューボタン関数
                            MENU_BUTTON("日報・仕訳")
                        'メニュー
                        '○レジ実績管理
                        Case "レジ実績管理"
                            '
                            SYS_REPORT_TITLE = "時間帯売上レポート"
                            ' Both shared values must be assigned before ShowDialog, because the
                            ' dialog runs modally and this handler only continues after it closes.
                            ' Under the register results menu this opens the register report
                            ' screen with the time-band sales title.
                            SYS_BLACKBACK_FORM = "frm10レジ集計表印刷"
                            'ブラックアウト消去フォーム
                            Dim form01BACKFORM As New frm01BACKFORM
                            '
                            form01BACKFORM.ShowDialog()
                            '
                        '○調剤実績管理
                        Case "調剤実績管理"
                            '
                            SYS_REPORT_TITLE = "年齢・性別実績"
                            ' Under 調剤実績管理, F4 opens the monthly results report screen with the
                            ' age/gender title. F10 and F12 under 月間実績管理 open the same screen with
                            ' the same title, so this one report can be reached from three keys.
                            SYS_BLACKBACK_FORM = "frm20月間実績帳票"
                            'ブラックアウト消去フォーム
                            Dim form01BACKFORM As New frm01BACKFORM
                            '
                            form01BACKFORM.ShowDialog()
                            '
                            SYS_FORM_NAME = Me.Name
                            '
                        '○基礎情報設定
                        Case "基礎情報設定"
                            '分類
                            SYS_BLACKBACK_FORM = "frm72MNT_分類"
                            'ブラックアウト消去フォーム
                            Dim form01BACKFORM As New frm01BACKFORM
                            '
                            form01BACKFORM.ShowDialog()
                            '
                            SYS_FORM_NAME = Me.Name
                    End Select
                    '
                Catch ex As Exception
                    'トラップエラー
                    ERROR_MESSAGE(Me.Name,
                                  "btnFKEY04_Click",
                                  ex.Message)
                End Try
                '
                JIKKOU = 0
                '
            End If
            '
        End If
        '
    End Sub
    ''' <summary>
    ''' ファンクションボタン５ｂｔｎ（暫定：発生区分）
    ''' </summary>
    Private Sub btnFKEY05_Click(sender As Object, e As EventArgs) Handles btnFKEY05.Click
        '
        btnFOCUS.Focus()
        'エラーメッセージクリア
        DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)
        '
        If btnFKEY05.Text <> "" Then
            ' The guard is set only after the caption check, so a press on a blank F5 never
            ' changes JIKKOU. The same order holds in every handler from F4 through F17.
            If JIKKOU <> 1 Then
                '
                JIKKOU = 1
                '
                Select Case lblMENU_TITLE.Text
                    'ログイン
                    '○メニュー
                    Case "業務選択"
                        '管理店舗の数量チェック
                        If M_TENP_CNT = 0 Then
                            '警告メッセージ画面をコール
                            frm91KAKUNIN_TITLE = "警告"
                            ' This is the same no-store warning as F4 on the top menu. The check
                            ' runs before MENU_BUTTON, so the 調剤実績管理 menu cannot be entered while
                            ' M_TENP_CNT is 0.
                            frm91KAKUNIN_MSG1 = "管理する店舗が登録されていないため基本情報設定以外"
                            frm91KAKUNIN_MSG2 = "の機能を起動することができません。"
                            frm91KAKUNIN_MSG3 = ""
                            ' JIKKOU is cleared before the early Exit Sub below for the same
                            ' reason as in F4: otherwise the reset at the end of the handler would
                            ' be skipped.
                            SYS_BLACKBACK_FORM = "frm91KAKUNIN"
                            '
                            Dim form91KAKUNIN As New frm01BACKFORM
                            '
                            form91KAKUNIN.ShowDialog()
                            '
                            JIKKOU = 0
                            '
                            Exit Sub
                            '
                        End If
                        'メニューボタン関数
                        MENU_BUTTON("調剤実績管理")
                    'メニュー
                    '○レジ実績管理
                    '　（暫定対応：レジ実績管理に変更必要）
                    Case "レジ実績管理"
                        '
                    '○月間実績管理
                    '　（暫定対応：日別調剤報酬に変更必要）
                    Case "月間実績管理"
                        '
                        SYS_REPORT_TITLE = "日別調剤報酬"
                        ' Under 月間実績管理, F5 opens the monthly results report screen titled 日別調剤報酬.
                        ' F6 through F10 and F12 reuse this same screen name and differ only in
                        ' SYS_REPORT_TITLE.
                        SYS_BLACKBACK_FORM = "frm20月間実績帳票"
                        'ブラックアウト消去フォーム
                        Dim form01BACKFORM As New frm01BACKFORM
                        '
                        form01BACKFORM.ShowDialog()
                        '
                        SYS_FORM_NAME = Me.Name
                        '
                    '○調剤実績管理
                    Case "調剤実績管理"
                        '
                        SYS_REPORT_TITLE = "調剤実績一覧"
                        ' Under 調剤実績管理 the same report screen opens with the 調剤実績一覧 title, so the
                        ' menu being shown, not the key alone, decides the report. F5 under レジ実績管理
                        ' matches an empty case and does nothing beyond clearing the error and
                        ' setting and releasing the guard.
                        SYS_BLACKBACK_FORM = "frm20月間実績帳票"
                        'ブラックアウト消去フォーム
                        Dim form01BACKFORM As New frm01BACKFORM
                        '
                        form01BACKFORM.ShowDialog()
                        '
                        SYS_FORM_NAME = Me.Name
                        '
                    '○基礎情報設定
                    Case "基礎情報設定"
                        '商品
                        SYS_BLACKBACK_FORM = "frm74MNT_商品"
                        'ブラックアウト消去フォーム
                        Dim form01BACKFORM As New frm01BACKFORM
                        '
                        form01BACKFORM.ShowDialog()
                        '
                        SYS_FORM_NAME = Me.Name
                        '
                End Select
                '
                JIKKOU = 0
                '
            End If
            '
        End If
        '
    End Sub
    ''' <summary>
    ''' ファンクションボタン６ｂｔｎ（暫定：発生区分）
    ''' </summary>
    Private Sub btnFKEY06_Click(sender As Object, e As EventArgs) Handles btnFKEY06.Click
        '
        btnFOCUS.Focus()
        'エラーメッセージクリア
        DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)
        '
        If btnFKEY06.Text <> "" Then
            '
            If JIKKOU <> 1 Then
                '
                JIKKOU = 1
                '
                Select Case lblMENU_TITLE.Text
                    'ログイン
                    '○メニュー
                    Case "業務選択"
                    'メニュー
                    '○レジ実績管理
                    Case "レジ実績管理"
                    '○月間実績管理
                    Case "月間実績管理"
                        '
                        SYS_REPORT_TITLE = "保険種別別実績"
                        ' Opens the insurance-type results report. Under 業務選択 and レジ実績管理, F6
                        ' matches empty cases, so the key does nothing there while the guard is
                        ' still set and released.
                        SYS_BLACKBACK_FORM = "frm20月間実績帳票"
                        'ブラックアウト消去フォーム
                        Dim form01BACKFORM As New frm01BACKFORM
                        '
                        form01BACKFORM.ShowDialog()
                        '
                        SYS_FORM_NAME = Me.Name
                        '
                    '○基礎情報設定

                    Case "基礎情報設定"
                        '値引
                        SYS_BLACKBACK_FORM = "frm77MNT_値引"
                        'ブラックアウト消去フォーム
                        Dim form01BACKFORM As New frm01BACKFORM
                        '
                        form01BACKFORM.ShowDialog()
                        '
                        SYS_FORM_NAME = Me.Name
                        '
                End Select
                '
                JIKKOU = 0
                '
            End If
            '
        End If
        '
    End Sub
    ''' <summary>
    ''' ファンクションボタン７ｂｔｎ（暫定：発生区分）
    ''' </summary>
    Private Sub btnFKEY07_Click(sender As Object, e As EventArgs) Handles btnFKEY07.Click
        '
        btnFOCUS.Focus()
        'エラーメッセージクリア
        DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)
        '
        If btnFKEY07.Text <> "" Then
            '
            If JIKKOU <> 1 Then
                '
                JIKKOU = 1
                '
                Select Case lblMENU_TITLE.Text
                    'ログイン
                    '○メニュー
                    Case "業務選択"
                    'メニュー
                    '○レジ実績管理
                    Case "レジ実績管理"
                    '○月間実績管理
                    '　（暫定対応：薬剤師別実績変更必要）
                    Case "月間実績管理"
                        '
                        SYS_REPORT_TITLE = "薬剤師別実績"
                        ' Opens the pharmacist results report. SYS_FORM_NAME is written only after
                        ' ShowDialog returns, so the shared form name changes back once control is
                        ' on this form again.
                        SYS_BLACKBACK_FORM = "frm20月間実績帳票"
                        'ブラックアウト消去フォーム
                        Dim form01BACKFORM As New frm01BACKFORM
                        '
                        form01BACKFORM.ShowDialog()
                        '
                        SYS_FORM_NAME = Me.Name
                        '
                    '○基礎情報設定

                    Case "基礎情報設定"
                        '理由
                        SYS_BLACKBACK_FORM = "frm75MNT_理由"
                        'ブラックアウト消去フォーム
                        Dim form01BACKFORM As New frm01BACKFORM
                        '
                        form01BACKFORM.ShowDialog()
                        '
                        SYS_FORM_NAME = Me.Name
                End Select
                '
                JIKKOU = 0
                '
            End If
            '
        End If
        '
    End Sub
    ''' <summary>
    ''' ファンクションボタン８ｂｔｎ（暫定：発生区分）
    ''' </summary>
    Private Sub btnFKEY08_Click(sender As Object, e As EventArgs) Handles btnFKEY08.Click
        '
        btnFOCUS.Focus()
        'エラーメッセージクリア
        DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)
        '
        If btnFKEY08.Text <> "" Then
            '
            If JIKKOU <> 1 Then
                '
                JIKKOU = 1
                '
                Select Case lblMENU_TITLE.Text
                    'ログイン
                    '○メニュー
                    Case "業務選択"
                    'メニュー
                    '○月間実績管理
                    '　（暫定対応：医療機関別実績変更必要）
                    Case "月間実績管理"
                        '
                        SYS_REPORT_TITLE = "医療機関別実績"
                        ' Opens the medical-institution results report. The 基礎情報設定 branch below
                        ' opens the 取引 maintenance screen and sets no report title, so
                        ' SYS_REPORT_TITLE keeps its last value on that path.
                        SYS_BLACKBACK_FORM = "frm20月間実績帳票"
                        'ブラックアウト消去フォーム
                        Dim form01BACKFORM As New frm01BACKFORM
                        '
                        form01BACKFORM.ShowDialog()
                        '
                        SYS_FORM_NAME = Me.Name
                        '
                    '○基礎情報設定

                    Case "基礎情報設定"
                        '取引
                        SYS_BLACKBACK_FORM = "frm78MNT_取引"
                        'ブラックアウト消去フォーム
                        Dim form01BACKFORM As New frm01BACKFORM
                        '
                        form01BACKFORM.ShowDialog()
                        '
                        SYS_FORM_NAME = Me.Name
                        '
                End Select
                '
                JIKKOU = 0
                '
            End If
            '
        End If
        '
    End Sub
    ''' <summary>
    ''' ファンクションボタン９ｂｔｎ（暫定：発生区分）
    ''' </summary>
    Private Sub btnFKEY09_Click(sender As Object, e As EventArgs) Handles btnFKEY09.Click
        '
        btnFOCUS.Focus()
        'エラーメッセージクリア
        DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)
        '
        If btnFKEY09.Text <> "" Then
            '
            If JIKKOU <> 1 Then
                '
                JIKKOU = 1
                '
                Select Case lblMENU_TITLE.Text
                    'ログイン
                    '○メニュー
                    Case "業務選択"
                    'メニュー
                    '○月間実績管理
                    '　（暫定対応：時間帯別実績変更必要）
                    Case "月間実績管理"
                        '
                        SYS_REPORT_TITLE = "時間帯別実績"
                        ' Opens the time-band results report under the monthly menu. Compare the
                        ' register menu's F4, which uses a different screen name with a time-band
                        ' sales title.
                        SYS_BLACKBACK_FORM = "frm20月間実績帳票"
                        'ブラックアウト消去フォーム
                        Dim form01BACKFORM As New frm01BACKFORM
                        '
                        form01BACKFORM.ShowDialog()
                        '
                        SYS_FORM_NAME = Me.Name
                        '
                    '○基礎情報設定

                    Case "基礎情報設定"
                        'プリセット
                        SYS_BLACKBACK_FORM = "frm88MNT_プリセット"
                        'ブラックアウト消去フォーム
                        Dim form01BACKFORM As New frm01BACKFORM

                        ' ShowDialog blocks until the preset maintenance screen closes. The JIKKOU
                        ' guard stays at 1 for that whole time, so other function keys on this
                        ' form are ignored until it returns.
                        form01BACKFORM.ShowDialog()

                        ' Puts this form's name back into the shared SYS_FORM_NAME after the modal
                        ' screen closes.
                        SYS_FORM_NAME = Me.Name
                End Select
                '
                JIKKOU = 0
                '
            End If
            '
        End If
        '
    End Sub
    ''' <summary>
    ''' ファンクションボタン１０ｂｔｎ（暫定：発生区分）
    ''' </summary>
    Private Sub btnFKEY10_Click(sender As Object, e As EventArgs) Handles btnFKEY10.Click
        '
        btnFOCUS.Focus()
        'エラーメッセージクリア
        DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)
        '
        If btnFKEY10.Text <> "" Then
            '
            If JIKKOU <> 1 Then
                '
                JIKKOU = 1
                '
                Select Case lblMENU_TITLE.Text
                    'ログイン
                    '○メニュー
                    Case "業務選択"
                        'メニューボタン関数
                        MENU_BUTTON("基礎情報設定")
                    'メニュー
                    '○月間実績管理
                    '　（暫定対応：年齢・性別実績　変更必要）
                    Case "月間実績管理"
                        '
                        SYS_REPORT_TITLE = "年齢・性別実績"
                        ' Opens the age/gender results report. On the top menu, F10 is the only
                        ' key here that enters 基礎情報設定 through MENU_BUTTON, and it has no
                        ' M_TENP_CNT check, so the settings menu stays reachable when no stores
                        ' are registered.
                        SYS_BLACKBACK_FORM = "frm20月間実績帳票"
                        'ブラックアウト消去フォーム
                        Dim form01BACKFORM As New frm01BACKFORM
                        '
                        form01BACKFORM.ShowDialog()
                        '
                        SYS_FORM_NAME = Me.Name
                        '
                End Select
                '
                JIKKOU = 0
                '
            End If
            '
        End If
        '
    End Sub
    ''' <summary>
    ''' ファンクションボタン１１ｂｔｎ（暫定：発生区分）
    ''' </summary>
    Private Sub btnFKEY11_Click(sender As Object, e As EventArgs) Handles btnFKEY11.Click
        '
        btnFOCUS.Focus()
        'エラーメッセージクリア
        DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)
        '
        If btnFKEY11.Text <> "" Then
            '
            If JIKKOU <> 1 Then
                '
                JIKKOU = 1
                '
                Select Case lblMENU_TITLE.Text
                    'ログイン
                    '○メニュー
                    Case "業務選択"
                        'ダイアログ用のフォーム名を退避
                        SYS_FORM_NAME = Me.Name
                        '
                    '○月間実績管理
                    Case "月間実績管理"
                    '○基礎情報設定
                    Case "基礎情報設定"
                        '仕入
                        SYS_BLACKBACK_FORM = "frm79MNT_仕入"
                        'ブラックアウト消去フォーム
                        Dim form01BACKFORM As New frm01BACKFORM

                        ' Opens the purchase maintenance screen under 基礎情報設定. Under 業務選択, F11
                        ' opens nothing and only records this form's name in SYS_FORM_NAME; under
                        ' 月間実績管理 it matches an empty case.
                        form01BACKFORM.ShowDialog()

                        SYS_FORM_NAME = Me.Name
                        '
                End Select
                '
                JIKKOU = 0
                '
            End If
            '
        End If
        '
    End Sub
    ''' <summary>
    ''' ファンクションボタン１２ｂｔｎ（暫定：発生区分）
    ''' </summary>
    Private Sub btnFKEY12_Click(sender As Object, e As EventArgs) Handles btnFKEY12.Click
        '
        btnFOCUS.Focus()
        'エラーメッセージクリア
        DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)
        '
        If btnFKEY12.Text <> "" Then
            '
            If JIKKOU <> 1 Then
                '
                JIKKOU = 1
                '
                Select Case lblMENU_TITLE.Text
                    'ログイン
                    '○メニュー
                    Case "業務選択"
                    'メニュー
                    '○月間実績管理
                    Case "月間実績管理"
                        '
                        SYS_REPORT_TITLE = "年齢・性別実績"
                        ' Under 月間実績管理, F12 sets the same report title and screen name as F10, so
                        ' both keys open the age/gender report.
                        SYS_BLACKBACK_FORM = "frm20月間実績帳票"
                        'ブラックアウト消去フォーム
                        Dim form01BACKFORM As New frm01BACKFORM
                        '
                        form01BACKFORM.ShowDialog()
                        '
                        SYS_FORM_NAME = Me.Name
                        '
                    '○基礎情報設定
                    Case "基礎情報設定"
                        '店舗
                        SYS_BLACKBACK_FORM = "frm84MNT_店舗"
                        'ブラックアウト消去フォーム
                        Dim form01BACKFORM As New frm01BACKFORM

                        ' Opens the store maintenance screen. It is reached through 基礎情報設定, which
                        ' the top menu enters without the store-count check, so this screen can
                        ' open while M_TENP_CNT is 0.
                        form01BACKFORM.ShowDialog()

                        SYS_FORM_NAME = Me.Name
                End Select
                '
                JIKKOU = 0
                '
            End If
            '
        End If
        '
    End Sub
    ''' <summary>
    ''' ファンクションボタン１３ｂｔｎ（機能：操作マニュアル）
    ''' </summary>
    Private Sub btnFKEY13_Click(sender As Object, e As EventArgs) Handles btnFKEY13.Click
        '
        btnFOCUS.Focus()
        'エラーメッセージクリア
        DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)
        '
        If btnFKEY13.Text <> "" Then
            '
            If JIKKOU <> 1 Then
                '
                JIKKOU = 1
                '
                Select Case lblMENU_TITLE.Text
                    'ログイン
                    '○メニュー
                    Case "業務選択"
                        '操作マニュアルをコール
                        Dim form07 As New frm07OperationManual
                        '
                        form07.ShowDialog()
                        'フォーム名を記憶
                        SYS_FORM_NAME = Me.Name
                        '
                    '○月間実績管理
                    Case "月間実績管理"
                        '現在開発中メッセージ
                        DSP_ERROR_MSG(StatusStrip1,
                                      lblERRMSG,
                                      "現在開発中です。開発が完了するまでお待ちください。",
                                      True
                                     )
                        ' This branch leaves early after posting the in-development message, so
                        ' JIKKOU is reset here. The message stays on the status bar until the next
                        ' key press, because every handler clears it at the start.
                        JIKKOU = 0
                        Exit Sub
                        '
                    '○基礎情報設定
                    Case "基礎情報設定"
                        '仕訳基本
                        SYS_BLACKBACK_FORM = "frm80MNT_仕訳基本"
                        'ブラックアウト消去フォーム
                        Dim form01BACKFORM As New frm01BACKFORM

                        ' Under 基礎情報設定, F13 opens the journal basics maintenance screen. Under
                        ' 業務選択 it shows frm07OperationManual directly rather than through the
                        ' backdrop form, so SYS_BLACKBACK_FORM is not changed on that path.
                        form01BACKFORM.ShowDialog()

                        SYS_FORM_NAME = Me.Name

                End Select
                '
                JIKKOU = 0
                '
            End If
            '
        End If
        '
    End Sub
    ''' <summary>
    ''' ファンクションボタン１４ｂｔｎ（暫定：発生区分）
    ''' </summary>
    Private Sub btnFKEY14_Click(sender As Object, e As EventArgs) Handles btnFKEY14.Click
        '
        btnFOCUS.Focus()
        'エラーメッセージクリア
        DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)
        '
        If btnFKEY14.Text <> "" Then
            '
            If JIKKOU <> 1 Then
                '
                JIKKOU = 1
                '
                Select Case lblMENU_TITLE.Text
                    'ログイン
                    '○メニュー
                    Case "業務選択"
                        '操作マニュアルをコール
                        Dim form07 As New frm07OperationManual
                        '
                        form07.ShowDialog()
                        'フォーム名を記憶
                        SYS_FORM_NAME = Me.Name
                    'メニュー
                    'レジ点検・精算
                    '○基礎情報設定
                    Case "レジ点検・精算", "基礎情報設定"
                    ' F14 opens the operation manual only from 業務選択, as F13 does. Under レジ点検・精算,
                    ' 基礎情報設定 and any other title the cases are empty, so the key only clears the
                    ' status bar and briefly sets the guard.
                    Case Else
                End Select
                '
                JIKKOU = 0
                '
            End If
            '
        End If
        '
    End Sub
    ''' <summary>
    ''' ファンクションボタン１５ｂｔｎ（暫定：発生区分）
    ''' </summary>
    Private Sub btnFKEY15_Click(sender As Object, e As EventArgs) Handles btnFKEY15.Click
        '
        btnFOCUS.Focus()
        'エラーメッセージクリア
        DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)
        '
        If btnFKEY15.Text <> "" Then
            '
            If JIKKOU <> 1 Then
                '
                JIKKOU = 1
                '
                Select Case lblMENU_TITLE.Text
                    'ログイン
                    '○メニュー
                    Case "業務選択"
                        '操作マニュアルをコール
                        Dim form07 As New frm07OperationManual
                        '
                        form07.ShowDialog()
                        'フォーム名を記憶
                        SYS_FORM_NAME = Me.Name
                    'メニュー
                    'レジ点検・精算
                    '○基礎情報設定
                    Case "レジ点検・精算", "基礎情報設定"
                    ' F15 behaves the same as F14: it opens the manual on the top menu and does
                    ' nothing for every other menu title.
                    Case Else
                End Select
                '
                JIKKOU = 0
                '
            End If
            '
        End If
        '
    End Sub
    ''' <summary>
    ''' ファンクションボタン１６ｂｔｎ（暫定：発生区分）
    ''' </summary>
    Private Sub btnFKEY16_Click(sender As Object, e As EventArgs) Handles btnFKEY16.Click
        '
        btnFOCUS.Focus()
        'エラーメッセージクリア
        DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)
        '
        If btnFKEY16.Text <> "" Then
            '
            If SYS_TANTOU.D0010 = 0 Then
                '
                SPKBEEP(4)
                '
                DSP_ERROR_MSG(StatusStrip1,
                              lblERRMSG,
                              "操作停止中です。操作開始を行ってください。",
                              True
                             )
                ' When SYS_TANTOU.D0010 is 0, the key is refused with SPKBEEP(4) and a message
                ' asking the user to start operation. This exit comes before JIKKOU is set, so
                ' there is no guard to release.
                Exit Sub
                '
            End If
            '
            If JIKKOU <> 1 Then
                '
                JIKKOU = 1
                '
                Select Case lblMENU_TITLE.Text
                    'ログイン
                    '○メニュー
                    Case "業務選択"
                        '操作マニュアルをコール
                        Dim form07 As New frm07OperationManual
                        '
                        form07.ShowDialog()
                        'フォーム名を記憶
                        SYS_FORM_NAME = Me.Name
                    'メニュー
                    'レジ点検・精算
                    Case "レジ点検・精算"

                    ' Once the D0010 check passes, F16 acts only on 業務選択, where it opens the
                    ' operation manual; レジ点検・精算 and all other titles fall into empty cases.
                    Case Else
                End Select
                '
                JIKKOU = 0
                '
            End If
            '
        End If
        '
    End Sub
    ''' <summary>
    ''' ファンクションボタン１７ｂｔｎ（暫定：発生区分）
    ''' </summary>
    Private Sub btnFKEY17_Click(sender As Object, e As EventArgs) Handles btnFKEY17.Click
        '
        btnFOCUS.Focus()
        'エラーメッセージクリア
        DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)
        '
        If btnFKEY17.Text <> "" Then
            '
            If SYS_TANTOU.D0010 = 0 Then
                '
                SPKBEEP(4)
                '
                DSP_ERROR_MSG(StatusStrip1,
                              lblERRMSG,
                              "操作停止中です。操作開始を行ってください。",
                              True
                             )
                ' This is the same operation-state check as F16. It sits ahead of the JIKKOU
                ' guard, so a refused press never changes the flag.
                Exit Sub
                '
            End If
            '
            If JIKKOU <> 1 Then
                '
                JIKKOU = 1
                '
                Select Case lblMENU_TITLE.Text
                    'ログイン
                    '○メニュー
                    Case "業務選択"
                        '操作マニュアルをコール
                        Dim form07 As New frm07OperationManual
                        '
                        form07.ShowDialog()
                        'フォーム名を記憶
                        SYS_FORM_NAME = Me.Name
                    ' ユーザー情報 and 基礎情報設定 are listed explicitly but, like Case Else, run nothing;
                    ' only the top menu gets the manual.
                    Case "ユーザー情報", "基礎情報設定"

                    Case Else
                End Select
                '
                JIKKOU = 0
                '
            End If
            '
        End If
        '
    End Sub
    ''' <summary>
    ''' ファンクションボタン１８ｂｔｎ（機能実装不可）
    ''' </summary>
    Private Sub btnFKEY18_Click(sender As Object, e As EventArgs)
        '
        btnFOCUS.Focus()
        'エラーメッセージクリア
        DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)
        '
        If btnFKEY18.Text <> "" Then
        End If
        '
    End Sub
    ''' <summary>
    ''' ESCボタン
    ''' </summary>
    Private Sub btnESC_Click(sender As Object, e As EventArgs) Handles btnESC.Click
        '
        btnFOCUS.Focus()
        'エラーメッセージクリア
        DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)
        '
        If JIKKOU <> 1 Then
            '
            JIKKOU = 1
            '
            Select Case lblMENU_TITLE.Text
                'ログイン
                '○メニュー
                Case "業務選択"
                    '
                    frm92KAKUNIN_DEFAULT = "NO"
                    ' This is the exit confirmation on the top menu. The dialog's default is
                    ' preset to NO together with the title and message lines, all in shared frm92
                    ' fields.
                    frm92KAKUNIN_TITLE = "終了確認"
                    frm92KAKUNIN_MSG1 = "ＯＮＰＨＲを終了します。"
                    frm92KAKUNIN_MSG2 = "よろしいですか？"
                    frm92KAKUNIN_MSG3 = ""
                    ' The confirmation is shown through the backdrop form by name, like the other
                    ' screens. Its answer comes back in the shared frm92KAKUNIN_STS, which is read
                    ' after ShowDialog returns.
                    SYS_BLACKBACK_FORM = "frm92KAKUNIN"
                    '
                    Dim form92KAKUNIN As New frm01BACKFORM
                    '
                    form92KAKUNIN.ShowDialog()
                    '
                    SYS_FORM_NAME = Me.Name
                    '
                    If frm92KAKUNIN_STS = "YES" Then
                        'オンレジ終了イベントログ作成
                        TraceOut("ＯＮレジ終了", 0)
                        ' Only an answer of exactly YES closes the form, after the exit event is
                        ' written with TraceOut; any other value stays on the top menu. On any
                        ' other menu title, Escape goes back to 業務選択 through MENU_BUTTON instead.
                        Me.Close()
                    End If

                    '
                'メニュー
                Case Else
                    'メニューを起動
                    MENU_BUTTON("業務選択")
                    '
            End Select
            '
            JIKKOU = 0
            '
        End If
        '
    End Sub
End Class
