''' <summary>
''' A maintenance screen for reason records, each keyed by a category (1, 3 or 4) and a nonzero
''' numeric code. Entering a category fills lvwICHIRAN from M_RIYU_TB. Entering a code, or clicking
''' a row, runs btnHYOJI_Click, which looks the code up and opens the edit panel in new-record or
''' change mode. btnUPDATE_Click and btnDELETE_Click write through the shared M_RIYU record, call
''' M_MSTUPD_UPD("updriyu"), rebuild the list and reset the screen with GAMEN_CLEAR. lblUPDKBN's
''' text doubles as the mode flag that chooses insert or update, and SELIDX tracks the highlighted
''' row across these methods.
''' </summary>
Public Class frm75MNT_理由
    ''' <summary>
    ''' Index of the row highlighted pink for the record being edited, or -1 for none. Rows are
    ''' added in M_RIYU_TB order, so one index addresses both the list row and the table entry.
    ''' </summary>
    Private SELIDX As Integer

    Private Sub frm75MNT_理由_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Call TraceOut("【" & Me.Name & "】開始", 0)
            ' Saves the caller's form name in a single slot so ME_FormClosing can restore it when
            ' this form closes.
            SYS_FORM_NAME_SAV2 = SYS_FORM_NAME
            SYS_FORM_NAME = Me.Name

            ' The form stays on top only when PARA1 of system table entry 15 is "1".
            If M_SYSF_TB(15).PARA1 = "1" Then
                Me.TopMost = True
            End If

            Call DSP_ERROR_MSG(Me.StatusStrip1, Me.lblERRMSG, "", True)
            ' Set before GAMEN_CLEAR so that it does not try to recolor a row of the still-empty
            ' list.
            SELIDX = -1


            Call GAMEN_CLEAR()
            Me.txtKUBUN.Text = ""
            Me.ActiveControl = Me.txtKUBUN

            ' An empty ContextMenu replaces the TextBox's default edit menu, so menu paste cannot
            ' get past the digit filter in txtCODE_KeyPress.
            Me.txtCODE.ContextMenu = New ContextMenu

            Me.lblBARHD.Visible = False
            ' 259 is the same narrow width that ICHIRAN_HYOUJI uses for 19 rows or fewer.
            Me.lvwICHIRAN.Width = 259

            Me.ToolTip1.SetToolTip(Me.txtNAME, "")

            ' These rates are offered for categories 3 and 4; a new record of those categories
            ' starts at "10".
            Me.cmbZEIRITSU.Items.Clear()
            Me.cmbZEIRITSU.Items.Add("0")
            Me.cmbZEIRITSU.Items.Add("8")
            Me.cmbZEIRITSU.Items.Add("10")


        Catch ex As Exception
            Call ERROR_MESSAGE(Me.Name, "frm72MNT_BUMON_Load", ex.Message)
        End Try
    End Sub

    Private Sub ME_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Call TraceOut("【" & Me.Name & "】終了", 0)
        SYS_FORM_NAME = SYS_FORM_NAME_SAV2
    End Sub
    Private Sub frm75MNT_理由_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Escape cancels an open edit panel and closes the form only when no panel is showing. F9
        ' deletes only while a loaded record shows btnDELETE. F12 or numpad plus saves even with
        ' the panel hidden, but txtNAME is then empty and the name check stops the save.
        Select Case e.KeyData
            Case Keys.Escape
                If pnlNAIYO.Visible = True Then
                    Call btnCANCEL_Click(sender, e)
                Else
                    Call btnCLOSE_Click(sender, e)
                End If
            Case Keys.F9
                If btnDELETE.Visible = True Then Call btnDELETE_Click(sender, e)
            Case Keys.F12, Keys.Add
                Call btnUPDATE_Click(sender, e)
        Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' Returns the screen to the input state: unlocks category and code, hides the panel and clears
    ''' the mode label. SELIDX itself is reset by ICHIRAN_HYOUJI or btnHYOJI_Click, not here.
    ''' </summary>
    Private Sub GAMEN_CLEAR()
        ' Keeps Items(SELIDX) in range; for example, with 5 rows and SELIDX 5 the recolor is
        ' skipped.
        If SELIDX > -1 AndAlso
            SELIDX < M_RIYU_CNT Then
            Me.lvwICHIRAN.Items(SELIDX).BackColor = Color.White
        End If

        Me.txtKUBUN.ReadOnly = False
        Me.txtCODE.ReadOnly = False
        Me.btnHYOJI.Visible = True

        Me.txtCODE.Text = ""
        Me.lblUPDKBN.Text = ""
        Me.lblUPDKBN.Visible = False
        Me.txtNAME.Text = ""
        Me.btnDELETE.Visible = False

        Me.pnlNAIYO.Visible = False

        Call DSP_ERROR_MSG(Me.StatusStrip1, Me.lblERRMSG, "", True)
    End Sub

    Private Sub txtKUBUN_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtKUBUN.KeyPress
        ' Enter validates the category and loads its list; any other key except a digit or
        ' Backspace is discarded.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            Call DSP_ERROR_MSG(Me.StatusStrip1, Me.lblERRMSG, "", True)
            If Me.txtKUBUN.Text = "" Then
                Call SPKBEEP(4)
                Call DSP_ERROR_MSG(Me.StatusStrip1, Me.lblERRMSG, "理由区分を入力してください。", True)
                Exit Sub
            End If

            ' Only 1, 3 and 4 are accepted; for example, "2" beeps and stops with focus left in
            ' txtKUBUN.
            If Me.txtKUBUN.Text <> "1" And
                Me.txtKUBUN.Text <> "3" And
                Me.txtKUBUN.Text <> "4" Then
                Call SPKBEEP(4)
                Call DSP_ERROR_MSG(Me.StatusStrip1, Me.lblERRMSG, "理由区分ガ不正です。", True)
                Exit Sub
            End If

            ' The list is rebuilt only when M_RIYU_GETALL returns True; otherwise the previous
            ' rows stay, and focus still moves to txtCODE.
            If (M_RIYU_GETALL(Me.txtKUBUN.Text, "")) Then
                Call ICHIRAN_HYOUJI()
            End If

            Me.txtCODE.Focus()

        ElseIf (e.KeyChar < "0" Or "9" < e.KeyChar) And
            e.KeyChar <> vbBack Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the list from the first M_RIYU_CNT entries of M_RIYU_TB, with a blank first column,
    ''' then D0020 and D0030.
    ''' </summary>
    Private Sub ICHIRAN_HYOUJI()
        Me.lvwICHIRAN.FullRowSelect = True
        Me.lvwICHIRAN.Items.Clear()
        ' Clearing the items drops any highlight, so the index is reset with it.
        SELIDX = -1

        ' Above 19 rows the list widens from 259 to 280 and lblBARHD is shown; for example, 20
        ' rows give width 280.
        If M_RIYU_CNT > 19 Then
            Me.lblBARHD.Visible = True
            Me.lvwICHIRAN.Width = 280
        Else
            Me.lblBARHD.Visible = False
            Me.lvwICHIRAN.Width = 259
        End If

        For ctr As Integer = 0 To M_RIYU_CNT - 1
            Me.lvwICHIRAN.Items.Add(New ListViewItem(New String() {New String(CType("", Char())),
                                                                   New String(CType(CStr(M_RIYU_TB(ctr).D0020), Char())),
                                                                   New String(CType(M_RIYU_TB(ctr).D0030, Char()))
                                                                   }))

            ' Rows with D0050 = "1" are grey, and btnHYOJI_Click refuses to edit these.
            If M_RIYU_TB(ctr).D0050 = "1" Then
                Me.lvwICHIRAN.Items(ctr).BackColor = Color.LightGray
            Else
                Me.lvwICHIRAN.Items(ctr).BackColor = Color.White
            End If

        Next

    End Sub

    ''' <summary>
    ''' Validates the category and code, locks both, then opens the panel in new mode when
    ''' M_RIYU_GET returns False and in change mode otherwise, reading the found values from M_RIYU.
    ''' </summary>
    Private Sub btnHYOJI_Click(sender As Object, e As EventArgs) Handles btnHYOJI.Click
        Try
            Call DSP_ERROR_MSG(Me.StatusStrip1, Me.lblERRMSG, "", True)

            If Me.txtKUBUN.Text <> "1" And
                Me.txtKUBUN.Text <> "3" And
                Me.txtKUBUN.Text <> "4" Then
                Call SPKBEEP(4)
                Call DSP_ERROR_MSG(Me.StatusStrip1, Me.lblERRMSG, "理由区分が不正です。", True)
                Me.txtCODE.Focus()
                Exit Sub
            End If

            If Me.txtCODE.Text = "" Then
                Call SPKBEEP(4)
                Call DSP_ERROR_MSG(Me.StatusStrip1, Me.lblERRMSG, "理由コードが未入力です。", True)
                Me.txtCODE.Focus()
                Exit Sub
            End If

            If IsNumeric(Me.txtCODE.Text) = False Then
                Call SPKBEEP(4)
                Call DSP_ERROR_MSG(Me.StatusStrip1, Me.lblERRMSG, "理由コードが不正です。", True)
                Me.txtCODE.Focus()
                Exit Sub
            End If

            ' A zero code is rejected even when padded; for example, "000" passes IsNumeric, but
            ' CInt gives 0. A digit string too large for Integer makes CInt throw, and the Catch
            ' reports it.
            If CInt(Me.txtCODE.Text) = 0 Then
                Call SPKBEEP(4)
                Call DSP_ERROR_MSG(Me.StatusStrip1, Me.lblERRMSG, "理由コードが不正です。", True)
                Me.txtCODE.Focus()
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor

            ' Locking the key keeps the record being edited fixed until GAMEN_CLEAR unlocks it.
            Me.txtKUBUN.ReadOnly = True
            Me.txtCODE.ReadOnly = True
            Me.btnHYOJI.Visible = False

            ' Category 1 gets a taller name box with a 40-character limit and hides pnlZAIKBN;
            ' categories 3 and 4 get 20 characters and show it.
            Select Case Me.txtKUBUN.Text
                Case "1"
                    Me.txtNAME.Height = 60
                    Me.txtNAME.MaxLength = 40
                    Me.pnlZAIKBN.Visible = False
                Case "3", "4"
                    Me.txtNAME.Height = 30
                    Me.txtNAME.MaxLength = 20
                    Me.pnlZAIKBN.Visible = True
            End Select

            If M_RIYU_GET(Me.txtKUBUN.Text, Me.txtCODE.Text) = False Then
                ' This exact text is what btnUPDATE_Click tests to choose M_RIYU_INS over
                ' M_RIYU_UPD.
                Me.lblUPDKBN.Text = "新規登録"
                Me.lblUPDKBN.Visible = True

                Me.txtNAME.Text = ""
                If Me.txtKUBUN.Text <> "1" Then
                    Me.txtZEIKUBUN.Text = "0"
                    Me.cmbZEIRITSU.Text = "10"
                    Me.txtINPKBN.Text = "0"
                Else
                    ' Type 1 keeps the values the hidden boxes start with.
                    Me.txtZEIKUBUN.Text = "1"
                    Me.txtINPKBN.Text = "1"
                End If

                ' The save button borrows its image from btnTSUIKA or btnHENKO to show the current
                ' mode.
                Me.btnUPDATE.Image = Me.btnTSUIKA.Image
                Me.btnDELETE.Visible = False

            Else
                ' A record with D0050 = "1" is locked: the panel stays hidden, and only the code
                ' box is unlocked, so the category stays read-only until GAMEN_CLEAR.
                If M_RIYU.D0050 = "1" Then
                    Call SPKBEEP(4)
                    Call DSP_ERROR_MSG(Me.StatusStrip1, Me.lblERRMSG, M_RIYU.D0030 & "は変更・削除できません。", True)
                    Me.Cursor = Cursors.Default
                    Me.txtCODE.ReadOnly = False
                    Me.pnlNAIYO.Visible = False
                    Me.lblUPDKBN.Text = ""
                    Me.lblUPDKBN.Visible = False
                    Me.txtNAME.Text = ""
                    Me.btnDELETE.Visible = False

                    Me.txtCODE.Focus()
                    Me.btnHYOJI.Visible = True
                    Exit Sub

                End If
                Me.lblUPDKBN.Text = "変更"
                Me.lblUPDKBN.Visible = True

                ' Each row is recolored; the row whose D0020 equals the typed code turns pink and
                ' is recorded in SELIDX, which stays -1 when no row matches.
                SELIDX = -1
                For ctr As Integer = 0 To M_RIYU_CNT - 1
                    If M_RIYU_TB(ctr).D0020 = Me.txtCODE.Text Then
                        Me.lvwICHIRAN.Items(ctr).BackColor = Color.LightPink
                        SELIDX = ctr
                    Else
                        Me.lvwICHIRAN.Items(ctr).BackColor = Color.White
                    End If
                Next

                Me.txtNAME.Text = M_RIYU.D0030
                ' Both branches load D0110 and D0130; only categories 3 and 4 show the stored rate
                ' D0120.
                If Me.txtKUBUN.Text <> "1" Then
                    Me.txtZEIKUBUN.Text = M_RIYU.D0110
                    Me.cmbZEIRITSU.Text = M_RIYU.D0120
                    Me.txtINPKBN.Text = M_RIYU.D0130
                Else
                    Me.txtZEIKUBUN.Text = M_RIYU.D0110
                    Me.txtINPKBN.Text = M_RIYU.D0130
                End If

                Me.btnUPDATE.Image = Me.btnHENKO.Image
                Me.btnDELETE.Visible = True

            End If

            Me.pnlNAIYO.Visible = True
            Me.Cursor = Cursors.Default
            Me.txtNAME.Focus()

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Call ERROR_MESSAGE(Me.Name, "btnHYOJI_Click", ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Copies the clicked row's D0020 into txtCODE and runs the same lookup as the display button.
    ''' </summary>
    Private Sub lvwICHIRAN_Click(sender As Object, e As EventArgs) Handles lvwICHIRAN.Click
        Try

            If Me.lvwICHIRAN.SelectedItems.Count = 0 Then Exit Sub
            Dim Idx As Integer = Me.lvwICHIRAN.SelectedItems.Item(0).Index

            Me.txtCODE.Text = M_RIYU_TB(Idx).D0020
            If Me.txtCODE.Text <> "" Then
                Call btnHYOJI_Click(sender, e)
            End If

        Catch ex As Exception
            Call ERROR_MESSAGE(Me.Name, "lvwICHIRAN_KeyPress", ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Enter runs the lookup; only digits and Backspace can be typed.
    ''' </summary>
    Private Sub txtCODE_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCODE.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            Call btnHYOJI_Click(sender, e)
        ElseIf (e.KeyChar < "0" Or "9" < e.KeyChar) And
            e.KeyChar <> vbBack Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtNAME_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNAME.KeyPress
        If e.KeyChar = Chr(13) Then

            e.Handled = True
            Me.btnUPDATE.Focus()

        ElseIf e.KeyChar = "," Or e.KeyChar = """" Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Copies the screen into M_RIYU, then inserts or updates depending on lblUPDKBN.
    ''' </summary>
    Private Sub btnUPDATE_Click(sender As Object, e As EventArgs) Handles btnUPDATE.Click
        If Trim(Me.txtNAME.Text) = "" Then
            Call SPKBEEP(4)
            Call DSP_ERROR_MSG(Me.StatusStrip1, Me.lblERRMSG, "理由名が未入力です。", True)
            Exit Sub
        End If

        M_RIYU.D0010 = Me.txtKUBUN.Text
        M_RIYU.D0020 = Me.txtCODE.Text
        M_RIYU.D0030 = Me.txtNAME.Text

        ' D0050 is always written as "0", so a record saved here is never in the locked state that
        ' btnHYOJI_Click refuses.
        M_RIYU.D0040 = "0"
        M_RIYU.D0050 = "0"
        M_RIYU.D0060 = ""

        M_RIYU.D0110 = Me.txtZEIKUBUN.Text
        ' Category 1 always stores rate 0, whatever the combo box shows.
        If Me.txtKUBUN.Text = "1" Then
            M_RIYU.D0120 = 0
        Else
            M_RIYU.D0120 = Me.cmbZEIRITSU.Text
        End If
        M_RIYU.D0130 = Me.txtINPKBN.Text

        If Me.lblUPDKBN.Text = "新規登録" Then
            If M_RIYU_INS() = False Then
                Call SPKBEEP(4)
                Call DSP_ERROR_MSG(Me.StatusStrip1, Me.lblERRMSG, "理由の登録に失敗しました。", True)
                Exit Sub
            End If
        Else
            If M_RIYU_UPD() = False Then
                Call SPKBEEP(4)
                Call DSP_ERROR_MSG(Me.StatusStrip1, Me.lblERRMSG, "理由の更新に失敗しました。", True)
                Exit Sub
            End If
        End If

        ' Runs only after a successful write; its result is not checked.
        Call M_MSTUPD_UPD("updriyu")

        ' The list is rebuilt before GAMEN_CLEAR, so the clear sees SELIDX -1. If the reload
        ' fails, the panel stays open with the entered values.
        If (M_RIYU_GETALL(Me.txtKUBUN.Text, "")) Then
            Call ICHIRAN_HYOUJI()
            Call GAMEN_CLEAR()
            Me.txtCODE.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Passes the prompt to the confirmation dialog through the frm92KAKUNIN_* globals, with "NO"
    ''' as the default. SYS_BLACKBACK_FORM names the dialog shown by frm01BACKFORM, and the answer
    ''' is read back from frm92KAKUNIN_STS.
    ''' </summary>
    Private Sub btnDELETE_Click(sender As Object, e As EventArgs) Handles btnDELETE.Click

        frm92KAKUNIN_DEFAULT = "NO"
        frm92KAKUNIN_TITLE = "確認"
        frm92KAKUNIN_MSG1 = "この理由コードを削除しますか？"
        frm92KAKUNIN_MSG2 = ""
        SYS_BLACKBACK_FORM = "frm92KAKUNIN"

        Dim f As New frm01BACKFORM
        f.ShowDialog()
        f.Dispose()

        If frm92KAKUNIN_STS = "YES" Then
            ' Only the key fields D0010 and D0020 are set for the delete.
            M_RIYU.D0010 = Me.txtKUBUN.Text
            M_RIYU.D0020 = Me.txtCODE.Text
            If M_RIYU_DEL() Then

                Call M_MSTUPD_UPD("updriyu")

                If (M_RIYU_GETALL(Me.txtKUBUN.Text, "")) Then
                    Call ICHIRAN_HYOUJI()
                    Call GAMEN_CLEAR()
                    Me.txtCODE.Focus()
                End If

            Else
                ' On failure the panel stays open so the operator can retry or cancel.
                Call SPKBEEP(4)
                Call DSP_ERROR_MSG(Me.StatusStrip1, Me.lblERRMSG, "理由マスタの削除に失敗しました。", True)

            End If
        End If
    End Sub

    Private Sub btnCANCEL_Click(sender As Object, e As EventArgs) Handles btnCANCEL.Click
        Call GAMEN_CLEAR()
        Me.txtCODE.Focus()
    End Sub

    Private Sub btnCLOSE_Click(sender As Object, e As EventArgs) Handles btnCLOSE.Click
        Me.Close()
    End Sub

    Private Sub picHELP_Click(sender As Object, e As EventArgs) Handles picHELP.Click
        ' Opens help with the screen title and topic id "H10_07".
        Call HELP_GAMEN(Me.lblTITLE.Text, "H10_07")
    End Sub

    Private Sub txtKUBUN_TextChanged(sender As Object, e As EventArgs) Handles txtKUBUN.TextChanged

    End Sub

End Class
