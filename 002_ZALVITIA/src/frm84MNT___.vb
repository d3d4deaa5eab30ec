' A Windows Forms maintenance screen for store records. On load it fetches every store into the
' shared table M_TENP_TB and lists them. Typing a code or clicking a row looks the store up with
' M_TENP_GET and opens the edit panel in either new-entry or edit mode. The update button checks
' the name, the user ID and the password against the user record fetched by M_ONREGIUSR_GET,
' inserts or updates the store, flags the store master as changed and reloads the list. Delete
' follows the same reload path after a confirmation dialog.
Option Explicit On

''' <summary>
''' SELIDX holds the index of the highlighted list row, or -1 when none. It indexes both lvwICHIRAN
''' and M_TENP_TB, so it is only valid while the two keep the same order and count.
''' </summary>
Public Class frm84MNT_店舗
    '----- 選択位置（リストビュー) -----
    Dim SELIDX As Integer

    Private Sub frm84MNT_店舗_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            TraceOut("【" & Me.Name & "】開始", 0)

            ' The previous form name is saved before SYS_FORM_NAME is overwritten, so
            ' ME_FormClosing can put it back when this screen closes.
            SYS_FORM_NAME_SAV2 = SYS_FORM_NAME
            SYS_FORM_NAME = Me.Name

            ' CHABKBN 1 and 2 each choose a caption, and any other value leaves lblMSG unchanged.
            Select Case M_CHAIN.CHABKBN
                Case 1
                    lblMSG.Text = "ONレジ 接続情報"
                Case 2
                    lblMSG.Text = "KPOS 接続情報"
                Case Else

            End Select


            ' SELIDX is reset before GAMEN_CLEAR, so the clear does not try to recolour a row in a
            ' list that is still empty.
            SELIDX = -1
            DSP_ERROR_MSG(Me.StatusStrip1, Me.lblERRMSG, "", True)
            GAMEN_CLEAR()

            ' Panel2 is shown only when the chain code is positive.
            If M_CHAIN.CHACODE > 0 Then
                Panel2.Visible = True
            Else
                Panel2.Visible = False
            End If

            ' The list is filled only when the fetch succeeds, otherwise it stays empty.
            If M_TENP_GETALL(0) Then '---------------------------- 2014/02/15 引数追加
                ICHIRAN_HYOUJI()
            End If

            Me.ActiveControl = Me.txtCODE

            ' An empty ContextMenu replaces the code box's default right-click edit menu.
            txtCODE.ContextMenu = New ContextMenu   'コンテキスト破棄
            ToolTip1.SetToolTip(Me.txtNAME, "")

        Catch ex As Exception
            ERROR_MESSAGE(Me.Name, "frm84MNT_関連店舗_Load", ex.Message)
        End Try

    End Sub

    Private Sub ME_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        TraceOut("【" & Me.Name & "】終了", 0)

        ' This restores the name saved in the Load handler.
        SYS_FORM_NAME = SYS_FORM_NAME_SAV2

    End Sub

    '----- KeyDown -----
    Private Sub frm41ARIDAKA_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Escape cancels while the edit panel is open and closes the form otherwise. F9 deletes
        ' only when btnDELETE is visible, which happens only after an existing store is loaded.
        ' Add or F12 with the panel hidden stops at the empty-name check in btnUPDATE_Click.
        Select Case e.KeyData
            Case Keys.Escape
                If Panel1.Visible Then
                    btnCANCEL_Click(sender, e)
                Else
                    btnCLOSE_Click(sender, e)
                End If

            Case Keys.F9
                If btnDELETE.Visible Then btnDELETE_Click(sender, e)

            Case Keys.Add, Keys.F12
                btnUPDATE_Click(sender, e)

        End Select

    End Sub


    Private Sub GAMEN_CLEAR()
        ' The bounds check skips the recolour when SELIDX is -1 or out of range after a reload.
        ' SELIDX itself is not reset here.
        If SELIDX > -1 AndAlso SELIDX < M_TENP_CNT Then
            lvwICHIRAN.Items(SELIDX).BackColor = System.Drawing.Color.White
        End If

        ' Only the code box and the name box are cleared here. btnHYOJI_Click sets or blanks the
        ' other fields each time it opens the panel.
        Me.txtCODE.ReadOnly = False
        Me.btnHYOJI.Visible = True
        Me.txtCODE.Text = ""
        Me.txtCODE.Focus()

        Me.lblUPDKBN.Text = ""
        Me.lblUPDKBN.Visible = False

        Me.txtNAME.Text = ""
        Me.btnDELETE.Visible = False

        Me.Panel1.Visible = False

        DSP_ERROR_MSG(Me.StatusStrip1, Me.lblERRMSG, "", True)

    End Sub


    Private Sub ICHIRAN_HYOUJI()
        Dim I As Integer

        lvwICHIRAN.FullRowSelect = True
        lvwICHIRAN.Items.Clear()

        ' Rows are added in table order with an empty first column, so a row index equals its
        ' index in M_TENP_TB, which lvwICHIRAN_Click relies on.
        For I = 0 To M_TENP_CNT - 1
            lvwICHIRAN.Items.Add(New ListViewItem(New String() {New String(""), _
                                                                New String(CStr(M_TENP_TB(I).D0010)), _
                                                                New String(M_TENP_TB(I).D0020)}))
        Next

    End Sub

    Private Sub btnHYOJI_Click(sender As Object, e As EventArgs) Handles btnHYOJI.Click
        Dim useridsav As Integer

        Try
            DSP_ERROR_MSG(Me.StatusStrip1, Me.lblERRMSG, "", True)

            ' Empty and zero codes are rejected. For example "00" passes the empty check, but CLng
            ' gives 0, so it is refused.
            If txtCODE.Text = "" Then
                SPKBEEP(4)
                DSP_ERROR_MSG(Me.StatusStrip1, Me.lblERRMSG, "店舗コードが未入力です。", True)
                txtCODE.Focus()
                Exit Sub
            End If

            If CLng(txtCODE.Text) = 0 Then
                SPKBEEP(4)
                DSP_ERROR_MSG(Me.StatusStrip1, Me.lblERRMSG, "店舗コードが不正です。", True)
                txtCODE.Focus()
                Exit Sub
            End If

            ' The code is locked and the lookup button is hidden while editing, so the key saved
            ' later is the one looked up. GAMEN_CLEAR unlocks both.
            txtCODE.ReadOnly = True
            btnHYOJI.Visible = False

            Panel1.Visible = True

            'データが無い場合･･･
            If Not M_TENP_GET(CInt(txtCODE.Text)) Then
                ' A missing store switches to new-entry mode. The label text "新規登録" is what later
                ' makes btnUPDATE_Click insert instead of update.
                lblUPDKBN.Text = "新規登録"
                lblUPDKBN.Visible = True
                txtNAME.Text = ""
                txtRYAK.Text = ""
                txtUSERID.Text = ""
                lblUSERNAME.Text = ""
                txtPASSWORD.Text = ""
                txtHAISIN.Text = ""
                txtDISP.Text = ""
                Me.btnUPDATE.Image = btnTSUIKA.Image
                btnDELETE.Visible = False

            Else
                ' Every row is recoloured: the matching row turns pink and the rest turn white.
                ' SELIDX ends at the match, or at -1 if the code is absent from the list.
                SELIDX = -1
                For I As Integer = 0 To M_TENP_CNT - 1
                    If M_TENP_TB(I).D0010 = CDbl(txtCODE.Text) Then
                        lvwICHIRAN.Items(I).BackColor = System.Drawing.Color.LightPink
                        SELIDX = I
                    Else
                        lvwICHIRAN.Items(I).BackColor = System.Drawing.Color.White
                    End If
                Next

                lblUPDKBN.Text = "変更"
                lblUPDKBN.Visible = True

                txtNAME.Text = M_TENP.D0020
                txtRYAK.Text = M_TENP.D0030
                ' Stored IDs from 1 to 9999 are shown with 10000 added, so a stored 123 appears as
                ' 10123. This matches the offset removed on update. A stored 0 leaves the box empty.
                If M_TENP.D0040 = 0 Then
                    txtUSERID.Text = ""
                ElseIf M_TENP.D0040 < 10000 Then
                    txtUSERID.Text = M_TENP.D0040 + 10000
                Else
                    txtUSERID.Text = M_TENP.D0040
                End If
                lblUSERNAME.Text = ""
                txtPASSWORD.Text = ""

                ' The 10001–19999 offset is removed before the user lookup. A stored 10123 is
                ' looked up as 123, while 20500 is used as is.
                useridsav = M_TENP.D0040
                If M_TENP.D0040 > 10000 And M_TENP.D0040 < 20000 Then
                    useridsav = M_TENP.D0040 - 10000
                End If
                txtHAISIN.Text = ""
                ' When the user exists, its name and delivery flag are shown. Otherwise both stay
                ' blank.
                If M_ONREGIUSR_GET("USERID", CStr(useridsav)) Then
                    lblUSERNAME.Text = M_ONPOSUSR.USERNAME
                    txtHAISIN.Text = M_ONPOSUSR.NETLINE
                End If


                txtDISP.Text = M_TENP.D0050

                Me.btnUPDATE.Image = btnHENKO.Image

                btnDELETE.Visible = True
            End If

            txtNAME.Focus()

        Catch ex As Exception
            Cursor = Cursors.Default
            ERROR_MESSAGE(Me.Name, "btnHYOJI_Click", ex.Message)
        End Try
    End Sub

    Private Sub lvwICHIRAN_Click(sender As Object, e As EventArgs) Handles lvwICHIRAN.Click
        Try
            If lvwICHIRAN.SelectedItems.Count <> 0 Then
                ' The clicked row index is used directly as the table index, which matches because
                ' ICHIRAN_HYOUJI adds rows in table order.
                SELIDX = lvwICHIRAN.SelectedItems.Item(0).Index

                ' Putting the code in the box and calling btnHYOJI_Click gives a click the same
                ' path as typing a code and pressing Enter.
                Me.txtCODE.Text = M_TENP_TB(SELIDX).D0010

                If txtCODE.Text <> "" Then
                    btnHYOJI_Click(sender, e)
                End If
            End If

        Catch ex As Exception
            ERROR_MESSAGE(Me.Name, "lvwICHIRAN_KeyPress", ex.Message)
        End Try
    End Sub

    Private Sub txtCODE_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCODE.KeyPress

        ' Enter runs the lookup. Otherwise only the digits 0–9 (codes 48–57) and Backspace (code
        ' 8) are accepted.
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True

            btnHYOJI_Click(sender, e)

        Else
            If (e.KeyChar < Chr(48) Or e.KeyChar > Chr(57)) And e.KeyChar <> Chr(8) Then
                e.Handled = True
            End If

        End If

    End Sub

    Private Sub txtNAME_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNAME.KeyPress

        ' Enter moves focus through the chain name, short name, user ID, password, display text
        ' and then the update button.
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            txtRYAK.Focus()

        Else

            ' Commas and double quotes are dropped here, and the same filter is repeated in each
            ' text box handler below.
            If e.KeyChar = "," Or e.KeyChar = Chr(34) Then
                e.Handled = True
            End If

        End If

    End Sub

    Private Sub txtRYAK_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtRYAK.KeyPress

        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            txtUSERID.Focus()

        Else

            If e.KeyChar = "," Or e.KeyChar = Chr(34) Then
                e.Handled = True
            End If

        End If
    End Sub

    Private Sub txtUSERID_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtUSERID.KeyPress

        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            ' Skips the password field when the typed ID, with the display offset removed as on
            ' update, equals the stored M_TENP.D0040, since the
            ' update step asks for a password only when the ID or the master-data flag changes.
            If IsNumeric(txtUSERID.Text) AndAlso CDbl(txtUSERID.Text) - If(CDbl(txtUSERID.Text) < 20000, 10000, 0) = M_TENP.D0040 Then '変更前と同じIDの場合
                ' For example, with a stored 123, typing 10123 gives 10123 − 10000 = 123, which
                ' matches, so the password box is skipped.
                txtDISP.Focus()
            Else
                txtPASSWORD.Focus()
            End If
        Else

            If e.KeyChar = "," Or e.KeyChar = Chr(34) Then
                e.Handled = True
            End If

        End If
    End Sub

    Private Sub txtPASSWORD_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPASSWORD.KeyPress

        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            txtDISP.Focus()

        Else

            If e.KeyChar = "," Or e.KeyChar = Chr(34) Then
                e.Handled = True
            End If

        End If

    End Sub

    Private Sub txtDISP_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDISP.KeyPress

        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            '+---+----+----+----+----+----+---
            '+    更新ボタンへフォーカスをセット        +
            '+---+----+----+----+----+----+---
            btnUPDATE.Focus()

        Else

            If e.KeyChar = "," Or e.KeyChar = Chr(34) Then
                e.Handled = True
            End If

        End If
    End Sub

    Private Sub btnUPDATE_Click(sender As Object, e As EventArgs) Handles btnUPDATE.Click
        Dim USERID As Integer

        ' Each check below shows its message and exits without saving. All of them beep except the
        ' delivery-flag check.
        If Trim(txtNAME.Text) = "" Then
            SPKBEEP(4)
            DSP_ERROR_MSG(Me.StatusStrip1, Me.lblERRMSG, "店舗名が未入力です。", True)
            Exit Sub
        End If

        USERID = 0
        ' An empty ID leaves USERID at 0 and skips every user check. Typing 10123 saves 123,
        ' typing 20500 saves 20500, and typing 9999 is rejected.
        If txtUSERID.Text <> "" Then
            If Not IsNumeric(txtUSERID.Text) Then
                SPKBEEP(4)
                DSP_ERROR_MSG(Me.StatusStrip1, Me.lblERRMSG, "ユーザーIDが不正です。", True)
                Exit Sub
            End If
            If CInt(txtUSERID.Text) < 10000 Then
                SPKBEEP(4)
                DSP_ERROR_MSG(Me.StatusStrip1, Me.lblERRMSG, "ユーザーIDが不正です。", True)
                Exit Sub
            End If
            USERID = CInt(txtUSERID.Text)
            If USERID < 20000 Then
                USERID = USERID - 10000
            End If

            ' This lookup refills M_ONPOSUSR, whose PASSWORD and NETLINE the next checks compare
            ' against.
            If Not M_ONREGIUSR_GET("USERID", CStr(USERID)) Then
                SPKBEEP(4)
                DSP_ERROR_MSG(Me.StatusStrip1, Me.lblERRMSG, "ユーザーIDが未登録です。", True)
                Exit Sub
            End If
            ' A password is demanded only when the ID differs from the one loaded or the delivery
            ' flag differs from the user record.
            If M_TENP.D0040 <> USERID Or M_ONPOSUSR.NETLINE <> txtHAISIN.Text Then 'ユーザID / 配信区分を変更している場合のみチェック
                If txtPASSWORD.Text = "" Then
                    SPKBEEP(4)
                    DSP_ERROR_MSG(Me.StatusStrip1, Me.lblERRMSG, "パスワードを入力してください。", True)
                    Exit Sub
                End If
                If txtPASSWORD.Text <> M_ONPOSUSR.PASSWORD Then
                    SPKBEEP(4)
                    DSP_ERROR_MSG(Me.StatusStrip1, Me.lblERRMSG, "パスワードが一致しません。", True)
                    Exit Sub
                End If
            End If
            ' The delivery flag must be empty or "D". It is checked only after the password checks
            ' pass.
            If txtHAISIN.Text <> "" And txtHAISIN.Text <> "D" Then
                DSP_ERROR_MSG(Me.StatusStrip1, Me.lblERRMSG, "マスタ配信区分が不正です。", True)
                Exit Sub
            End If
        End If


        ' All fields are copied into M_TENP before the write, with the key taken from the locked
        ' code box.
        M_TENP.D0010 = CInt(txtCODE.Text)
        M_TENP.D0020 = txtNAME.Text
        M_TENP.D0030 = txtRYAK.Text
        M_TENP.D0040 = USERID
        M_TENP.D0050 = txtDISP.Text

        ' The insert-or-update choice depends only on the label text set by btnHYOJI_Click.
        If lblUPDKBN.Text = "新規登録" Then
            If M_TENP_INS() = False Then
                SPKBEEP(4)
                DSP_ERROR_MSG(Me.StatusStrip1, Me.lblERRMSG, "店舗の登録に失敗しました。", True)
                Exit Sub
            End If
        Else
            If M_TENP_UPD() = False Then
                SPKBEEP(4)
                DSP_ERROR_MSG(Me.StatusStrip1, Me.lblERRMSG, "店舗の更新に失敗しました。", True)
                Exit Sub
            End If
        End If

        ' The store master is flagged as changed only after the insert or update succeeds.
        M_MSTUPD_UPD("updtenp")

        ' The user record gets this store's chain, code and delivery flag only when a password was
        ' typed.
        If txtPASSWORD.Text <> "" Then 'ユーザー登録/変更がある場合
            M_ONPOSUSR.USERID = USERID
            M_ONPOSUSR.CHAIN = SYS_CHAIN_CODE
            M_ONPOSUSR.TENPO = txtCODE.Text
            M_ONPOSUSR.NETLINE = txtHAISIN.Text
            M_ONREGIUSR_UPD()
        End If

        ' The list reloads and the form clears only if the fetch succeeds. Otherwise the edit
        ' panel stays open.
        If M_TENP_GETALL(0) Then '---------------------------- 2014/02/15 引数追加
            ICHIRAN_HYOUJI()
            GAMEN_CLEAR()
        End If

    End Sub

    Private Sub btnDELETE_Click(sender As Object, e As EventArgs) Handles btnDELETE.Click

        ' The confirmation dialog reads its default answer, title and messages from these shared
        ' variables. Its answer is read from frm92KAKUNIN_STS after ShowDialog returns.
        frm92KAKUNIN_DEFAULT = "NO"
        frm92KAKUNIN_TITLE = "確認"
        frm92KAKUNIN_MSG1 = "この店舗を削除しますか？"
        frm92KAKUNIN_MSG2 = ""
        SYS_BLACKBACK_FORM = "frm92KAKUNIN"
        Dim frm As New frm01BACKFORM
        frm.ShowDialog()

        If frm92KAKUNIN_STS = "YES" Then
            ' Only the key is set, since M_TENP_DEL is given just the store code.
            M_TENP.D0010 = CInt(txtCODE.Text)

            If M_TENP_DEL() Then
                M_MSTUPD_UPD("updtenp")
                If M_TENP_GETALL(0) Then '---------------------------- 2014/02/15 引数追加
                    ICHIRAN_HYOUJI()
                    GAMEN_CLEAR()
                End If
            Else
                SPKBEEP(4)
                DSP_ERROR_MSG(Me.StatusStrip1, Me.lblERRMSG, "店舗マスタの削除に失敗しました。", True)
            End If
        End If

    End Sub

    '----- キャンセル -----
    Private Sub btnCANCEL_Click(sender As Object, e As EventArgs) Handles btnCANCEL.Click
        ' Cancel only resets the screen and writes nothing.
        GAMEN_CLEAR()
    End Sub

    '----- 閉じる -----
    Private Sub btnCLOSE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCLOSE.Click
        ' Closing raises FormClosing, which restores the saved form name.
        Me.Close()
    End Sub
    '----- ヘルプ -----
    Private Sub picHELP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picHELP.Click
        ' Help opens with this form's title and the topic key "H10_12".
        HELP_GAMEN(Me.lblTITLE.Text, "H10_12")
    End Sub

End Class
