' Runs the terms-of-use page of the installer: Next stays disabled until the user has opened the
' terms, from either the picture or the link, and then ticks the agreement box. Opening the terms
' sets KIYAKU_READ, and the checkbox handler checks it before enabling Next. Next opens the
' install-location dialog, and this form closes if SYS_END is "END" when that dialog returns.
' GAMEN_EDIT switches on the shared SYS_PAGE value to redraw the page, show confirmation dialogs
' and advance SYS_PAGE.
Option Compare Text

Public Class frm02PAGE2
    ''' <summary>
    ''' 利用規約既読フラグ
    ''' </summary>
    ''' <remarks></remarks>
    Dim KIYAKU_READ As Integer = 0

    ''' <summary>
    ''' フォームロードイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frm02PAGE2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        btnFOCUS.Top = 500

        ' Only chkKIYAKU_CheckedChanged enables Next, and only after the terms have been opened.
        btnNEXT.Enabled = False

        lblERRMSG.Visible = False

        Me.ActiveControl = btnFOCUS

    End Sub

    ''' <summary>
    ''' インストールを中止するボタンがクリックされた
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnBACK_Click(sender As Object, e As EventArgs) Handles btnBACK.Click
        '終了
        Me.Close()

    End Sub

    ''' <summary>
    ''' 利用規約に同意チェックボックスの変更通知
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkKIYAKU_CheckedChanged(sender As Object, e As EventArgs) Handles chkKIYAKU.CheckedChanged

        ' The error is hidden first so it stays visible only when the terms are unread. When
        ' unread, clearing the box re-raises this event, which shows the error and sets False
        ' again. The value no longer changes, so the recursion stops there.
        lblERRMSG.Visible = False
        '利用規約既読チェック
        If KIYAKU_READ = 0 Then
            'エラーメッセージを表示
            lblERRMSG.Visible = True

            'チェックボックスをOFFにする
            chkKIYAKU.Checked = False

        Else
            ' Once the terms are read, Next simply follows the checkbox state.
            If chkKIYAKU.Checked = True Then
                btnNEXT.Enabled = True

            Else
                btnNEXT.Enabled = False

            End If

        End If

    End Sub

    ''' <summary>
    ''' 契約書イメージボタンクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub picKIYAKU_Click(sender As Object, e As EventArgs) Handles picKIYAKU.Click
        ' ShowDialog blocks until the terms form closes, so the read flag is set only after it
        ' returns; opening and closing it is enough.
        Dim frm30KIYAKU As New frm30KIYAKU

        frm30KIYAKU.ShowDialog()

        lblERRMSG.Visible = False

        '利用規約を読んだ
        KIYAKU_READ = 1

    End Sub

    ''' <summary>
    ''' 契約書テキストボタンクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lblKIYAKU_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblKIYAKU.LinkClicked
        ' Does the same as picKIYAKU_Click, so either entry point counts as reading the terms.
        Dim frm30KIYAKU As New frm30KIYAKU

        frm30KIYAKU.ShowDialog()

        lblERRMSG.Visible = False

        '利用規約を読んだ
        KIYAKU_READ = 1

    End Sub

    ''' <summary>
    ''' 次へボタンクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnNEXT_Click(sender As Object, e As EventArgs) Handles btnNEXT.Click
        Dim frm05BASYO As New frm05BASYO

        'インストール先選択画面へ
        frm05BASYO.ShowDialog()

        ' SYS_END is shared state read after the dialog closes. "END" (case-insensitive under
        ' Option Compare Text) closes this page as well; any other value returns the user here.
        If SYS_END = "END" Then
            '終了
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' 画面制御
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GAMEN_EDIT()

        ' Cases 4 and 5 always advance SYS_PAGE and case 3 may, so repeated calls walk 3→4→5→6,
        ' and case 6 closes the form.
        Select Case SYS_PAGE
            Case 1
                '中断
                frm20_MSG = "インストールを中断しますか？"

                '背景にするフォーム
                SYS_BLACKBACK_FORM = "frm20MSGBOX"

                ' The message and background form name go through shared fields set before the
                ' dialog, and the answer comes back in frm20_RET.
                Dim frm20 As New frm01BACKFORM

                '背景画面
                frm20.ShowDialog()

                ' Only "YES" closes; any other answer leaves the page open.
                If frm20_RET = "YES" Then
                    Me.Close()

                End If


            Case 2
                lblMSG.Text = ""
                lblMSG.Text = lblMSG.Text & "　インストールを開始する前に、利用規約の条件を十分にご確認下" & Chr(13) & Chr(10)
                lblMSG.Text = lblMSG.Text & "さい。　「利用規約に同意する」をチェックして、インストールを" & Chr(13) & Chr(10)
                lblMSG.Text = lblMSG.Text & "開始されますと、あなたはこの利用規約に同意したことになります。" & Chr(13) & Chr(10)
                lblMSG.Text = lblMSG.Text & "　あなたがこの契約の条件に同意できない場合は、本ソフトウェア" & Chr(13) & Chr(10)
                lblMSG.Text = lblMSG.Text & "をインストールすることはできません。"

                btnNEXT.Enabled = False

                ' Clearing the box makes the user tick it again, but KIYAKU_READ is kept, so no
                ' second reading is required.
                chkKIYAKU.Checked = False
                chkKIYAKU.Visible = True
                picKIYAKU.Visible = True
                lblKIYAKU.Visible = True

            Case 3
                SYS_PATH_FORM = ""

                '確認メッセージ
                Dim frm10MEISAI As New frm10MEISAI

                frm10MEISAI.ShowDialog()

                ' SYS_PAGE stays 3 unless the confirmation dialog sets SYS_ACCESS_INST to "OK".
                If SYS_ACCESS_INST = "OK" Then
                    SYS_PAGE = 4
                    btnNEXT.Text = "ｲﾝｽﾄｰﾙ"

                End If


            Case 4
                lblTITLE.Text = "薬局チェーン店管理システム【ZALVITIA】インストール完了"

                lblMSG.Text = ""
                lblMSG.Text = lblMSG.Text & "スタートメニューに【ZALVITIA】を追加しました。" & Chr(13) & Chr(10)
                lblMSG.Text = lblMSG.Text & "操作マニュアルをご覧頂いたうえでご使用ください。"

                ' Hides the agreement controls and the cancel button, so the only action left is
                ' finishing.
                chkKIYAKU.Visible = False
                picKIYAKU.Visible = False
                lblKIYAKU.Visible = False
                btnBACK.Visible = False

                SYS_PAGE = 5
                btnNEXT.Text = "終　了"


            ' Shows the same completion text as case 4 but advances to 6, so the next call closes
            ' the form.
            Case 5
                lblTITLE.Text = "薬局チェーン店管理システム【ZALVITIA】インストール完了"

                lblMSG.Text = ""
                lblMSG.Text = lblMSG.Text & "スタートメニューに【ZALVITIA】を追加しました。" & Chr(13) & Chr(10)
                lblMSG.Text = lblMSG.Text & "操作マニュアルをご覧頂いたうえでご使用ください。"

                chkKIYAKU.Visible = False
                picKIYAKU.Visible = False
                lblKIYAKU.Visible = False
                btnBACK.Visible = False

                SYS_PAGE = 6
                btnNEXT.Text = "終　了"

            Case 6
                Me.Close()

        End Select

    End Sub

    Private Sub lblTITLE_Click(sender As Object, e As EventArgs) Handles lblTITLE.Click

    End Sub
End Class
