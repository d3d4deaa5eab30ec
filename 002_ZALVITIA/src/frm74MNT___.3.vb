' Drives the product maintenance screen. It validates and normalises a product code, looks the
' code up, and fills the edit panel with blanks for a new product or with the stored record.
' MEISAI_HYOJI_SYORI is the hub: the list click calls it directly, while Enter in the code box and
' the in-store code button call btnHYOJI_Click instead. The classification combos form a
' three-level cascade in which each level's SelectedIndexChanged rebuilds the next level's list,
' so level 1 must be set before level 2, and level 2 before level 3. The remaining handlers filter
' typed characters and move focus down the form on Enter.
Partial Public Class frm74MNT_商品
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With intKUBUN 0 the typed code is padded or trimmed before lookup; any other value, as
    ''' passed from the list click, uses the code exactly as given. Every validation failure beeps,
    ''' shows a status message, returns focus to the code box and leaves the panel untouched.
    ''' </summary>
    Private Sub MEISAI_HYOJI_SYORI(ByVal intKUBUN As Integer)
        '========================================================================================
        '   処理説明：商品情報を画面に表示する（元：btnHYOJI_Click)
        '========================================================================================
        Try
            ' Clears any earlier message before the checks run.
            Call DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)
            '商品コード
            If txtCODE.Text = "" Then
                Call SPKBEEP(4)
                Call DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "商品コードが未入力です。", True)
                txtCODE.Focus()
                Exit Sub
            ElseIf IsNumeric(txtCODE.Text) = False Then
                ' Pasting can bring in non-digits despite the key filter on txtCODE, so the text
                ' is checked again here.
                Call SPKBEEP(4)
                Call DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "商品コードは数字で設定してください。", True)
                txtCODE.Focus()
                Exit Sub
            ElseIf CLng(txtCODE.Text) = 0 Then
                Call SPKBEEP(4)
                Call DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "商品コードが不正です。", True)
                txtCODE.Focus()
                Exit Sub
            End If
            '商品コード補正
            If intKUBUN = 0 Then
                If txtCODE.Text.Length < 13 Then
                    ' Short codes are left-padded with zeros to 13 characters, e.g. 4901234
                    ' becomes 0000004901234; codes of 13 to 16 characters pass unchanged.
                    txtCODE.Text = Strings.Right("0000000000000" & txtCODE.Text, 13)
                ElseIf txtCODE.Text.Length > 16 Then
                    ' Codes longer than 16 characters keep only their first 16.
                    txtCODE.Text = Strings.Left(txtCODE.Text, 16)
                End If
            End If
            '商品コード⇒チェックデジット算出
            lblCD.Text = CALC_CHECK_DIGIT(txtCODE.Text)
            ' The computed digit is compared with the code's last character. On a match the label
            ' is cleared; otherwise it keeps showing the computed digit. A mismatched code is
            ' still accepted when M_ITEM_GET finds it, so stored codes that fail the digit rule
            ' stay editable.
            If lblCD.Text = Strings.Right(txtCODE.Text, 1) Then
                lblCD.Text = ""
            Else
                '既存チェック
                If M_ITEM_GET(txtCODE.Text) = False Then
                    Call SPKBEEP(4)
                    Call DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "チェックディジットが違います。", True)
                    txtCODE.Focus()
                    Exit Sub
                End If
            End If
            Me.Cursor = Cursors.WaitCursor
            'マスタ登録
            lblMSG1.Visible = False
            ' The code box becomes read-only and btnHYOJI, btnINST_ADD, btnCLOSE, btnPRINT,
            ' btnSELFMEDI, btnIMPORT and btnEXPORT are hidden while a record is open;
            ' btnJAN_HENKO_Click is the shown way to unlock the code again.
            txtCODE.ReadOnly = True
            btnHYOJI.Visible = False
            btnINST_ADD.Visible = False
            btnCLOSE.Visible = False
            btnPRINT.Visible = False
            btnSELFMEDI.Visible = False
            btnIMPORT.Visible = False
            btnEXPORT.Visible = False
            S_SYOHIN_TOROKU = 0
            '20210115
            S_SYOHIN.itmname = ""
            S_SYOHIN.itmkana = ""
            ' Both S_SYOHIN names are blanked just before this lookup. On a miss, any name present
            ' afterwards therefore came from this M_ITEM_GET call, not from an earlier code, and
            ' that name pre-fills the new record and reveals lblMSG1.
            If M_ITEM_GET(txtCODE.Text) = False Then
                lblUPDKBN.Text = "新規登録"
                If S_SYOHIN.itmname <> "" Then
                    lblMSG1.Visible = True
                End If
                lblUPDKBN.Visible = True
                txtNAME.Text = S_SYOHIN.itmname
                txtKANA.Text = S_SYOHIN.itmkana
                txtBAIKA.Text = ""
                txtTEIKA.Text = ""
                pnlBAIKA2.Visible = True
                '20240615
                txtGENKA.Text = ""

                '20221107
                Try
                    ' Setting SelectedIndex to -1 raises cmbBUMON_SelectedIndexChanged, which
                    ' reads M_BUMN_TB at the selected index. The empty Catch absorbs anything
                    ' thrown from there so the rest of the reset still runs.
                    lblZEIRITSU.Text = "" : cmbBUMON.SelectedIndex = -1
                Catch ex As Exception
                End Try
                '20221107


                cmbBUNRUI.SelectedIndex = 0
                ' New records start with all four flag boxes at 0 and supplier entry 0.
                txtKINOU01.Text = "0"
                txtKINOU02.Text = "0"
                txtKINOU03.Text = "0"
                txtKINOU04.Text = "0"
                txtSETSUMEI.Text = ""
                txtBARA.Text = ""
                lblBARAMEI.Text = ""
                txtIRISU.Text = ""
                txtHAKO.Text = ""
                lblHAKOMEI.Text = ""
                lblIRISU.Text = ""
                cmbSHIIRE.SelectedIndex = 0
                '20200602
                If frm74MNT_JAN <> "" Then
                    ' Supplier entry 0 has no table row, so table row i sits at combo index i+1.
                    ' When frm74MNT_JAN is set, the supplier in frm74MNT_SIR is preselected; an
                    ' unmatched supplier leaves entry 0.
                    For i = 0 To M_SIRE_CNT - 1
                        If M_SIRE_TB(i).D0010 = frm74MNT_SIR Then
                            cmbSHIIRE.SelectedIndex = i + 1
                            Exit For
                        End If
                    Next
                End If
                txtHACHUTEN.Text = ""
                txtHACHUSU.Text = ""
                txtBIKOU.Text = ""
                ' The start date defaults to today and the end date to 2099/12/31; both are
                ' assigned as yyyy/MM/dd strings and converted on assignment.
                dtpSDATE.Value = Now.ToString("yyyy/MM/dd")     '20220906
                dtpEDATE.Value = "2099/12/31"
                ' The update button borrows btnTSUIKA's image in add mode and btnHENKO's image in
                ' change mode, and delete is offered only for stored records.
                btnUPDATE.Image = btnTSUIKA.Image
                btnDELETE.Visible = False
            Else
                lblUPDKBN.Text = "変更"
                '20200629
                If M_ITEM.D0200 <> "" Then
                    ' When D0200 holds a value, it replaces D0050 in the loaded record and is then
                    ' cleared, so the price box shows D0200's value.
                    M_ITEM.D0050 = M_ITEM.D0200
                    M_ITEM.D0200 = ""
                End If
                '20200629
                lblUPDKBN.Visible = True
                txtNAME.Text = M_ITEM.D0020
                txtKANA.Text = M_ITEM.D0040
                txtBAIKA.Text = M_ITEM.D0050
                txtTEIKA.Text = M_ITEM.D0240
                ' Format F is fixed-point with the culture's default decimals, e.g. 120 shows as
                ' 120.00; the GENKA key filter accepts a decimal point to match.
                txtGENKA.Text = M_ITEM.D0060.ToString("F")
                ' Department entries line up one-to-one with M_BUMN_TB rows, with no leading blank
                ' entry; if no row matches, the previous selection stays.
                For i = 0 To M_BUMN_CNT - 1
                    If M_BUMN_TB(i).D0010 = M_ITEM.D0070 Then
                        cmbBUMON.SelectedIndex = i
                        Exit For
                    End If
                Next
                ' Each classification level counts as unset when its code is 0 or its lookup
                ' fails, and a lower level is read only once the level above it is found.
                If M_ITEM.D0075 = 0 Then
                    cmbBUNRUI.SelectedIndex = 0
                ElseIf M_BRUI_GET(M_ITEM.D0075) = False Then
                    cmbBUNRUI.SelectedIndex = 0
                Else
                    ' Setting Text selects the matching "code name" entry and raises
                    ' SelectedIndexChanged, which rebuilds the next level's list and preselects
                    ' M_ITEM's code for that level. The level-2 and level-3 Text assignments below
                    ' rely on those rebuilt lists.
                    cmbBUNRUI.Text = M_BRUI.D0010 & " " & M_BRUI.D0020
                    If M_ITEM.D0076 = 0 Then
                        cmbBUNRUI2.SelectedIndex = 0
                    ElseIf M_BRU2_GET(M_ITEM.D0075, M_ITEM.D0076) = False Then
                        cmbBUNRUI2.SelectedIndex = 0
                    Else
                        cmbBUNRUI2.Text = M_BRU2.D0020 & " " & M_BRU2.D0030
                        If M_ITEM.D0078 = 0 Then
                            cmbBUNRUI3.SelectedIndex = 0
                        ElseIf M_BRU3_GET(M_ITEM.D0075, M_ITEM.D0076, M_ITEM.D0078) = False Then
                            cmbBUNRUI3.SelectedIndex = 0
                        Else
                            cmbBUNRUI3.Text = M_BRU3.D0030 & " " & M_BRU3.D0040
                        End If
                    End If
                End If
                ' D0090 holds one character per flag, e.g. 1020 fills the four boxes with 1, 0, 2
                ' and 0; if D0090 is shorter, Mid returns an empty string for the missing boxes.
                txtKINOU01.Text = Mid(M_ITEM.D0090, 1, 1)
                txtKINOU02.Text = Mid(M_ITEM.D0090, 2, 1)
                txtKINOU03.Text = Mid(M_ITEM.D0090, 3, 1)
                txtKINOU04.Text = Mid(M_ITEM.D0090, 4, 1)
                txtSETSUMEI.Text = M_ITEM.D0220
                txtBARA.Text = M_ITEM.D0210
                lblBARAMEI.Text = ""
                ' M_ITEM_GET2 results are read from W_ITEM; a failed lookup leaves the name label
                ' blank.
                If M_ITEM_GET2(M_ITEM.D0210) = True Then
                    lblBARAMEI.Text = W_ITEM.D0020
                End If
                txtIRISU.Text = M_ITEM.D0160
                '20200602
                If M_ITEM.D0150 = "" Then
                    cmbSHIIRE.SelectedIndex = 0
                Else
                    ' Same i+1 supplier mapping as for new records; an empty D0150 selects entry
                    ' 0.
                    For i = 0 To M_SIRE_CNT - 1
                        If M_SIRE_TB(i).D0010 = M_ITEM.D0150 Then
                            cmbSHIIRE.SelectedIndex = i + 1
                            Exit For
                        End If
                    Next
                End If
                txtHACHUTEN.Text = M_ITEM.D0180
                txtHACHUSU.Text = M_ITEM.D0190
                txtHAKO.Text = M_ITEM.D0170
                If M_ITEM.D0170 = "" Then
                    lblHAKOMEI.Text = ""
                    lblIRISU.Text = ""
                Else
                    ' For a filled D0170, the related item's name and D0160 are shown; an unknown
                    ' code blanks both labels.
                    If M_ITEM_GET2(M_ITEM.D0170) = True Then
                        lblHAKOMEI.Text = W_ITEM.D0020
                        lblIRISU.Text = W_ITEM.D0160
                    Else
                        lblHAKOMEI.Text = ""
                        lblIRISU.Text = ""
                    End If
                End If
                txtBIKOU.Text = M_ITEM.D0230
                ' D0100 and D0110 are read as yyyyMMdd, e.g. 20240615 becomes 2024/06/15 before
                ' conversion.
                dtpSDATE.Value = Mid(M_ITEM.D0100, 1, 4) & "/" & Mid(M_ITEM.D0100, 5, 2) & "/" & Mid(M_ITEM.D0100, 7, 2)
                dtpEDATE.Value = Mid(M_ITEM.D0110, 1, 4) & "/" & Mid(M_ITEM.D0110, 5, 2) & "/" & Mid(M_ITEM.D0110, 7, 2)
                btnUPDATE.Image = btnHENKO.Image
                btnDELETE.Visible = True
                ' Only stored records get the code-change button; btnJAN_HENKO_Click hides it
                ' again.
                btnJAN_HENKO.Visible = True
            End If
            ' The panel is revealed only after every field is filled, and focus moves to the name
            ' box where Enter-key navigation starts.
            Panel1.Visible = True
            Me.Cursor = Cursors.Default
            txtNAME.Focus()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Call ERROR_MESSAGE(Me.Name, "btnHYOJI_Click", ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds a 13-digit code from up to 10 typed digits: zero-pad to 10, prefix 20, then append a
    ''' check digit computed over those 12 digits plus a trailing 0 placeholder. Example: 123
    ''' becomes 200000000123, CALC_CHECK_DIGIT receives 2000000001230, and its result is appended.
    ''' </summary>
    Private Sub btnINST_ADD_Click(sender As Object, e As EventArgs) Handles btnINST_ADD.Click
        '============================================================================
        '   処理説明：商品コードにインストアコードを設定
        '============================================================================
        Try
            If txtCODE.Text = "" Then
                Call SPKBEEP(4)
                Call DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "商品コードが未入力です。", True)
                txtCODE.Focus()
                Exit Sub
            ElseIf IsNumeric(txtCODE.Text) = False Then
                Call SPKBEEP(4)
                Call DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "商品コードは数字で設定してください。", True)
                txtCODE.Focus()
                Exit Sub
            ElseIf CLng(txtCODE.Text) = 0 Then
                Call SPKBEEP(4)
                Call DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "商品コードが不正です。", True)
                txtCODE.Focus()
                Exit Sub
            ElseIf txtCODE.Text.Length > 10 Then
                Call SPKBEEP(4)
                Call DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "インストア追加ボタンを使用する場合は10桁以下で設定してください。", True)
                txtCODE.Focus()
                Exit Sub
            End If
            Dim strCODE As String
            strCODE = "20" & Strings.Right("0000000000" & txtCODE.Text, 10)
            Dim strCD As String
            strCD = CALC_CHECK_DIGIT(strCODE & "0")
            txtCODE.Text = strCODE & strCD
            ' The finished code goes to btnHYOJI_Click, just as pressing Enter in the code box
            ' does.
            Call btnHYOJI_Click(sender, e)
        Catch ex As Exception
            Call ERROR_MESSAGE(Me.Name, "btnINST_ADD_Click", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Unlocks the code box and switches the screen to add mode while the loaded field values stay
    ''' in place, so the same details can be entered under a different code.
    ''' </summary>
    Private Sub btnJAN_HENKO_Click(sender As Object, e As EventArgs) Handles btnJAN_HENKO.Click
        txtCODE.ReadOnly = False
        txtCODE.Focus()
        txtCODE.SelectAll()
        lblUPDKBN.Text = "新規登録"
        btnUPDATE.Image = btnTSUIKA.Image
        btnDELETE.Visible = False
        btnJAN_HENKO.Visible = False
    End Sub

    Private Sub lvwICHIRAN_Click(sender As Object, e As EventArgs) Handles lvwICHIRAN.Click

        Try
            If lvwICHIRAN.SelectedItems.Count = 0 Then Exit Sub
            ' SELIDX remembers the highlighted row, with -1 meaning none; the previous row is
            ' turned back to white before the new one is painted pink.
            If SELIDX <> -1 Then lvwICHIRAN.Items(SELIDX).BackColor = Color.White
            SELIDX = lvwICHIRAN.SelectedItems(0).Index
            lvwICHIRAN.Items(SELIDX).BackColor = Color.LightPink
            ' List rows are read by position in M_ITEM_TB, so the row index picks the code. The
            ' call passes 1 so that the code is used without padding or trimming.
            txtCODE.Text = M_ITEM_TB(SELIDX).D0010
            If txtCODE.Text = "" Then Exit Sub
            Call MEISAI_HYOJI_SYORI(1)
        Catch ex As Exception
            ERROR_MESSAGE(Me.Name, "lvwICHIRAN_KeyPress", ex.Message)
        End Try
    End Sub

    Private Sub txtCODE_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCODE.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            Call btnHYOJI_Click(sender, e)
            Exit Sub
        End If
        ' Besides digits 0 to 9, Ctrl+C, Ctrl+V and Backspace (control codes 3, 22 and 8) are let
        ' through; every other key is discarded.
        If (e.KeyChar < Chr(&H30) Or e.KeyChar > Chr(&H39)) And (e.KeyChar <> Chr(&H3) And e.KeyChar <> Chr(&H16) And e.KeyChar <> Chr(&H8)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtNAME_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNAME.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            txtKANA.Focus()
            Exit Sub
        End If
        ' Typed commas and double quotes are discarded in the name box, as they are in the kana
        ' box.
        If e.KeyChar = "," Or e.KeyChar = """" Then e.Handled = True
    End Sub

    Private Sub txtKANA_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtKANA.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            txtBAIKA.Focus()
            Exit Sub
        End If
        If e.KeyChar = "," Or e.KeyChar = """" Then e.Handled = True
    End Sub

    Private Sub txtBAIKA_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBAIKA.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            ' Enter skips the list-price box while pnlBAIKA2 is hidden; the panel is shown for new
            ' records and whenever a department lookup succeeds.
            If pnlBAIKA2.Visible = True Then            '20201127
                txtTEIKA.Focus()
            Else
                txtGENKA.Focus()
            End If
            Exit Sub
        ElseIf (e.KeyChar < Chr(&H30) Or e.KeyChar > Chr(&H39)) And (e.KeyChar <> Chr(&H8)) And (e.KeyChar <> "-") Then
            ' Price accepts digits, Backspace and a minus sign.
            e.Handled = True
            Exit Sub
        End If
    End Sub

    Private Sub txtTEIKA_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTEIKA.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            txtGENKA.Focus()
            Exit Sub
        ElseIf (e.KeyChar < Chr(&H30) Or e.KeyChar > Chr(&H39)) And e.KeyChar <> Chr(&H8) Then
            ' List price accepts only digits and Backspace.
            e.Handled = True
        End If
    End Sub

    Private Sub txtGENKA_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtGENKA.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            cmbBUMON.Focus()
            Exit Sub
        ElseIf (e.KeyChar < Chr(&H30) Or e.KeyChar > Chr(&H39)) And (e.KeyChar <> Chr(&H8)) And e.KeyChar <> "."c Then
            ' Unlike price, cost allows a decimal point but no minus sign.
            e.Handled = True
        End If
    End Sub

    Private Sub cmbBUMON_GotFocus(sender As Object, e As EventArgs) Handles cmbBUMON.GotFocus
        ' Opening the list on focus lets a department be picked as soon as Enter moves here; all
        ' three classification combos follow the same pattern.
        cmbBUMON.DroppedDown = True
    End Sub

    Private Sub cmbBUMON_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbBUMON.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            cmbBUNRUI.Focus()
            Exit Sub
        ElseIf (e.KeyChar < Chr(&H30) Or e.KeyChar > Chr(&H39)) And e.KeyChar <> Chr(&H8) Then
            ' Only digits and Backspace reach the combo's text.
            e.Handled = True
        End If
    End Sub

    Private Sub cmbBUMON_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbBUMON.SelectedIndexChanged
        '外税集計部門変更時は課税区分変更
        If M_BUMN_GET(M_BUMN_TB(cmbBUMON.SelectedIndex).D0010) = True Then
            ' SelectedIndex is used directly as the M_BUMN_TB row, and any successful lookup shows
            ' pnlBAIKA2.
            lblZEIRITSU.Text = ""
            pnlBAIKA2.Visible = True
            ' Tax types 0, 1 and 2 produce 外税, 内税 and 非課税 labels with rate D0070, e.g. 外税 10%; any
            ' other type, or a failed lookup, leaves the label empty.
            Select Case M_BUMN.D0050
                Case "0"
                    lblZEIRITSU.Text = "外税 " & M_BUMN.D0070 & "%"
                Case "1"
                    lblZEIRITSU.Text = "内税 " & M_BUMN.D0070 & "%"
                Case "2"
                    lblZEIRITSU.Text = "非課税 " & M_BUMN.D0070 & "%"
                Case Else
            End Select
        Else
            lblZEIRITSU.Text = ""
        End If
    End Sub

    Private Sub cmbBUNRUI_GotFocus(sender As Object, e As EventArgs) Handles cmbBUNRUI.GotFocus
        cmbBUNRUI.DroppedDown = True
    End Sub

    Private Sub cmbBUNRUI_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbBUNRUI.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            ' Enter moves to the next classification level only while its panel is showing;
            ' otherwise it goes straight to the first flag box.
            If pnlBUNRUI2.Visible = True Then
                cmbBUNRUI2.Focus()
            Else
                txtKINOU01.Focus()
            End If
            Exit Sub
        End If
    End Sub

    Private Sub cmbBUNRUI_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbBUNRUI.SelectedIndexChanged
        Dim i As Integer
        ' Index 0 is the 設定しない entry, so level-1 row i sits at combo index i+1. Choosing it hides
        ' both lower levels; any other choice rebuilds the level-2 list and hides level 3 until
        ' level 2 is chosen.
        If cmbBUNRUI.SelectedIndex = 0 Then '設定しないを選択
            pnlBUNRUI2.Visible = False
            pnlBUNRUI3.Visible = False
        Else
            pnlBUNRUI2.Visible = True
            cmbBUNRUI2.Items.Clear()
            cmbBUNRUI2.Items.Add("設定しない")
            pnlBUNRUI3.Visible = False
            i = cmbBUNRUI.SelectedIndex - 1
            ' If the level-2 load fails, the list holds only 設定しない and, having just been cleared,
            ' has no selection.
            If M_BRU2_GETALL(M_BRUI_TB(i).D0010) = True Then
                For j = 0 To M_BRU2_CNT - 1
                    cmbBUNRUI2.Items.Add(M_BRU2_TB(j).D0020 & " " & M_BRU2_TB(j).D0030)
                Next
                cmbBUNRUI2.SelectedIndex = 0
                ' Preselects the level-2 code stored in M_ITEM.D0076, falling back to 設定しない; this
                ' is how a stored record's level 2 appears when MEISAI_HYOJI_SYORI sets level 1.
                For j = 0 To M_BRU2_CNT - 1
                    If M_BRU2_TB(j).D0020 = M_ITEM.D0076 Then
                        cmbBUNRUI2.SelectedIndex = j + 1
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub cmbBUNRUI2_GotFocus(sender As Object, e As EventArgs) Handles cmbBUNRUI2.GotFocus
        cmbBUNRUI2.DroppedDown = True
    End Sub

    Private Sub cmbBUNRUI2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbBUNRUI2.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            If pnlBUNRUI3.Visible = True Then
                cmbBUNRUI3.Focus()
            Else
                txtKINOU01.Focus()
            End If
            Exit Sub
        End If
    End Sub

    Private Sub cmbBUNRUI2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbBUNRUI2.SelectedIndexChanged
        ' As at level 1, index 0 hides the next level.
        If cmbBUNRUI2.SelectedIndex = 0 Then
            pnlBUNRUI3.Visible = False
        Else
            Try
                pnlBUNRUI3.Visible = True
                cmbBUNRUI3.Items.Clear()
                cmbBUNRUI3.Items.Add("設定しない")
                Dim i As Integer
                i = cmbBUNRUI2.SelectedIndex - 1
                ' The level-1 index is offset by one for the "設定しない" entry; the level-2 code is
                ' read from the chosen "code name" entry.
                ' Any exception is swallowed, leaving the level-3 list as far as it was built.
                If M_BRU3_GETALL(M_BRUI_TB(cmbBUNRUI.SelectedIndex - 1).D0010, CInt(Split(cmbBUNRUI2.SelectedItem, " ")(0))) = True Then
                    For j = 0 To M_BRU3_CNT - 1
                        cmbBUNRUI3.Items.Add(M_BRU3_TB(j).D0030 & " " & M_BRU3_TB(j).D0040)
                    Next
                    cmbBUNRUI3.SelectedIndex = 0
                    ' Preselects M_ITEM.D0078 among the rebuilt level-3 entries, falling back to
                    ' 設定しない.
                    For j = 0 To M_BRU3_CNT - 1
                        If M_BRU3_TB(j).D0030 = M_ITEM.D0078 Then
                            cmbBUNRUI3.SelectedIndex = j + 1
                            Exit For
                        End If
                    Next
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub cmbBUNRUI3_GotFocus(sender As Object, e As EventArgs) Handles cmbBUNRUI3.GotFocus
        cmbBUNRUI3.DroppedDown = True
    End Sub

    Private Sub cmbBUNRUI3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbBUNRUI3.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            txtKINOU01.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub txtKINOU01_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtKINOU01.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            txtKINOU02.Focus()
            Exit Sub
        ElseIf (e.KeyChar < Chr(&H30) Or e.KeyChar > Chr(&H31)) And (e.KeyChar <> Chr(&H8)) Then
            ' Flag boxes 1, 3 and 4 accept only 0 or 1, while box 2 accepts 0 to 3.
            e.Handled = True
        End If
    End Sub

    Private Sub txtKINOU02_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtKINOU02.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            txtKINOU03.Focus()
            Exit Sub
        ElseIf (e.KeyChar < Chr(&H30) Or e.KeyChar > Chr(&H33)) And (e.KeyChar <> Chr(&H8)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtKINOU03_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtKINOU03.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            txtKINOU04.Focus()
            Exit Sub
        ElseIf (e.KeyChar < Chr(&H30) Or e.KeyChar > Chr(&H31)) And (e.KeyChar <> Chr(&H8)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtKINOU04_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtKINOU04.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            txtIRISU.Focus()
            Exit Sub
        ElseIf (e.KeyChar < Chr(&H30) Or e.KeyChar > Chr(&H31)) And (e.KeyChar <> Chr(&H8)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtIRISU_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtIRISU.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            ' Enter goes to txtBARA only while pnlBARA is visible; otherwise it skips to
            ' txtHACHUTEN.
            If pnlBARA.Visible = True Then
                txtBARA.Focus()
            Else
                txtHACHUTEN.Focus()
            End If
            Exit Sub
        ElseIf (e.KeyChar < Chr(&H30) Or e.KeyChar > Chr(&H39)) And (e.KeyChar <> Chr(&H8)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtBARA_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBARA.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            txtHACHUTEN.Focus()
            Exit Sub
        ElseIf (e.KeyChar < Chr(&H30) Or e.KeyChar > Chr(&H39)) And (e.KeyChar <> Chr(&H8)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtHACHUTEN_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtHACHUTEN.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            txtHACHUSU.Focus()
            Exit Sub
        ElseIf (e.KeyChar < Chr(&H30) Or e.KeyChar > Chr(&H39)) And (e.KeyChar <> Chr(&H8)) Then
            ' The order-point box, like the boxes before it, keeps only digits and Backspace, and
            ' Enter passes focus to txtHACHUSU.
            e.Handled = True
        End If
    End Sub

End Class
