''' <summary>
''' Maintains supplier master records: on load the whole table is fetched with M_SIRE_GETALL into
''' M_SIRE_TB and M_SIRE_CNT and shown in lvwICHIRAN, and a code typed in txtCODE or picked from the
''' list is looked up with M_SIRE_GET, which fills M_SIRE. The lookup decides the mode by writing
''' lblUPDKBN, and btnUPDATE_Click later reads that text to choose between insert and update. Saving
''' or deleting copies the controls into M_SIRE, calls the matching M_SIRE_* routine, then
''' M_MSTUPD_UPD("updsire"), reloads the table and clears the screen. List row indexes must match
''' M_SIRE_TB indexes, and SELIDX remembers which row is highlighted.
''' </summary>
Public Class frm79MNT_仕入
    ''' <summary>
    ''' Index of the row painted pink in lvwICHIRAN, or -1 for none; it starts at 0 because it is an
    ''' Integer field.
    ''' </summary>
    Dim SELIDX As Integer

    Private Sub frm79MNT_SHIIRE_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            Call TraceOut("【" & Me.Name & "】開始", 0)

            '当該画面名を保管（MDI子画面の判定にて使用）
            SYS_FORM_NAME_SAV2 = SYS_FORM_NAME
            '当該画面をカレント画面に設定
            SYS_FORM_NAME = Me.Name
            'タスクバーの表示可否を設定
            If M_SYSF_TB(15).PARA1 = "1" Then Me.TopMost = True
            '子画面の幅を設定する
            Me.Width = 800
            Me.Height = 600
            '子画面の親画面の中央に配置する
            Me.Left = frm00MAIN.Left + (frm00MAIN.Width - Me.Width) \ 2
            '子画面の親画面の中央に配置する
            Me.Top = frm00MAIN.Top + (frm00MAIN.Height - Me.Height) \ 2
            'エラーメッセージ初期化
            Call DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)

            '画面クリア
            Call GAMEN_CLEAR()
            ' The list is filled only when the full fetch succeeds; otherwise it stays empty.
            If M_SIRE_GETALL() = True Then
                '一覧表示
                Call ICHIRAN_HYOUJI()
            End If
            'コントロールの設定
            Me.ActiveControl = txtCODE
            '入力コントロールのメニューをオフにする
            txtCODE.ContextMenu = New ContextMenu
            ToolTip1.SetToolTip(txtNAME, "")
            ' The item order fixes the stored tax codes: index 0, 1 and 2 are saved to D0031 and
            ' D0041 and put back as SelectedIndex.
            cmbTAXKBN1.Items.Clear()
            cmbTAXKBN1.Items.Add("外税")
            cmbTAXKBN1.Items.Add("内税")
            cmbTAXKBN1.Items.Add("非課税")
            cmbTAXKBN1.SelectedIndex = 0

            cmbTAXKBN2.Items.Clear()
            cmbTAXKBN2.Items.Add("外税")
            cmbTAXKBN2.Items.Add("内税")
            cmbTAXKBN2.Items.Add("非課税")
            cmbTAXKBN2.SelectedIndex = 0

        Catch ex As Exception
            Call ERROR_MESSAGE(Me.Name, "frm79MNT_SHIIRE_Load", ex.Message)
        End Try
    End Sub

    Private Sub ME_FormClosing(ByVal sender As Object, _
                    ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' The screen name saved at load is restored so the previous screen becomes current again.
        Call TraceOut("【" & Me.Name & "】終了", 0)
        '当該画面をカレント画面に設定
        SYS_FORM_NAME = SYS_FORM_NAME_SAV2
    End Sub

    Private Sub frm79MNT_SHIIRE_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape cancels the open edit panel or else closes the form; Delete acts only when the
        ' delete button is shown; the plus key and F12 both save.
        Select Case e.KeyData
            Case Keys.Escape
                If Panel1.Visible = True Then
                    Call btnCANCEL_Click(sender, e)
                Else
                    Call btnCLOSE_Click(sender, e)
                End If
            Case Keys.Delete
                If btnDELETE.Visible = True Then Call btnDELETE_Click(sender, e)
            Case Keys.Add, Keys.F12
                Call btnUPDATE_Click(sender, e)

        End Select
    End Sub
    Private Sub GAMEN_CLEAR()
        Try
            ' The Try swallows an index that no longer exists, for example at first load when
            ' SELIDX is 0 and the list is still empty.
            If SELIDX > -1 Then
                lvwICHIRAN.Items(SELIDX).BackColor = Color.White
            End If
        Catch ex As Exception

        End Try
        txtCODE.ReadOnly = False
        btnHYOJI.Visible = True
        txtCODE.Text = ""
        txtCODE.Focus()
        lblUPDKBN.Text = ""
        lblUPDKBN.Visible = False
        txtNAME.Text = ""
        btnDELETE.Visible = False
        Panel1.Visible = False

        Call DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)
    End Sub

    Private Sub ICHIRAN_HYOUJI()
        '一覧表示
        lvwICHIRAN.FullRowSelect = True
        lvwICHIRAN.Items.Clear()
        Dim i As Integer
        ' The first column is left blank; the next two hold the D0010 and D0020 values of each
        ' table entry, in table order.
        For i = 0 To M_SIRE_CNT - 1
            lvwICHIRAN.Items.Add(New ListViewItem(New String() _
                            {New String(CType("", String)), New String(CType(M_SIRE_TB(i).D0010, String)), New String(CType(M_SIRE_TB(i).D0020, String))}))
        Next

    End Sub

    Private Sub btnHYOJI_Click(sender As System.Object, e As System.EventArgs) Handles btnHYOJI.Click
        Try

            Call DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)

            If txtCODE.Text = "" Then
                Call SPKBEEP(4)
                Call DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "仕入先コードが未入力です。", True)
                txtCODE.Focus()
                Exit Sub
            End If

            ' Empty text was rejected above because CLng would throw on it; here "000" becomes 0
            ' and is refused while "0012" passes as 12.
            If CLng(txtCODE.Text) = 0 Then
                Call SPKBEEP(4)
                Call DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "仕入先コードが不正です。", True)
                txtCODE.Focus()
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            txtCODE.ReadOnly = True
            btnHYOJI.Visible = False
            ' A code not found switches to new-record mode with both tax boxes unselected, so
            ' saving with a ticked box forces a choice.
            If M_SIRE_GET(txtCODE.Text) = False Then
                lblUPDKBN.Text = "新規登録"
                lblUPDKBN.Visible = True
                txtNAME.Text = ""
                chkKUBUN1.Checked = False
                cmbTAXKBN1.SelectedIndex = -1

                chkKUBUN2.Checked = False
                cmbTAXKBN2.SelectedIndex = -1
                btnUPDATE.Image = btnTSUIKA.Image
                btnDELETE.Visible = False
            Else
                lblUPDKBN.Text = "変更"
                lblUPDKBN.Visible = True
                SELIDX = -1
                Dim i As Integer
                For i = 0 To M_SIRE_CNT - 1
                    ' The comparison is numeric, so a typed "007" still matches a stored 7 and its
                    ' row is highlighted.
                    If M_SIRE_TB(i).D0010 = CDbl(txtCODE.Text) Then
                        lvwICHIRAN.Items(i).BackColor = Color.LightPink
                        SELIDX = i
                    Else
                        lvwICHIRAN.Items(i).BackColor = Color.White
                    End If
                Next
                txtNAME.Text = M_SIRE.D0020
                If M_SIRE.D0030 = 1 Then
                    chkKUBUN1.Checked = True
                Else
                    chkKUBUN1.Checked = False
                End If
                ' The stored value is used directly as the combo index; a value outside -1 to 2
                ' throws and is reported by the Catch below.
                cmbTAXKBN1.SelectedIndex = M_SIRE.D0031

                If M_SIRE.D0040 = 1 Then
                    chkKUBUN2.Checked = True
                Else
                    chkKUBUN2.Checked = False
                End If
                cmbTAXKBN2.SelectedIndex = M_SIRE.D0041

                btnUPDATE.Image = btnHENKO.Image
                ' Codes 888 and 999 can be edited but never offered for deletion.
                If CLng(txtCODE.Text) = 888 Or CLng(txtCODE.Text) = 999 Then
                    btnDELETE.Visible = False
                Else
                    btnDELETE.Visible = True
                End If
            End If

            'パネルの表示
            Panel1.Visible = True

            Me.Cursor = Cursors.Default
            'コントロールの設定
            txtNAME.Focus()

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Call ERROR_MESSAGE(Me.Name, "btnHYOJI_Click", ex.Message)
        End Try
    End Sub

    Private Sub lvwICHIRAN_Click(sender As System.Object, e As System.EventArgs) Handles lvwICHIRAN.Click
        Try
            If lvwICHIRAN.SelectedItems.Count = 0 Then Exit Sub
            Dim SELIDX As Integer
            SELIDX = lvwICHIRAN.SelectedItems(0).Index
            ' The list index is used straight into M_SIRE_TB, which holds only while rows stay in
            ' the order ICHIRAN_HYOUJI added them.
            txtCODE.Text = M_SIRE_TB(SELIDX).D0010
            If txtCODE.Text <> "" Then
                btnHYOJI_Click(sender, e)
            End If

        Catch ex As Exception
            Call ERROR_MESSAGE(Me.Name, "lvwICHIRAN_KeyPress", ex.Message)
        End Try
    End Sub
    Private Sub txtCODE_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCODE.KeyPress
        ' Enter runs the lookup; every other key except digits and backspace is dropped.
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            Call btnHYOJI_Click(sender, e)
        ElseIf (e.KeyChar < "0"c Or "9"c < e.KeyChar) And e.KeyChar <> vbBack Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtNAME_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtNAME.KeyPress
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            btnUPDATE.Focus()
        ElseIf (e.KeyChar = "," Or e.KeyChar = Chr(34)) Then
            e.Handled = True
        End If
    End Sub
    Private Sub btnUPDATE_Click(sender As System.Object, e As System.EventArgs) Handles btnUPDATE.Click
        ' A name of only spaces counts as empty.
        If Trim(txtNAME.Text) = "" Then
            Call SPKBEEP(4)
            Call DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "仕入先名が未入力です。", True)
            Exit Sub
        End If

        ' The code text is assigned as is and converted by the language to the field's type.
        M_SIRE.D0010 = txtCODE.Text
        M_SIRE.D0020 = txtNAME.Text

        If chkKUBUN1.Checked = True Then
            ' A ticked box needs a selected tax class; an unticked box stores 0 in all three of
            ' its fields.
            If cmbTAXKBN1.SelectedIndex < 0 Then
                Call SPKBEEP(4)
                Call DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "薬品仕入の税区分を選択して下さい。", True)
                Exit Sub
            End If
            M_SIRE.D0030 = 1
            M_SIRE.D0031 = cmbTAXKBN1.SelectedIndex
            M_SIRE.D0032 = 0
        Else
            M_SIRE.D0030 = 0
            M_SIRE.D0031 = 0
            M_SIRE.D0032 = 0
        End If

        If chkKUBUN2.Checked = True Then
            M_SIRE.D0040 = 1
            If cmbTAXKBN2.SelectedIndex < 0 Then
                Call SPKBEEP(4)
                Call DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "ＯＴＣ仕入の税区分を選択して下さい。", True)
                Exit Sub
            End If
            M_SIRE.D0041 = cmbTAXKBN2.SelectedIndex
            M_SIRE.D0042 = 0
        Else
            M_SIRE.D0040 = 0
            M_SIRE.D0041 = 0
            M_SIRE.D0042 = 0
        End If

        ' The mode label written by btnHYOJI_Click picks insert; any other text, such as "変更",
        ' updates.
        If lblUPDKBN.Text = "新規登録" Then
            If M_SIRE_INS() = False Then
                Call SPKBEEP(4)
                Call DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "仕入先の登録に失敗しました。", True)
                Exit Sub
            End If
        Else
            If M_SIRE_UPD() = False Then
                Call SPKBEEP(4)
                Call DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "仕入先の更新に失敗しました。", True)
                Exit Sub
            End If
        End If
        ' The update marker is written only after a successful insert or update, and the screen is
        ' cleared only if the reload also succeeds.
        Call M_MSTUPD_UPD("updsire")
        If M_SIRE_GETALL() = True Then
            '一覧表示
            Call ICHIRAN_HYOUJI()
            Call GAMEN_CLEAR()
        End If
    End Sub

    Private Sub btnDELETE_Click(sender As System.Object, e As System.EventArgs) Handles btnDELETE.Click
        ' The confirmation globals are set before the modal dialog opens and frm92KAKUNIN_STS is
        ' read after it returns; the default answer is "NO", and only "YES" deletes.
        frm92KAKUNIN_DEFAULT = "NO"
        frm92KAKUNIN_TITLE = "確認"
        frm92KAKUNIN_MSG1 = "この仕入先を削除しますか？"
        frm92KAKUNIN_MSG2 = ""
        SYS_BLACKBACK_FORM = "frm92KAKUNIN"
        Dim frm01BACKFORM_新規表示座標 As New frm01BACKFORM ' New(開くフォーム名)
        frm01BACKFORM_新規表示座標.ShowDialog()
        If frm92KAKUNIN_STS = "YES" Then
            ' Deletion goes by the code still shown in txtCODE, which is read-only while the panel
            ' is open.
            M_SIRE.D0010 = txtCODE.Text
            If M_SIRE_DEL() = True Then
                Call M_MSTUPD_UPD("updsire")
                '再取得
                If M_SIRE_GETALL() = True Then
                    '一覧表示
                    Call ICHIRAN_HYOUJI()
                    Call GAMEN_CLEAR()
                End If
            Else
                Call SPKBEEP(4)
                Call DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "仕入先マスタの削除に失敗しました。", True)
            End If
        End If
    End Sub


    Private Sub btnCANCEL_Click(sender As System.Object, e As System.EventArgs) Handles btnCANCEL.Click
        ' Cancelling keeps the list as it is and only resets the edit area and the highlight.
        Call GAMEN_CLEAR()
    End Sub

    Private Sub btnCLOSE_Click(sender As System.Object, e As System.EventArgs) Handles btnCLOSE.Click
        Me.Close()
    End Sub

    Private Sub picHELP_Click(sender As System.Object, e As System.EventArgs) Handles picHELP.Click
        Call HELP_GAMEN(lblTITLE.Text, "H10_11")
    End Sub

End Class
