''' <summary>
''' Maintains the transaction master (取引) records on one screen. A list view shows every entry in
''' M_TORI_TB, and a code typed into txtKEYDATA or picked from the list opens Panel1 for editing.
''' btnHYOJI_Click chooses change mode when the code is found (SELECT_IDX set to its array slot) or
''' new-registration mode when it is not (SELECT_IDX -1), and fills the panel either from the record
''' or with defaults. btnUPDATE_Click and btnDelete_Click copy the panel into the shared M_TORI
''' record and call the insert, update or delete routine. On success they call
''' M_MSTUPD_UPD("updtori"), reload the list with TORIHIKI_HYOUJI and return to the key-entry state
''' with GAMEN_RESET. Enter walks focus through the fields in a fixed order, and F12/keypad plus, F9
''' and Esc mirror the update, delete and cancel/close buttons.
''' </summary>
Public Class frm78MNT_取引
    ''' <summary>
    ''' Array slot in M_TORI_TB of the record shown in change mode, or -1 while a new code is being
    ''' registered; it is set each time btnHYOJI_Click opens the panel.
    ''' </summary>
    Dim SELECT_IDX As Integer = 0

    Private Sub frm78MNT_TORIHIKI_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try

            TraceOut("【" & Me.Name & "】開始", 0)

            '2019.04.15 取消・戻し対応 STR
            SYS_FORM_NAME_SAV2 = SYS_FORM_NAME
            ' Remembers the caller's form name so FormClosing can put it back, then marks this
            ' form as the current one.
            SYS_FORM_NAME = Me.Name
            '2019.04.15 取消・戻し対応 END

            '-------------------------------------------------------------------------------
            '　常に手前に表示
            '-------------------------------------------------------------------------------
            If M_SYSF_TB(15).PARA1 = "1" Then
                ' The form stays above other windows only when PARA1 of system setting row 15 is
                ' "1".
                Me.TopMost = True
            End If

            '-------------------------------------------------------------------------------
            '  フォーム初期サイズ設定
            '-------------------------------------------------------------------------------
            Me.Width = 800
            Me.Height = 600

            ' Centres the 800x600 form over the main form using integer division, e.g. main Left
            ' 100 and Width 1200 gives 100 + (1200 - 800) \ 2 = 300. A main form narrower than 800
            ' gives a negative offset, so this form then starts left of it.
            Me.Left = frm00MAIN.Left + (frm00MAIN.Width - Me.Width) \ 2
            Me.Top = frm00MAIN.Top + (frm00MAIN.Height - Me.Height) \ 2

            '-------------------------------------------------------------------------------
            '　エラーメッセージをクリアする場合は、次の行で "" を設定してください。
            '-------------------------------------------------------------------------------
            Call DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)


            ' An empty ContextMenu replaces the default right-click edit menu, so right-clicking
            ' these three boxes shows nothing.
            txtKEYDATA.ContextMenu = New System.Windows.Forms.ContextMenu
            txtNAME.ContextMenu = New System.Windows.Forms.ContextMenu
            txtKINGAKU.ContextMenu = New System.Windows.Forms.ContextMenu

            '入力方法
            cmbHOUHOU.Items.Clear()
            ' The item order is the stored code: btnUPDATE_Click saves SelectedIndex 0 to 3 as
            ' D0040 and btnHYOJI_Click sets SelectedIndex back from D0040. Reordering these items
            ' would change what the existing records mean.
            cmbHOUHOU.Items.Add("金額入力")
            cmbHOUHOU.Items.Add("金額固定")
            cmbHOUHOU.Items.Add("率固定")
            cmbHOUHOU.Items.Add("率入力")

            '残額超支払い
            cmbZANKOE.Items.Clear()
            ' Index 0/1 is stored directly as D0050, so the order must stay.
            cmbZANKOE.Items.Add("許可")
            cmbZANKOE.Items.Add("禁止")

            '現金扱い区分
            cmbGENKIN.Items.Clear()
            ' Index 0/1 is stored directly as D0060, so the order must stay.
            cmbGENKIN.Items.Add("対象外")
            cmbGENKIN.Items.Add("対象")

            '釣銭区分
            cmbTSURI.Items.Clear()
            ' Index 0/1 is stored directly as D0070, so the order must stay.
            cmbTSURI.Items.Add("有り")
            cmbTSURI.Items.Add("無し")

            '接続区分
            cmbSETSUZOKU.Items.Clear()
            ' Index 0/1/2 maps to the D0080 strings "0"/"1"/"2" in btnUPDATE_Click and back again
            ' in btnHYOJI_Click.
            cmbSETSUZOKU.Items.Add("無し")
            cmbSETSUZOKU.Items.Add("売掛")
            cmbSETSUZOKU.Items.Add("キャッシュレス")


            '   画面表示
            Call TORIHIKI_HYOUJI()

            '-------------------------------------------------------------------------------
            '　画面初期化
            '-------------------------------------------------------------------------------
            Call GAMEN_RESET()

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Restores the form name saved in Load, so the caller becomes the current form again.
    ''' </summary>
    Private Sub frm10TORIHIKI_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        TraceOut("【" & Me.Name & "】終了", 0)
        '2019.04.15 取消・戻し対応 STR
        SYS_FORM_NAME = SYS_FORM_NAME_SAV2
        '2019.04.15 取消・戻し対応 END
        txtKEYDATA.Focus()
    End Sub

    '**************************************************************
    '　フォーム上でのキー押下処理
    '**************************************************************
    Private Sub frm78MNT_取引_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Each shortcut acts only while its button is visible. For system codes 1 to 9, btnUPDATE
        ' and btnDELETE are hidden, so F12 and F9 do nothing there. Esc cancels back to the reset
        ' state while the edit panel is open, and closes the form otherwise.
        Select Case e.KeyData
            Case Keys.F12, Keys.Add
                If btnUPDATE.Visible = True Then
                    Call btnUPDATE_Click(sender, e)
                End If
            Case Keys.F9
                If btnDELETE.Visible = True Then
                    Call btnDelete_Click(sender, e)
                End If
            Case Keys.Escape
                If Panel1.Visible = True Then
                    Call btnCANCEL_Click(sender, e)
                Else
                    Call btnCLOSE_Click(sender, e)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Reloads the table through M_TORI_GETALL, then rebuilds the list with one row for each entry
    ''' from 0 to M_TORI_CNT - 1.
    ''' </summary>
    Private Sub TORIHIKI_HYOUJI()
        Try
            M_TORI_GETALL()
            lvwICHIRAN.Items.Clear()
            For i As Integer = 0 To M_TORI_CNT - 1
                Select Case M_TORI_TB(i).D0040
                    Case "0" '金額入力
                    Case "1" '固定指定
                        Dim CAL1 As String
                        CAL1 = M_TORI_TB(i).D0090.ToString("D")
                    Case "2" '%固定
                        Dim CAL1 As String
                        CAL1 = M_TORI_TB(i).D0090.ToString("D")
                    Case "3" '%入力
                End Select

                Select Case M_TORI_TB(i).D0050
                    Case "0" '許可
                    Case "1" '禁止
                End Select

                Select Case M_TORI_TB(i).D0060
                    Case "0" '含まない
                    Case "1" '含む
                End Select

                Select Case M_TORI_TB(i).D0070
                    Case "0" '有り
                    Case "1" '無し
                End Select

                Select Case M_TORI_TB(i).D0080
                    Case "0" '無し
                    Case "1" '売掛
                    Case "2" 'キャッシュレス
                End Select

                Select Case M_TORI_TB(i).D0090
                    Case 0 '諸口
                End Select

                ' The columns are a blank first cell, the code (D0010) and the name (D0020).
                ' lvwICHIRAN_Click reads SubItems(1) as the code, so this column order must be
                ' kept.
                lvwICHIRAN.Items.Add(New ListViewItem(New String() {New String("".ToCharArray), New String(M_TORI_TB(i).D0010.ToString.ToCharArray), New String(M_TORI_TB(i).D0020.ToCharArray)}))
            Next
        Catch ex As Exception
        End Try
    End Sub

    '**************************************************************
    '　「表示」ボタンクリック
    '　　指定されたコードのデータを表示します。
    '**************************************************************
    Private Sub btnHYOJI_Click(sender As Object, e As EventArgs) Handles btnHYOJI.Click
        ' Rejects the key in this order: empty, not numeric, 0, then 99. Each rejection beeps,
        ' shows a message and leaves the panel closed. For example, "099" passes IsNumeric, but
        ' CLng gives 99, so it is refused.
        Try
            Dim 配列位置 As Short
            lblERRMSG.Text = ""
            lblSYSMSG.Visible = False

            If txtKEYDATA.Text = "" Then
                Call SPKBEEP(5)
                lblERRMSG.Text = "取引コードが未入力です。"
                txtKEYDATA.Focus()
                Exit Sub
            End If
            If IsNumeric(txtKEYDATA.Text) = False Then
                Call SPKBEEP(5)
                lblERRMSG.Text = "取引コードが不正です。取引コードは数字のみ入力可能です。"
                txtKEYDATA.Focus()
                Exit Sub
            End If
            If CLng(txtKEYDATA.Text) = 0 Then
                Call SPKBEEP(5)
                lblERRMSG.Text = "取引コード０は登録できません。"
                txtKEYDATA.Focus()
                Exit Sub
            End If
            If CLng(txtKEYDATA.Text) = 99 Then
                Call SPKBEEP(5)
                lblERRMSG.Text = "取引コード９９は登録できません。"
                txtKEYDATA.Focus()
                Exit Sub
            End If

            '----- 入力されたデータ "KEY" の配列位置を求める
            For 配列位置 = 0 To M_TORI_CNT - 1
                ' Linear search, and the first entry whose D0010 equals the typed text is the one
                ' edited. When no entry matches, the loop falls through to new-registration mode
                ' below.
                If M_TORI_TB(配列位置).D0010 = txtKEYDATA.Text Then
                    '----- 変更モードへ移行

                    TraceOut("変更モード　KEY=" & txtKEYDATA.Text, 0)
                    ' Locking the key and hiding the display button fixes the code being edited
                    ' until GAMEN_RESET unlocks it.
                    txtKEYDATA.ReadOnly = True
                    btnHYOJI.Visible = False

                    SELECT_IDX = 配列位置
                    lblUPDKBN.Text = "変更"

                    txtNAME.Text = M_TORI_TB(配列位置).D0020
                    txtRYAKU.Text = M_TORI_TB(配列位置).D0030

                    ' Setting cmbHOUHOU fires SelectedIndexChanged when the index changes, and
                    ' that handler clears txtKINGAKU and sets the amount field's visibility. For
                    ' this reason the amount is filled in only afterwards, further down.
                    cmbHOUHOU.SelectedIndex = M_TORI_TB(配列位置).D0040
                    cmbZANKOE.SelectedIndex = M_TORI_TB(配列位置).D0050
                    cmbGENKIN.SelectedIndex = M_TORI_TB(配列位置).D0060
                    cmbTSURI.SelectedIndex = M_TORI_TB(配列位置).D0070

                    ' Any D0080 value other than "1" or "2" is shown as 無し (index 0).
                    Select Case M_TORI_TB(配列位置).D0080
                        Case "1"
                            cmbSETSUZOKU.SelectedIndex = 1
                        Case "2"
                            cmbSETSUZOKU.SelectedIndex = 2
                        Case Else
                            cmbSETSUZOKU.SelectedIndex = 0
                    End Select
                    ' The stored D0090 is shown as editable only for 金額固定 (1) and 率固定 (2). Every
                    ' other method shows an empty, read-only box.
                    If M_TORI_TB(配列位置).D0040 = "1" Or M_TORI_TB(配列位置).D0040 = "2" Then
                        txtKINGAKU.Text = M_TORI_TB(配列位置).D0090
                        txtKINGAKU.ReadOnly = False
                    Else
                        txtKINGAKU.Text = ""
                        txtKINGAKU.ReadOnly = True
                    End If

                    ' Codes 1 to 9 open view-only: both action buttons are hidden and the system
                    ' message is shown. For example, code 5 can be displayed but not changed or
                    ' deleted.
                    Select Case M_TORI_TB(配列位置).D0010
                        Case 1 To 9 'システム標準は変更禁止
                            btnUPDATE.Visible = False
                            btnDELETE.Visible = False
                            lblSYSMSG.Visible = True
                        Case Else
                            ' btnUPDATE borrows the image of the hidden btnHENKO, or of btnTSUIKA
                            ' in new mode, so one button serves as both change and add.
                            btnUPDATE.Image = btnHENKO.Image
                            btnUPDATE.Visible = True
                            btnDELETE.Visible = True
                    End Select

                    Panel1.Visible = True
                    txtNAME.Focus()
                    Exit Sub
                End If
            Next

            '----- 新規登録モードへ移行

            TraceOut("新規モード　KEY=" & txtKEYDATA.Text, 0)
            txtKEYDATA.ReadOnly = True
            btnHYOJI.Visible = False

            ' -1 marks that no existing slot is being edited.
            SELECT_IDX = -1
            lblUPDKBN.Text = "新規登録"

            txtNAME.Text = ""
            txtRYAKU.Text = ""
            ' New entries start on the first item of each list: 金額入力, 許可, 対象外, 有り and 無し. Index 0
            ' on cmbHOUHOU also makes SelectedIndexChanged hide the amount field.
            cmbHOUHOU.SelectedIndex = 0
            cmbZANKOE.SelectedIndex = 0
            cmbGENKIN.SelectedIndex = 0
            cmbTSURI.SelectedIndex = 0
            cmbSETSUZOKU.SelectedIndex = 0
            txtKINGAKU.Text = ""

            btnUPDATE.Image = btnTSUIKA.Image
            btnUPDATE.Visible = True
            btnDELETE.Visible = False

            Panel1.Visible = True
            txtNAME.Focus()

        Catch ex As Exception
        End Try

    End Sub

    '**************************************************************
    '　キャンセルボタン押下処理
    '　　画面をリセットします。
    '**************************************************************
    Private Sub btnCANCEL_Click(sender As Object, e As EventArgs) Handles btnCANCEL.Click
        Call GAMEN_RESET()
    End Sub

    '**************************************************************
    '　初期画面表示
    '　　画面を初期状態にします。
    '**************************************************************
    Private Sub GAMEN_RESET()
        ' Returns to the key-entry state. It clears the mode label, unlocks the key, shows the
        ' display button, removes the row highlight and hides the edit panel.
        Try
            lblUPDKBN.Text = ""
            txtKEYDATA.ReadOnly = False
            btnHYOJI.Visible = True
            lvwICHIRAN.Enabled = True

            For i As Integer = 0 To lvwICHIRAN.Items.Count - 1
                lvwICHIRAN.Items(i).BackColor = Color.White
            Next
            txtKEYDATA.Text = ""
            Panel1.Visible = False

            txtNAME.Text = ""
            cmbZANKOE.SelectedIndex = -1
            ' Index -1 reaches Case Else in cmbHOUHOU_SelectedIndexChanged, which hides the amount
            ' label, box and unit.
            cmbHOUHOU.SelectedIndex = -1
            txtKINGAKU.Text = ""

            txtKEYDATA.Focus()
            lblERRMSG.Text = ""

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation through the shared frm92KAKUNIN_* variables. SYS_BLACKBACK_FORM names
    ''' the dialog that frm01BACKFORM shows, and the answer is read back from frm92KAKUNIN_STS, with
    ''' "NO" as the preset default.
    ''' </summary>
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDELETE.Click
        Try
            Dim frm92 As frm01BACKFORM

            lblERRMSG.Text = ""

            frm92KAKUNIN_DEFAULT = "NO"
            frm92KAKUNIN_TITLE = "確認"
            frm92KAKUNIN_MSG1 = "この支払方法を削除しますか？"
            frm92KAKUNIN_MSG2 = ""
            SYS_BLACKBACK_FORM = "frm92KAKUNIN"
            frm92 = New frm01BACKFORM
            frm92.ShowDialog()

            If frm92KAKUNIN_STS = "YES" Then
                ' The key comes from txtKEYDATA, which btnHYOJI_Click locked, so it is the code
                ' currently displayed.
                M_TORI.D0010 = txtKEYDATA.Text
                If M_TORI_DEL() = True Then
                    ' Only a successful delete notifies, reloads the list and resets the screen.
                    ' On failure the panel stays open with an error message.
                    Call M_MSTUPD_UPD("updtori")           'TERMMST 更新
                    TORIHIKI_HYOUJI()
                    Call GAMEN_RESET()
                Else
                    Call SPKBEEP(5)
                    lblERRMSG.Text = "取引コードの削除に失敗しました。"
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Validates the panel, copies it field by field into the shared M_TORI record, then inserts or
    ''' updates according to the mode label.
    ''' </summary>
    Private Sub btnUPDATE_Click(sender As Object, e As EventArgs) Handles btnUPDATE.Click
        lblERRMSG.Text = ""
        M_TORI.D0010 = txtKEYDATA.Text
        If Trim(txtNAME.Text) = "" Then
            Call SPKBEEP(5)
            lblERRMSG.Text = "取引名称が未入力です。"
            Exit Sub
        End If
        ' A LenB result above 20 is rejected; the message gives this limit as 10 full-width
        ' characters.
        If LenB(txtNAME.Text) > 20 Then
            Call SPKBEEP(5)
            lblERRMSG.Text = "取引名称が全角１０文字を超えています。"
            Exit Sub
        End If
        M_TORI.D0020 = txtNAME.Text
        M_TORI.D0030 = txtRYAKU.Text

        M_TORI.D0035 = 0

        ' SelectedIndex -1 (nothing chosen) is refused here before anything is saved.
        Select Case cmbHOUHOU.SelectedIndex
            Case 0 To 3
                M_TORI.D0040 = cmbHOUHOU.SelectedIndex
            Case Else
                Call SPKBEEP(5)
                lblERRMSG.Text = "方法区分が未選択です。"
                Exit Sub
        End Select
        M_TORI.D0050 = cmbZANKOE.SelectedIndex
        M_TORI.D0060 = cmbGENKIN.SelectedIndex
        M_TORI.D0070 = cmbTSURI.SelectedIndex

        Select Case cmbSETSUZOKU.SelectedIndex
            Case 1
                M_TORI.D0080 = "1"
            Case 2
                M_TORI.D0080 = "2"
            Case Else
                M_TORI.D0080 = "0"
        End Select

        ' The meaning of D0090 depends on the method: 0 for 金額入力 and 率入力, the yen amount for 金額固定,
        ' and the percentage for 率固定.
        Select Case cmbHOUHOU.SelectedIndex
            Case 0 '「0:金額入力」
                M_TORI.D0090 = 0
            Case 1 '「1:金額固定」
                If txtKINGAKU.Text = "" Then
                    Call SPKBEEP(5)
                    lblERRMSG.Text = "設定金額を入力してください。"
                    txtKINGAKU.Focus()
                    Exit Sub
                Else
                    '金額チェック
                    If IsNumeric(txtKINGAKU.Text) = False Then
                        Call SPKBEEP(5)
                        lblERRMSG.Text = "設定金額が不正です。"
                        txtKINGAKU.Focus()
                        Exit Sub
                    End If
                End If
                M_TORI.D0090 = txtKINGAKU.Text
            Case 2 '「2:率固定」
                If txtKINGAKU.Text = "" Then
                    Call SPKBEEP(5)
                    lblERRMSG.Text = "支払率を入力してください。"
                    txtKINGAKU.Focus()
                    Exit Sub
                Else
                    '率チェック
                    If IsNumeric(txtKINGAKU.Text) = False Then
                        Call SPKBEEP(5)
                        lblERRMSG.Text = "支払率が不正です。"
                        txtKINGAKU.Focus()
                        Exit Sub
                    End If
                    ' Rates above 100 are refused, so 150 fails and 100 passes.
                    ' txtKINGAKU_KeyPress lets only digits be typed, so a typed rate cannot carry
                    ' a sign.
                    If CInt(txtKINGAKU.Text) > 100 Then
                        Call SPKBEEP(5)
                        lblERRMSG.Text = "支払率が不正です。"
                        txtKINGAKU.Focus()
                        Exit Sub
                    End If
                End If
                M_TORI.D0090 = txtKINGAKU.Text
            Case 3 '「3:率入力」
                M_TORI.D0090 = 0
        End Select
        ' D0100 is always saved as "000" and D0035 as 0 from this screen.
        M_TORI.D0100 = "000"

        ' The mode is read from the label text that btnHYOJI_Click set, so that text serves as the
        ' insert/update switch.
        If lblUPDKBN.Text = "新規登録" Then
            '新規登録
            If M_TORI_INS() = False Then
                Call SPKBEEP(5)
                lblERRMSG.Text = "取引マスタの登録に失敗しました。"
                Exit Sub
            End If

        Else
            '更新
            If M_TORI_UPD() = False Then
                Call SPKBEEP(5)
                lblERRMSG.Text = "取引マスタの登録に失敗しました。"
                Exit Sub
            End If

        End If
        ' Reached only after a successful insert or update, since each failure path exits first.
        Call M_MSTUPD_UPD("updtori")           'TERMMST 更新
        '   画面表示
        Call TORIHIKI_HYOUJI()
        '-------------------------------------------------------------------------------
        '　画面初期化
        '-------------------------------------------------------------------------------
        Call GAMEN_RESET()
    End Sub

    '**************************************************************
    '　LISTVIEWクリックイベント
    '**************************************************************
    Private Sub lvwICHIRAN_Click(sender As Object, e As EventArgs) Handles lvwICHIRAN.Click
        ' Highlights the clicked row pink, copies its code into txtKEYDATA and runs the display
        ' logic. Setting Text works even while the box is read-only, so clicking another row
        ' during editing switches the panel to that record.
        Try
            If lvwICHIRAN.SelectedItems.Count = 0 Then Exit Sub

            Dim 選択インデックス As Short
            Dim i As Integer

            選択インデックス = lvwICHIRAN.SelectedItems(0).Index

            For i = 0 To lvwICHIRAN.Items.Count - 1
                lvwICHIRAN.Items(i).BackColor = Color.White
            Next
            lvwICHIRAN.Items(選択インデックス).BackColor = Color.LightPink
            Dim SAVEDATA As String
            SAVEDATA = txtKEYDATA.Text
            txtKEYDATA.Text = lvwICHIRAN.Items(選択インデックス).SubItems(1).Text

            If txtKEYDATA.Text = "" Then Exit Sub

            lblERRMSG.Text = ""

            Call btnHYOJI_Click(sender, e)         '表示処理呼び出し
            ' If the display logic reported an error, the previous key text is put back so the box
            ' does not keep a rejected code.
            If lblERRMSG.Text <> "" Then
                txtKEYDATA.Text = SAVEDATA
            End If

        Catch ex As Exception
            Call SPKBEEP(5)
            lblERRMSG.Text = "処理に失敗しました。"
            TraceOut(Me.FindForm.ToString & " " & ex.Message, 0)
        End Try

    End Sub

    '**************************************************************
    '　テキスト入力項目のキー押下処理
    '**************************************************************
    Private Sub txtKEYDATA_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtKEYDATA.KeyPress
        ' Enter runs the display logic. Other keys are limited to the digits 0-9 and Backspace.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            Call btnHYOJI_Click(sender, e)         '表示処理呼び出し
        Else
            If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> vbBack Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter moves to the abbreviation, and commas are blocked in the name.
    ''' </summary>
    Private Sub txtNAME_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNAME.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            txtRYAKU.Focus()
        Else
            '「,」のニュアンスが微妙なので・・・
            If e.KeyChar = "," Then e.Handled = True
        End If
    End Sub
    Private Sub txtRYAKU_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtRYAKU.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            cmbHOUHOU.Focus()
            ' DroppedDown opens the list at once, so Enter moves through each selection without
            ' the mouse.
            cmbHOUHOU.DroppedDown = True
        Else
            '「,」のニュアンスが微妙なので・・・
            If e.KeyChar = "," Then e.Handled = True
        End If
    End Sub
    Private Sub cmbHOUHOU_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbHOUHOU.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            cmbZANKOE.Focus()
            cmbZANKOE.DroppedDown = True
        End If
    End Sub
    ''' <summary>
    ''' Shows the amount field with a yen unit for 金額固定 (1) and a percent unit for 率固定 (2), and
    ''' hides it otherwise. Every change of method clears the value.
    ''' </summary>
    Private Sub cmbHOUHOU_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHOUHOU.SelectedIndexChanged
        Select Case cmbHOUHOU.SelectedIndex
            Case 1  '金額固定
                lblKINGAKU.Text = "設定金額"
                txtKINGAKU.Text = ""
                lblTANI.Text = "円"

                lblKINGAKU.Visible = True
                txtKINGAKU.Visible = True
                txtKINGAKU.ReadOnly = False
                lblTANI.Visible = True
            Case 2  '率固定
                lblKINGAKU.Text = "設定率"
                txtKINGAKU.Text = ""
                lblTANI.Text = "％"

                lblKINGAKU.Visible = True
                txtKINGAKU.Visible = True
                txtKINGAKU.ReadOnly = False
                lblTANI.Visible = True
            Case Else
                lblKINGAKU.Text = ""
                txtKINGAKU.Text = ""
                lblTANI.Text = ""

                lblKINGAKU.Visible = False
                txtKINGAKU.Visible = False
                lblTANI.Visible = False
        End Select
    End Sub
    Private Sub cmbZANKOE_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbZANKOE.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            cmbGENKIN.Focus()
            cmbGENKIN.DroppedDown = True
        End If
    End Sub
    Private Sub cmbGENKIN_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbGENKIN.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            cmbTSURI.Focus()
            cmbTSURI.DroppedDown = True
        End If
    End Sub
    Private Sub cmbTSURI_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbTSURI.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            cmbSETSUZOKU.Focus()
            cmbSETSUZOKU.DroppedDown = True
        End If
    End Sub
    Private Sub cmbSETSUZOKU_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbSETSUZOKU.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            ' Enter skips the amount box when the chosen method hides it and goes straight to the
            ' save button.
            If txtKINGAKU.Visible = True Then
                txtKINGAKU.Focus()
            Else
                btnUPDATE.Focus()
            End If
        End If
    End Sub
    Private Sub txtKINGAKU_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtKINGAKU.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            btnUPDATE.Focus()
        Else
            ' Only the digits 0-9 and Backspace are accepted, which keeps typed amounts and rates
            ' non-negative integers.
            If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> vbBack Then
                e.Handled = True
            End If
        End If
    End Sub

    '**************************************************************
    '　「終了」ボタンクリック
    '**************************************************************
    Private Sub btnCLOSE_Click(sender As Object, e As EventArgs) Handles btnCLOSE.Click
        Me.Close()
    End Sub

    '**************************************************************
    '　リストビュー項目の幅の自動調整
    '**************************************************************
    Private Sub lvwICHIRAN_ColumnWidthChanging(sender As Object, e As ColumnWidthChangingEventArgs)
        ' Keeps each column at its current width by resetting NewWidth and cancelling the resize.
        e.NewWidth = lvwICHIRAN.Columns(e.ColumnIndex).Width
        e.Cancel = True
    End Sub

    Private Sub Panel2_Paint(sender As Object, e As PaintEventArgs)
    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint
    End Sub

    Private Sub picHELP_Click(sender As Object, e As EventArgs) Handles picHELP.Click
        ' Opens the help screen with this form's title and the topic key "H10_08".
        Call HELP_GAMEN(lblTITLE.Text, "H10_08")
    End Sub
End Class
