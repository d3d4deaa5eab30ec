''' <summary>
''' Maintains department master records with a list of all departments and an edit panel for one
''' record. It also prints the list and opens the summary-category maintenance. Load fills the fixed
''' group and tax-rate choices and reads all departments and summary categories. Entering a code, by
''' typing it or by clicking a row, runs btnHYOJI_Click, which picks new-registration or change
''' mode, fills Panel1 and hides the navigation buttons. Saving or deleting goes through the
''' module-level record M_BUMN and the M_BUMN_* routines, then the list is reloaded and GAMEN_CLEAR
''' returns to code entry. Data passes through shared module tables and SYS_* globals, and SELIDX
''' holds the list row currently highlighted.
''' </summary>
Public Class frm72MNT_部門

    ''' <summary>
    ''' Index of the list row painted pink for the record being edited, or -1 when no row is
    ''' highlighted; GAMEN_CLEAR repaints that row white but does not reset this value.
    ''' </summary>
    Dim SELIDX As Integer

    Public Sub New()
        InitializeComponent()
        ' btnPRINT_Click has no Handles clause, so it is wired here, and the F4 key calls it
        ' directly.
        AddHandler btnPRINT.Click, AddressOf btnPRINT_Click
    End Sub

    '****************************************************************
    'ロード
    '****************************************************************
    Private Sub frm72MNT_部門_Load(sender As Object, e As EventArgs) Handles Me.Load

        Try

            Call TraceOut("【" & Me.Name & "】開始")

            'コントロールランタイムパラメータ制御
            SYS_FORM_NAME_SAV2 = SYS_FORM_NAME
            ' The previous form name is kept in SYS_FORM_NAME_SAV2 so that ME_FormClosing can put
            ' it back when this form closes.
            SYS_FORM_NAME = Me.Name
            '一番前に表示
            If M_SYSF_TB(15).PARA1 = "1" Then
                ' The form is kept above other windows only when system setting entry 15 has PARA1
                ' set to "1".
                Me.TopMost = True
            End If

            'エラーメッセージ初期化
            DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)

            ' SELIDX is set to -1 before GAMEN_CLEAR so that no list row is repainted while the
            ' list is still empty.
            SELIDX = -1

            '画面クリア
            GAMEN_CLEAR()

            Panel4.Top = 115

            ' The group table is filled here with two fixed entries, codes 1 and 2. The cmbBGRP
            ' item index equals the M_BGRP_TB index, and btnHYOJI_Click and btnUPDATE_Click both
            ' depend on that when they map a group code to an item and back.
            M_BGRP_TB(0).D0010 = 1
            M_BGRP_TB(0).D0020 = "調剤"
            M_BGRP_TB(1).D0010 = 2
            M_BGRP_TB(1).D0020 = "ＯＴＣ"

            '調剤とＯＴＣ追加２０１６０７２７

            M_BGRP_CNT = 2

            '部門グループ設定
            cmbBGRP.Items.Clear()
            For I = 0 To M_BGRP_CNT - 1
                cmbBGRP.Items.Add(M_BGRP_TB(I).D0020)
            Next

            ' The summary-category combos are rebuilt only when all categories were read
            ' successfully; otherwise they keep whatever items they had.
            If M_BSKB_GETALL() = True Then
                BSKB_ICHIRAN_HYOUJI()
            End If

            '税率の選択肢を設定
            cmbZEIRITSU.Items.Clear()
            ' All four tax-rate combos offer the same three values, 0, 8 and 10. A saved record
            ' puts these strings back through the Text property.
            cmbZEIRITSU.Items.Add("0")
            cmbZEIRITSU.Items.Add("8")
            cmbZEIRITSU.Items.Add("10")

            cmbZEIRITSU2.Items.Clear()
            cmbZEIRITSU2.Items.Add("0")
            cmbZEIRITSU2.Items.Add("8")
            cmbZEIRITSU2.Items.Add("10")

            cmbZEIRITSU3.Items.Clear()
            cmbZEIRITSU3.Items.Add("0")
            cmbZEIRITSU3.Items.Add("8")
            cmbZEIRITSU3.Items.Add("10")

            cmbZEIRITSU4.Items.Clear()
            cmbZEIRITSU4.Items.Add("0")
            cmbZEIRITSU4.Items.Add("8")
            cmbZEIRITSU4.Items.Add("10")

            ' The department list is filled only if reading all departments succeeds.
            If M_BUMN_GETALL("") = True Then
                '一覧表示
                ICHIRAN_HYOUJI()
            End If

            '新コードセット
            Me.ActiveControl = txtCODE
            ' An empty ContextMenu replaces the default text box menu, so right-clicking the code
            ' box offers no paste. Together with the digit filter in txtCODE_KeyPress, this keeps
            ' the code numeric for the CLng checks in btnHYOJI_Click.
            txtCODE.ContextMenu = New ContextMenu()

            ToolTip1.SetToolTip(txtNAME, "")

        Catch ex As Exception
            Call ERROR_MESSAGE(Me.Name, "frm72MNT_BUMON_Load", ex.Message)
        End Try
    End Sub
    '****************************************************************
    'クローズ
    '****************************************************************
    Private Sub ME_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Call TraceOut("【" & Me.Name & "】終了")
        ' This puts back the form name saved at load, so the caller's form name is active again.
        SYS_FORM_NAME = SYS_FORM_NAME_SAV2
    End Sub
    '****************************************************************
    'キー処理
    '****************************************************************
    Private Sub frm72MNT_部門_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyData

            ' Escape first closes the edit panel if it is open; pressed again, it closes the form.
            Case Keys.Escape

                If Panel1.Visible Then
                    btnCANCEL_Click(sender, e)
                Else
                    btnCLOSE_Click(sender, e)
                End If

            Case Keys.F4
                ' F4 and F9 act only while their buttons are visible. Printing is hidden during
                ' editing, and deleting is shown only for existing codes above 3.
                If btnPRINT.Visible = True Then
                    btnPRINT_Click(sender, e)
                End If

            Case Keys.F9

                If btnDELETE.Visible = True Then
                    btnDELETE_Click(sender, e)
                End If

            ' F12 and the numeric keypad plus key both save, but only while the edit panel is
            ' open.
            Case Keys.F12, Keys.Add
                If Panel1.Visible Then
                    btnUPDATE_Click(sender, e)
                End If

        End Select

    End Sub
    '****************************************************************
    '画面クリア
    '****************************************************************
    Private Sub GAMEN_CLEAR()

        ' If the list was rebuilt shorter since SELIDX was set, the old index is out of range and
        ' would throw. The empty Catch ignores that so that clearing continues.
        Try
            If SELIDX > -1 Then
                lvwICHIRAN.Items(SELIDX).BackColor = Color.White
            End If
        Catch ex As Exception

        End Try

        txtCODE.ReadOnly = False

        ' These buttons were hidden by btnHYOJI_Click during editing and are shown again here.
        btnHYOJI.Visible = True
        btnCLOSE.Visible = True
        btnPRINT.Visible = True
        btnSYUKEI.Visible = True

        txtCODE.Text = ""
        txtCODE.Focus()

        lblUPDKBN.Text = ""
        lblUPDKBN.Visible = False

        txtNAME.Text = ""

        btnDELETE.Visible = False

        ' Hiding Panel1 ends edit mode. KeyDown checks this flag to choose between cancel and
        ' close and to decide whether F12 saves.
        Panel1.Visible = False

        'エラーメッセージ初期化
        DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)

    End Sub
    '****************************************************************
    '一覧表示
    '****************************************************************
    Private Sub ICHIRAN_HYOUJI()

        lvwICHIRAN.FullRowSelect = True      '一行選択
        lvwICHIRAN.Items.Clear()             'Listviewクリア

        For I = 0 To M_BUMN_CNT - 1

            ' Code 999 gets no list row, and M_BUMN_CNT is lowered by one for it. The For bound
            ' was fixed when the loop started, so every original entry is still visited. Example:
            ' with 10 entries and one 999, the count ends at 9 and the list has 9 rows.
            If M_BUMN_TB(I).D0010 <> 999 Then

                lvwICHIRAN.Items.Add(New ListViewItem(New String() {New String(""), New String(CStr(M_BUMN_TB(I).D0010)), New String(M_BUMN_TB(I).D0030)}))
            Else
                M_BUMN_CNT = M_BUMN_CNT - 1
            End If
        Next

    End Sub
    '****************************************************************
    '集計区分一覧表示
    '****************************************************************
    Private Sub BSKB_ICHIRAN_HYOUJI()
        '集計区分１,２の選択肢を設定
        cmbBSKB1.Items.Clear()
        cmbBSKB2.Items.Clear()


        ' Item 0 in both combos means no category. Category n in M_BSKB_TB is therefore at combo
        ' index n+1, and btnUPDATE_Click subtracts 1 to get back to it.
        cmbBSKB1.Items.Add("設定しない")
        cmbBSKB2.Items.Add("設定しない")

        For I = 0 To M_BSKB_CNT - 1

            cmbBSKB1.Items.Add(M_BSKB_TB(I).D0020)
            cmbBSKB2.Items.Add(M_BSKB_TB(I).D0020)

        Next

        ' Both combos start at "設定しない" after a rebuild.
        cmbBSKB1.SelectedIndex = 0
        cmbBSKB2.SelectedIndex = 0

    End Sub
    '****************************************************************
    '表示ボタン
    '****************************************************************
    Private Sub btnHYOJI_Click(sender As Object, e As EventArgs) Handles btnHYOJI.Click

        Try
            'エラーメッセージ初期化
            DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)

            Panel1.Visible = False

            ' The code is checked in order: empty, then zero, then the two reserved codes.
            ' Example: "991" passes the first two checks and is refused by the third.
            If txtCODE.Text = "" Then
                SPKBEEP(4)
                DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "部門コードが未入力です。")
                txtCODE.Focus()
                Exit Sub
            End If

            If CLng(txtCODE.Text) = 0 Then
                SPKBEEP(4)
                DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "部門コードが不正です。")
                txtCODE.Focus()
                Exit Sub
            End If

            ' Codes 991 and 999 are refused here, so they can never be opened for editing from
            ' this form.
            If CLng(txtCODE.Text) = 991 Then
                SPKBEEP(4)
                DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "調剤売掛は変更・削除できません。")
                txtCODE.Focus()
                Exit Sub
            End If

            If CLng(txtCODE.Text) = 999 Then
                SPKBEEP(4)
                DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "調剤入金は変更・削除できません。")
                txtCODE.Focus()
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor

            ' The code is locked and the navigation buttons are hidden, so the record cannot be
            ' switched, printed or left until it is saved or cancelled.
            txtCODE.ReadOnly = True

            btnHYOJI.Visible = False
            btnCLOSE.Visible = False
            btnPRINT.Visible = False
            btnSYUKEI.Visible = False

            ' When M_BUMN_GET finds no record for the code, the panel opens blank in
            ' new-registration mode. The label text "新規登録" set here is what btnUPDATE_Click later
            ' tests to choose between insert and update.
            If Not M_BUMN_GET(txtCODE.Text) Then

                lblUPDKBN.Text = "新規登録"
                lblUPDKBN.Visible = True

                txtNAME.Text = ""

                txtNAME2.Text = ""
                cmbBGRP.SelectedIndex = -1   '部門グループ
                ' Both category combos start unselected, at -1. If left that way, btnUPDATE_Click
                ' saves 0 for them, the same as "設定しない".
                cmbBSKB1.SelectedIndex = -1   '集計区分
                cmbBSKB2.SelectedIndex = -1   '集計区分
                txtKINOU01.Text = ""     '機能１
                txtKINOU02.Text = ""     '機能２
                txtZEIKUBUN.Text = ""    '税区分
                cmbZEIRITSU.SelectedIndex = -1    '税率１
                cmbZEIRITSU2.SelectedIndex = -1    '税率２
                cmbZEIRITSU3.SelectedIndex = -1    '税率３
                cmbZEIRITSU4.SelectedIndex = -1    '税率４
                ' The save button borrows its image from btnTSUIKA in new mode and from btnHENKO
                ' in change mode.
                btnUPDATE.Image = btnTSUIKA.Image
                btnUPDATE.Visible = True
                btnDELETE.Visible = False

            Else

                lblUPDKBN.Text = "変更"
                lblUPDKBN.Visible = True

                SELIDX = -1

                ' The row whose code matches is painted pink and remembered in SELIDX; every other
                ' row is painted white. The string entered is compared with the numeric code, so
                ' for example "5" matches a stored 5.
                For I = 0 To M_BUMN_CNT - 1
                    If M_BUMN_TB(I).D0010 = txtCODE.Text Then
                        '色を変える
                        lvwICHIRAN.Items(I).BackColor = Color.LightPink
                        SELIDX = I
                    Else
                        '色を変える
                        lvwICHIRAN.Items(I).BackColor = Color.White
                    End If
                Next

                txtNAME.Text = M_BUMN.D0030
                txtNAME2.Text = M_BUMN.D0035
                ' The group selection is cleared first, so a stored group code that is neither 1
                ' nor 2 leaves no group selected. Saving then stops until a group is chosen.
                cmbBGRP.SelectedIndex = -1   '部門グループ

                For I = 0 To M_BGRP_CNT - 1
                    If M_BGRP_TB(I).D0010 = M_BUMN.D0020 Then
                        cmbBGRP.SelectedIndex = I
                        Exit For
                    End If
                Next

                ' A category value of 0 selects "設定しない". Any other value is looked up by
                ' M_BSKB_GET, and its name is put into the combo text. If the lookup fails, the
                ' combo is left as it was.
                If M_BUMN.D0150 = 0 Then          '集計区分
                    cmbBSKB1.SelectedIndex = 0
                Else
                    If M_BSKB_GET(M_BUMN.D0150) = True Then
                        cmbBSKB1.Text = M_BSKB.D0020
                    End If
                End If

                If M_BUMN.D0160 = 0 Then          '集計区分
                    cmbBSKB2.SelectedIndex = 0
                Else
                    If M_BSKB_GET(M_BUMN.D0160) = True Then
                        cmbBSKB2.Text = M_BSKB.D0020
                    End If
                End If

                ' Characters 1 and 2 of the function string D0060 are the two flags that
                ' btnUPDATE_Click writes at the start of that string.
                txtKINOU01.Text = Mid(M_BUMN.D0060, 1, 1)       '機能１
                txtKINOU02.Text = Mid(M_BUMN.D0060, 2, 1)       '機能２
                txtZEIKUBUN.Text = M_BUMN.D0050      '税区分
                cmbZEIRITSU.Text = M_BUMN.D0070    '税率１
                cmbZEIRITSU2.Text = M_BUMN.D0080    '税率２
                cmbZEIRITSU3.Text = M_BUMN.D0090    '税率３
                cmbZEIRITSU4.Text = M_BUMN.D0100    '税率４
                btnUPDATE.Image = btnHENKO.Image

                ' Codes 1 to 3 can be changed but not deleted. The delete button is hidden for
                ' them, and Cancel is moved to x=300 to fill its place; for other codes Cancel
                ' goes back to x=170.
                If CLng(txtCODE.Text) <= 3 Then
                    btnUPDATE.Visible = True
                    btnDELETE.Visible = False
                    btnCANCEL.Left = 300
                Else
                    btnUPDATE.Visible = True
                    btnDELETE.Visible = True
                    btnCANCEL.Left = 170
                End If

            End If

            Panel1.Visible = True

            Me.Cursor = Cursors.Default

            txtNAME.Focus()

        Catch ex As Exception
            ' The wait cursor is reset here as well, so an error part way through does not leave
            ' it showing.
            Me.Cursor = Cursors.Default
            Call ERROR_MESSAGE(Me.Name, "btnHYOJI_Click", ex.Message)
        End Try
    End Sub
    '****************************************************************
    '一覧クリック時
    '****************************************************************
    Private Sub lvwICHIRAN_Click(sender As Object, e As EventArgs) Handles lvwICHIRAN.Click

        Try

            If lvwICHIRAN.SelectedItems.Count = 0 Then
                Exit Sub
            End If

            ' The selected row's index picks the record from M_BUMN_TB, and the normal code-entry
            ' path then loads it into the panel.
            Dim I As Integer = lvwICHIRAN.SelectedItems(0).Index

            txtCODE.Text = M_BUMN_TB(I).D0010

            If txtCODE.Text <> "" Then
                btnHYOJI_Click(sender, e)
            End If

        Catch ex As Exception
            Call ERROR_MESSAGE(Me.Name, "lvwICHIRAN_KeyPress", ex.Message)
        End Try

    End Sub
    '****************************************************************
    '部門コードキー押し
    '****************************************************************
    Private Sub txtCODE_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCODE.KeyPress

        ' Enter runs the same lookup as the display button. Other keys are kept only if they are
        ' the digits 0 to 9 or Backspace.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            e.Handled = True
            btnHYOJI_Click(sender, e)
            Exit Sub
        End If
        '数字と制御キー以外なら、イベントをキャンセルする
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And _
            e.KeyChar <> vbBack Then
            e.Handled = True
        End If

    End Sub
    '****************************************************************
    '部門名キー押し
    '****************************************************************
    Private Sub txtNAME_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNAME.KeyPress

        ' Enter moves on to the next field in a fixed order: name, name 2, group, category 1,
        ' category 2, tax class, tax rate 1, tax rate 3, tax rate 4, flag 1, flag 2, then the save
        ' button. cmbZEIRITSU2 is not part of this order.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            e.Handled = True
            txtNAME2.Focus()
            Exit Sub
        End If

        ' Commas and double quotes cannot be typed into this field.
        If e.KeyChar = "," Or e.KeyChar = """" Then
            e.Handled = True
            Exit Sub
        End If

    End Sub
    '****************************************************************
    '部門名2キー押し
    '****************************************************************
    Private Sub txtNAME2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNAME2.KeyPress

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            e.Handled = True
            cmbBGRP.Focus()
            Exit Sub
        End If

        ' Commas and double quotes are refused here, the same as in the first name field.
        If e.KeyChar = "," Or e.KeyChar = """" Then
            e.Handled = True
            Exit Sub
        End If

    End Sub
    '****************************************************************
    '部門Gコンボボックスフォーカス取得
    '****************************************************************
    Private Sub cmbBGRP_GotFocus(sender As Object, e As EventArgs) Handles cmbBGRP.GotFocus
        ' Each combo box opens its drop-down list as soon as it receives focus, so the Enter-key
        ' order lands on an open list.
        cmbBGRP.DroppedDown = True
    End Sub
    '****************************************************************
    '部門Gコンボボックスキー押し
    '****************************************************************
    Private Sub cmbBGRP_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbBGRP.KeyPress

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            e.Handled = True
            cmbBSKB1.Focus()
            Exit Sub
        End If

    End Sub
    '****************************************************************
    '集計１コンボボックスフォーカス取得
    '****************************************************************
    Private Sub cmbSYUKEI1_GotFocus(sender As Object, e As EventArgs) Handles cmbBSKB1.GotFocus
        cmbBSKB1.DroppedDown = True
    End Sub
    '****************************************************************
    '集計区分１コンボボックスキー押し
    '****************************************************************
    Private Sub cmbSYUKEI1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbBSKB1.KeyPress

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            e.Handled = True
            cmbBSKB2.Focus()
            Exit Sub
        End If

    End Sub
    '****************************************************************
    '集計２コンボボックスフォーカス取得
    '****************************************************************
    Private Sub cmbSYUKEI2_GotFocus(sender As Object, e As EventArgs) Handles cmbBSKB2.GotFocus
        cmbBSKB2.DroppedDown = True
    End Sub
    '****************************************************************
    '集計区分２コンボボックスキー押し
    '****************************************************************
    Private Sub cmbSYUKEI2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbBSKB2.KeyPress

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            e.Handled = True
            txtZEIKUBUN.Focus()
            Exit Sub
        End If

    End Sub
    '****************************************************************
    '税区分キー押し
    '****************************************************************
    Private Sub txtZEIKUBUN_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtZEIKUBUN.KeyPress

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            e.Handled = True
            cmbZEIRITSU.Focus()
            Exit Sub
        End If

        ' Commas and double quotes are refused in the tax class field, although btnUPDATE_Click
        ' accepts only 0, 1 or 2 there anyway.
        If e.KeyChar = "," Or e.KeyChar = """" Then
            e.Handled = True
            Exit Sub
        End If

    End Sub
    '****************************************************************
    '税率コンボボックスフォーカス取得
    '****************************************************************
    Private Sub cmbZEIRITSU_GotFocus(sender As Object, e As EventArgs) Handles cmbZEIRITSU.GotFocus
        cmbZEIRITSU.DroppedDown = True
    End Sub
    '****************************************************************
    '税率コンボボックスキー押し
    '****************************************************************
    Private Sub cmbZEIRITSU_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbZEIRITSU.KeyPress

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            e.Handled = True
            ' Enter skips tax rate 2 and goes straight to tax rate 3.
            cmbZEIRITSU3.Focus()
            Exit Sub
        End If

    End Sub
    '****************************************************************
    '税率３コンボボックスフォーカス取得
    '****************************************************************
    Private Sub cmbZEIRITSU3_GotFocus(sender As Object, e As EventArgs) Handles cmbZEIRITSU3.GotFocus
        cmbZEIRITSU3.DroppedDown = True
    End Sub
    '****************************************************************
    '税率３コンボボックスキー押し
    '****************************************************************
    Private Sub cmbZEIRITSU3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbZEIRITSU3.KeyPress

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            e.Handled = True
            cmbZEIRITSU4.Focus()
            Exit Sub
        End If

    End Sub

    '****************************************************************
    '税率4コンボボックスフォーカス取得
    '****************************************************************
    Private Sub cmbZEIRITSU4_GotFocus(sender As Object, e As EventArgs) Handles cmbZEIRITSU4.GotFocus
        cmbZEIRITSU4.DroppedDown = True
    End Sub
    '****************************************************************
    '税率４コンボボックスキー押し
    '****************************************************************
    Private Sub cmbZEIRITSU4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbZEIRITSU4.KeyPress

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            e.Handled = True
            ' Enter from the last tax rate moves on to the first function flag.
            txtKINOU01.Focus()
            Exit Sub
        End If

    End Sub
    '****************************************************************
    '機能１キー押し
    '****************************************************************
    Private Sub txtKINOU01_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtKINOU01.KeyPress

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            e.Handled = True
            txtKINOU02.Focus()
            Exit Sub
        End If

        ' Commas and double quotes are refused in both function flag fields, which accept only 0
        ' or 1 on save.
        If e.KeyChar = "," Or e.KeyChar = """" Then
            e.Handled = True
            Exit Sub
        End If

    End Sub
    '****************************************************************
    '機能２キー押し
    '****************************************************************
    Private Sub txtKINOU02_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtKINOU02.KeyPress

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            e.Handled = True
            ' Enter from the last flag moves focus to the save button.
            btnUPDATE.Focus()
            Exit Sub
        End If

        If e.KeyChar = "," Or e.KeyChar = """" Then
            e.Handled = True
            Exit Sub
        End If

    End Sub
    '****************************************************************
    '更新ボタン押下
    '****************************************************************
    Private Sub btnUPDATE_Click(sender As Object, e As EventArgs) Handles btnUPDATE.Click

        ' Validation stops at the first failure with a beep and a message, and the panel stays
        ' open. The rules are: name not blank, a group chosen, tax class 0, 1 or 2, tax rate 1
        ' chosen, and each flag 0 or 1.
        If Trim(txtNAME.Text) = "" Then
            SPKBEEP(4)
            DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "部門名（売上）が未入力です。")
            Exit Sub
        End If

        If cmbBGRP.SelectedIndex < 0 Then
            SPKBEEP(4)
            DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "部門グループを選んでください。")
            Exit Sub
        End If

        If txtZEIKUBUN.Text <> "0" And txtZEIKUBUN.Text <> "1" And txtZEIKUBUN.Text <> "2" Then
            SPKBEEP(4)
            DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "税区分が不正です。")
            Exit Sub
        End If

        If cmbZEIRITSU.SelectedIndex < 0 Then
            SPKBEEP(4)
            DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "税率を選んでください。")
            Exit Sub
        End If

        If txtKINOU01.Text <> "0" And txtKINOU01.Text <> "1" Then
            SPKBEEP(4)
            DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "値引可否区分が不正です。")
            Exit Sub
        End If

        If txtKINOU02.Text <> "0" And txtKINOU02.Text <> "1" Then
            SPKBEEP(4)
            DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "ポイント付与区分が不正です。")
            Exit Sub
        End If

        ' An unselected tax rate 3 or 4 copies the choice made for rate 1. Example: rate 1 at
        ' index 1 ("8") gives rates 3 and 4 the value "8".
        If cmbZEIRITSU3.SelectedIndex < 0 Then
            cmbZEIRITSU3.SelectedIndex = cmbZEIRITSU.SelectedIndex
        End If
        If cmbZEIRITSU4.SelectedIndex < 0 Then
            cmbZEIRITSU4.SelectedIndex = cmbZEIRITSU.SelectedIndex
        End If

        M_BUMN.D0010 = txtCODE.Text         '部門コード
        ' The group code comes from M_BGRP_TB at the same index as the combo selection, so index 1
        ' stores code 2.
        M_BUMN.D0020 = M_BGRP_TB(cmbBGRP.SelectedIndex).D0010   '部門グループ
        M_BUMN.D0030 = txtNAME.Text 'ネーム
        M_BUMN.D0035 = txtNAME2.Text      'カナネーム
        M_BUMN.D0040 = "0"                 '税転嫁可否
        M_BUMN.D0050 = txtZEIKUBUN.Text    '税区分
        ' The function string is 16 characters: the two flags followed by 14 zeros. Example: flags
        ' "1" and "0" give "10" and then 14 zeros.
        M_BUMN.D0060 = txtKINOU01.Text + txtKINOU02.Text + "00000000000000" '機能
        M_BUMN.D0070 = cmbZEIRITSU.Text         '税率１
        ' Tax rate 2 is always stored as 0, whatever cmbZEIRITSU2 shows.
        M_BUMN.D0080 = 0                   '税率２
        M_BUMN.D0090 = cmbZEIRITSU3.Text         '税率３
        M_BUMN.D0100 = cmbZEIRITSU4.Text         '税率４

        ' The combo index is reduced by one to skip the "設定しない" item. Example: index 2 stores
        ' M_BSKB_TB(1).D0010, while index 0 or -1 stores 0.
        If cmbBSKB1.SelectedIndex > 0 Then
            M_BUMN.D0150 = M_BSKB_TB(cmbBSKB1.SelectedIndex - 1).D0010             '集計区分１
        Else
            M_BUMN.D0150 = 0
        End If
        If cmbBSKB2.SelectedIndex > 0 Then
            M_BUMN.D0160 = M_BSKB_TB(cmbBSKB2.SelectedIndex - 1).D0010             '集計区分２
        Else
            M_BUMN.D0160 = 0
        End If

        ' The choice between insert and update rests only on the mode label set by btnHYOJI_Click.
        If lblUPDKBN.Text = "新規登録" Then
            If M_BUMN_INS() = False Then
                SPKBEEP(4)
                DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "部門の登録に失敗しました。")
                Exit Sub
            End If
        Else
            If M_BUMN_UPD() = False Then
                SPKBEEP(4)
                DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "部門の更新に失敗しました。")
                Exit Sub
            End If
        End If

        ' M_MSTUPD_UPD is called with "updbumn" only after an insert or update has succeeded.
        M_MSTUPD_UPD("updbumn")

        ' The list is reloaded and the screen cleared only if re-reading all departments succeeds;
        ' otherwise the panel stays open with the saved values.
        If M_BUMN_GETALL("") = True Then
            '一覧表示
            ICHIRAN_HYOUJI()
            '画面クリア
            GAMEN_CLEAR()
        End If

    End Sub
    '****************************************************************
    '削除ボタン押下
    '****************************************************************
    Private Sub btnDELETE_Click(sender As Object, e As EventArgs) Handles btnDELETE.Click

        ' The confirmation is passed through globals. The frm92KAKUNIN_* values and
        ' SYS_BLACKBACK_FORM are set before frm01BACKFORM is shown modally, and the answer is read
        ' back from frm92KAKUNIN_STS. The default answer is "NO".
        frm92KAKUNIN_DEFAULT = "NO"
        frm92KAKUNIN_TITLE = "確認"
        frm92KAKUNIN_MSG1 = "この部門を削除しますか？"
        frm92KAKUNIN_MSG2 = ""
        SYS_BLACKBACK_FORM = "frm92KAKUNIN"
        Dim frm As New frm01BACKFORM
        'フォームの表示
        frm.ShowDialog()
        frm.Dispose()
        If frm92KAKUNIN_STS = "YES" Then

            ' Only the code is put into M_BUMN before M_BUMN_DEL is called.
            M_BUMN.D0010 = txtCODE.Text

            If M_BUMN_DEL() = True Then
                ' After a successful delete, the same refresh steps run as after a save.
                M_MSTUPD_UPD("updbumn")
                If M_BUMN_GETALL("") = True Then
                    '一覧表示
                    ICHIRAN_HYOUJI()
                    '画面クリア
                    GAMEN_CLEAR()
                End If
            Else
                SPKBEEP(4)
                DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "部門マスタの削除に失敗しました。")
            End If

        End If
    End Sub
    '****************************************************************
    'キャンセル
    '****************************************************************
    Private Sub btnCANCEL_Click(sender As Object, e As EventArgs) Handles btnCANCEL.Click
        ' Cancel throws away what was typed in the panel and goes back to code entry without
        ' saving.
        GAMEN_CLEAR()
    End Sub

    '****************************************************************
    'ウインドウクローズ
    '****************************************************************
    Private Sub btnCLOSE_Click(sender As Object, e As EventArgs) Handles btnCLOSE.Click
        Me.Close()
    End Sub

    '一覧表印刷
    Private Sub btnPRINT_Click(sender As Object, e As EventArgs)
        Try
            ' The report is described through SYS_PRINT_* globals: A4 portrait, 2 columns, and at
            ' most 40 lines (GYOMAX).
            SYS_PRINT_TITLE = "部門マスタ一覧"
            SYS_PRINT_PAPER_SIZE = "A4"
            SYS_PRINT_PAPER_MUKI = "縦"
            SYS_PRINT_HEADER = 1
            SYS_PRINT_KOUSU = 2
            SYS_PRINT_GYOHABA = 5
            SYS_PRINT_GYOMAX = 40

            ' VB array bounds are inclusive, so each array gets one spare slot. With 2 columns,
            ' KOUTB has indexes 0 to 2, and with n list rows, GYOTB runs from 0 to n in its first
            ' dimension.
            SYS_PRINT_KOUTB = New SYS_PRINT_REC(SYS_PRINT_KOUSU) {}
            SYS_PRINT_SEIGYO = New String(lvwICHIRAN.Items.Count) {}
            SYS_PRINT_GYOTB = New String(lvwICHIRAN.Items.Count, SYS_PRINT_KOUSU) {}

            SYS_PRINT_KOUTB(0).KNAME = "ｺｰﾄﾞ"
            SYS_PRINT_KOUTB(0).KSIZE = 20
            SYS_PRINT_KOUTB(0).KTYPE = 1

            SYS_PRINT_KOUTB(1).KNAME = "部門名"
            SYS_PRINT_KOUTB(1).KSIZE = 150
            SYS_PRINT_KOUTB(1).KTYPE = 0

            ' Each printed row takes the code and name from list sub-items 1 and 2, and sub-item 0
            ' is left empty. The "L" control mark is set for every row.
            For intI As Integer = 0 To lvwICHIRAN.Items.Count - 1
                SYS_PRINT_SEIGYO(intI) = "L"
                SYS_PRINT_GYOTB(intI, 0) = lvwICHIRAN.Items(intI).SubItems(1).Text
                SYS_PRINT_GYOTB(intI, 1) = lvwICHIRAN.Items(intI).SubItems(2).Text
            Next
            SYS_PRINT_GYOSU = lvwICHIRAN.Items.Count

            ' The print screen is opened through the same modal back form, chosen by its name in
            ' SYS_BLACKBACK_FORM.
            SYS_BLACKBACK_FORM = "frm59帳票印刷"
            Dim frm As New frm01BACKFORM
            Call frm.ShowDialog()

        Catch ex As Exception
            Call ERROR_MESSAGE(Me.Name, "btnPRINT_Click", ex.Message)
        End Try
    End Sub

    'ヘルプ
    Private Sub picHELP_Click(sender As Object, e As EventArgs) Handles picHELP.Click
        ' The help screen gets this form's title and the fixed key "H10_03".
        Call HELP_GAMEN(lblTITLE.Text, "H10_03")
    End Sub

    Private Sub btnSYUKEI_Click(sender As Object, e As EventArgs) Handles btnSYUKEI.Click
        ' Opens the summary-category maintenance through the modal back form, then rebuilds both
        ' category combos from M_BSKB_TB and M_BSKB_CNT as they stand when it closes. Both combos
        ' go back to "設定しない".
        SYS_BLACKBACK_FORM = "frm72MNT_部門集計区分"
        Dim frm As New frm01BACKFORM
        'フォームの表示
        frm.ShowDialog()
        frm.Dispose()
        BSKB_ICHIRAN_HYOUJI()
    End Sub
End Class
