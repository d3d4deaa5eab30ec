''' <summary>
''' Maintains a list of code-and-name records in a ListView, with a detail panel for adding,
''' changing or deleting one record at a time. On load it clears the screen, fills the list from
''' M_BSKB_TB after M_BSKB_GETALL succeeds, and waits for a code. The show step looks the code up
''' with M_BSKB_GET and opens the panel in new or change mode. Update and delete go through
''' M_BSKB_INS, M_BSKB_UPD or M_BSKB_DEL, call M_MSTUPD_UPD, then reload the list and clear the
''' screen. The mode passes between steps only as the text of lblUPDKBN.
''' </summary>
Public Class frm72MNT_部門集計区分

    '-------------------------------------------------------------------------------
    '　処 理 名 ： フォームロード
    '-------------------------------------------------------------------------------
    Private Sub frm72MNT_部門集計区分_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try
            Call TraceOut("【" & Me.Name & "】開始", 0)
            '(起動元フォーム名の設定)
            SYS_FORM_NAME_SAV2 = SYS_FORM_NAME
            ' The previous value is copied first so FormClosing can put it back; swapping these
            ' two lines would lose the caller's name.
            SYS_FORM_NAME = Me.Name

            '前面表示設定
            If M_SYSF_TB(15).PARA1 = "1" Then
                Me.TopMost = True
            End If

            'エラークリア
            Call DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)

            '画面クリア処理
            Call GAMEN_CLEAR()

            '一覧データ取得
            If M_BSKB_GETALL() Then
                '一覧データ表示
                Call ICHIRAN_HYOUJI()
            End If
            ' Reached even when M_BSKB_GETALL returns False; the list is then left empty, and the
            ' user can still type a code.
            Me.ActiveControl = txtCODE

        Catch ex As Exception
            Call ERROR_MESSAGE(Me.Name, "frm72MNT_部門集計区分_Load", ex.Message)
        End Try

    End Sub

    '-------------------------------------------------------------------------------
    '　処 理 名 ： フォーム終了処理  
    '-------------------------------------------------------------------------------
    Private Sub frm72MNT_部門集計区分_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' Restores the name saved in Load. Escape and the close button both end in Me.Close, so
        ' this handler runs for them too.
        Call TraceOut("【" & Me.Name & "】終了", 0)
        '(起動元フォーム名の設定を元に戻す)
        SYS_FORM_NAME = SYS_FORM_NAME_SAV2

    End Sub

    '-------------------------------------------------------------------------------
    '　処 理 名 ： キープレス
    '-------------------------------------------------------------------------------
    Private Sub frm72MNT_部門集計区分_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        ' Shortcut keys call the button handlers directly, so each key goes through the same
        ' checks as a click.
        Select Case e.KeyData
            Case Keys.Escape    '閉じる（ESC）
                ' Escape works in two levels: with the panel open it only cancels back to code
                ' entry, and a second Escape closes the form.
                If Panel1.Visible = True Then
                    Call btnCANCEL_Click(sender, e)
                Else
                    Call btnCLOSE_Click(sender, e)
                End If
            ' The show step makes the delete button visible only for an existing record, so F9
            ' deletes only in change mode.
            Case Keys.F9    '行削除(F9)
                If btnDELETE.Visible = True Then
                    Call btnDELETE_Click(sender, e)
                End If
            Case Keys.Add     '行追加(+)
                Call btnUPDATE_Click(sender, e)
            Case Keys.F12     ' 更新（F12）
                Call btnUPDATE_Click(sender, e)
        End Select

    End Sub


    '-------------------------------------------------------------------------------
    '　処 理 名 ： 画面クリア
    '-------------------------------------------------------------------------------
    Private Sub GAMEN_CLEAR()

        ' Returns the screen to code entry: the code box becomes editable again, and the show and
        ' close buttons hidden by the show step come back.
        txtCODE.ReadOnly = False        'コード
        btnHYOJI.Visible = True         '表示
        btnCLOSE.Visible = True         '閉じる
        txtCODE.Text = ""               'コード
        txtCODE.Focus()
        ' The update handler picks insert or update from this label's text, so clearing it resets
        ' the mode.
        lblUPDKBN.Text = ""             '処理区分
        lblUPDKBN.Visible = False       '処理区分
        txtNAME.Text = ""               '部門集計区分名
        btnDELETE.Visible = False       '●削除ボタン
        ' Hiding the panel means the next Escape closes the form instead of cancelling.
        Panel1.Visible = False          'パネル（詳細）

        'エラーメッセージクリア
        Call DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)
    End Sub

    '-------------------------------------------------------------------------------
    '　処 理 名 ： 一覧表示
    '-------------------------------------------------------------------------------
    Private Sub ICHIRAN_HYOUJI()

        '行選択
        lvwICHIRAN.FullRowSelect = True
        ' The list is rebuilt from scratch so that row N is always M_BSKB_TB(N), for N from 0 to
        ' M_BSKB_CNT - 1.
        lvwICHIRAN.Items.Clear()

        '部門集計区分マスタ一覧表示
        For I As Integer = 0 To M_BSKB_CNT - 1
            ' Each row has three columns: an empty first column, the code D0010 as text, and the
            ' name D0020.
            lvwICHIRAN.Items.Add(New ListViewItem(New String() {New String(CType("", Char())),
                                                                New String(CType(CStr(M_BSKB_TB(I).D0010), Char())),
                                                                New String(CType(M_BSKB_TB(I).D0020, Char()))
            }))
        Next

    End Sub

    '-------------------------------------------------------------------------------
    '　処 理 名 ： 表示ボタン処理
    '-------------------------------------------------------------------------------
    Private Sub btnHYOJI_Click(sender As Object, e As EventArgs) Handles btnHYOJI.Click

        Try
            'エラーメッセージクリア
            Call DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)

            ' Each failed check beeps with SPKBEEP(4), shows its message in the status strip and
            ' returns focus to the code box, with the panel still closed.
            If txtCODE.Text = "" Then
                Call SPKBEEP(4)
                Call DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "部門集計区分が未入力です。", True)
                txtCODE.Focus()
                Exit Sub
            End If

            ' A code whose value is zero is rejected, so "0" and "000" both stop here.
            If CLng(txtCODE.Text) = 0 Then
                Call SPKBEEP(4)
                Call DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "部門集計区分が不正です。", True)
                txtCODE.Focus()
                Exit Sub
            End If

            Cursor = Cursors.WaitCursor

            ' The code is locked and the show and close buttons are hidden while the panel is
            ' open; GAMEN_CLEAR undoes this.
            txtCODE.ReadOnly = True
            btnHYOJI.Visible = False
            btnCLOSE.Visible = False

            '部門集計区分マスタ取得
            If M_BSKB_GET(CInt(txtCODE.Text)) = False Then
                ' No record exists for the code, so the panel opens in new mode. btnUPDATE_Click
                ' matches this exact label text to choose insert.
                lblUPDKBN.Text = "新規登録"
                lblUPDKBN.Visible = True
                txtNAME.Text = ""
                btnUPDATE.Image = btnTSUIKA.Image
                btnDELETE.Visible = False       '●削除ボタン
            Else
                ' A record exists, so the name is read from M_BSKB after M_BSKB_GET succeeds. The
                ' update button takes the change image and delete is offered.
                lblUPDKBN.Text = "変更"
                lblUPDKBN.Visible = True
                txtNAME.Text = M_BSKB.D0020
                btnUPDATE.Image = btnHENKO.Image
                btnDELETE.Visible = True        '●削除ボタン

            End If
            Panel1.Visible = True           'パネル（詳細）
            Cursor = Cursors.Default
            txtNAME.Focus()

        Catch ex As Exception
            Cursor = Cursors.Default
            Call ERROR_MESSAGE(Me.Name, "btnHYOJI_Click", ex.Message)
        End Try

    End Sub

    '-------------------------------------------------------------------------------
    '　処 理 名 ： 一覧クリック処理
    '-------------------------------------------------------------------------------
    Private Sub lvwICHIRAN_Click(sender As Object, e As EventArgs) Handles lvwICHIRAN.Click

        Try
            ' A click that leaves no row selected does nothing.
            If lvwICHIRAN.SelectedItems.Count = 0 Then
                Exit Sub
            End If

            ' The row index is used directly on M_BSKB_TB; this holds because ICHIRAN_HYOUJI adds
            ' the rows in array order.
            Dim idx As Integer = lvwICHIRAN.SelectedItems.Item(0).Index
            txtCODE.Text = CStr(M_BSKB_TB(idx).D0010)

            If txtCODE.Text = "" Then
                Exit Sub
            End If

            ' Reuses the show step, so a clicked row is checked and opened exactly as if its code
            ' were typed and Enter pressed.
            btnHYOJI_Click(sender, e)

        Catch ex As Exception
            Call ERROR_MESSAGE(Me.Name, "lvwICHIRAN_KeyPress", ex.Message)
        End Try


    End Sub

    '-------------------------------------------------------------------------------
    '　処 理 名 ： キープレス
    '-------------------------------------------------------------------------------
    Private Sub txtCODE_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCODE.KeyPress

        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            Call btnHYOJI_Click(sender, e)
        Else
            ' Only digits and Backspace get through. Keys.D0 to Keys.D9 have the character codes
            ' of '0' to '9', so typing 'A' or '-' is swallowed.
            If ((e.KeyChar >= Chr(Keys.D0)) And (e.KeyChar <= Chr(Keys.D9))) =
            False And e.KeyChar <> vbBack Then
                e.Handled = True
            End If
        End If

    End Sub

    '-------------------------------------------------------------------------------
    '　処 理 名 ： キープレス
    '-------------------------------------------------------------------------------
    Private Sub txtNAME_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNAME.KeyPress

        ' Enter only moves focus to the update button; the save itself still needs that button.
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            btnUPDATE.Focus()
        Else
            ' Commas and double quotes are swallowed, so they cannot be typed into the name.
            If e.KeyChar = "," Or
            e.KeyChar = """" Then
                e.Handled = True
            End If
        End If

    End Sub

    '-------------------------------------------------------------------------------
    '　処 理 名 ： 更新ボタン処理
    '-------------------------------------------------------------------------------
    Private Sub btnUPDATE_Click(sender As Object, e As EventArgs) Handles btnUPDATE.Click

        ' Trim makes a name of only spaces count as empty; for example, "   " is rejected.
        If Trim(txtNAME.Text) = "" Then
            Call SPKBEEP(4)
            Call DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "部門集計区分名が未入力です。", True)
            Exit Sub
        End If

        ' The values are placed in the shared M_BSKB structure just before the insert or update
        ' call, neither of which takes arguments.
        M_BSKB.D0010 = CInt(txtCODE.Text)         'コード
        M_BSKB.D0020 = txtNAME.Text               '名称

        ' Any other label text, including an empty label, takes the update branch.
        If lblUPDKBN.Text = "新規登録" Then
            '部門集計区分マスタ追加
            If M_BSKB_INS() = False Then
                Call SPKBEEP(4)
                Call DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "部門集計区分の登録に失敗しました。", True)
                Exit Sub
            End If
        Else
            '部門集計区分マスタ更新
            If M_BSKB_UPD() = False Then
                Call SPKBEEP(4)
                Call DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "部門集計区分の更新に失敗しました。", True)
                Exit Sub
            End If

        End If

        ' Reached only after a successful insert or update, because both failure branches exit. If
        ' the reload that follows fails, the list and the panel are left as they are.
        Call M_MSTUPD_UPD("updbumn")

        'データ取得
        If M_BSKB_GETALL() Then
            '一覧データ表示
            Call ICHIRAN_HYOUJI()

            '画面クリア
            Call GAMEN_CLEAR()
        End If

    End Sub

    '-------------------------------------------------------------------------------
    '　処 理 名 ： 削除ボタン処理
    '-------------------------------------------------------------------------------
    Private Sub btnDELETE_Click(sender As Object, e As EventArgs) Handles btnDELETE.Click

        'このデータを削除しますか？
        frm92KAKUNIN_DEFAULT = "NO"
        frm92KAKUNIN_TITLE = "確認"
        frm92KAKUNIN_MSG1 = "この部門集計区分を削除しますか？"
        frm92KAKUNIN_MSG2 = ""
        ' The confirmation dialog works through shared variables. The texts and the "NO" default
        ' are set here, SYS_BLACKBACK_FORM names the dialog, and the answer comes back in
        ' frm92KAKUNIN_STS.
        SYS_BLACKBACK_FORM = "frm92KAKUNIN"
        Dim objFrmBackForm As New frm01BACKFORM
        ' ShowDialog blocks until the dialog closes, so frm92KAKUNIN_STS has been set before it is
        ' read.
        objFrmBackForm.ShowDialog()
        objFrmBackForm.Dispose()

        ' Only an explicit "YES" deletes the record.
        If frm92KAKUNIN_STS = "YES" Then

            ' The code comes from the locked code box, which matches the record shown in the
            ' panel.
            M_BSKB.D0010 = CInt(txtCODE.Text)         'コード

            '部門集計区分マスタ削除
            If M_BSKB_DEL() Then
                ' Follows the same refresh order as after an update: M_MSTUPD_UPD, reload, redraw
                ' the list, then clear the screen.
                Call M_MSTUPD_UPD("updbumn")
                'データ取得
                If M_BSKB_GETALL() Then
                    '一覧データ表示
                    Call ICHIRAN_HYOUJI()

                    '画面クリア
                    Call GAMEN_CLEAR()
                End If
            Else
                ' On failure the panel stays open with the record still shown, so the user can try
                ' again or cancel.
                Call SPKBEEP(4)
                Call DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "部門集計区分の削除に失敗しました。", True)
            End If
        End If

    End Sub

    '-------------------------------------------------------------------------------
    '　処 理 名 ： キャンセルボタン処理
    '-------------------------------------------------------------------------------
    Private Sub btnCANCEL_Click(sender As Object, e As EventArgs) Handles btnCANCEL.Click
        ' Discards any edits; the list is not reloaded because nothing was written.
        Call GAMEN_CLEAR()
    End Sub


    '-------------------------------------------------------------------------------
    '　処 理 名 ： 終了ボタン処理
    '-------------------------------------------------------------------------------
    Private Sub btnCLOSE_Click(sender As Object, e As EventArgs) Handles btnCLOSE.Click
        ' Closing raises FormClosing, which restores SYS_FORM_NAME.
        Me.Close()
    End Sub

    '-------------------------------------------------------------------------------
    '　処 理 名 ： ヘルプ表示ボタン処理
    '-------------------------------------------------------------------------------
    Private Sub picHELP_Click(sender As Object, e As EventArgs) Handles picHELP.Click

    End Sub
End Class
