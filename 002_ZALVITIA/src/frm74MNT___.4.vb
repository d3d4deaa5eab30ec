' Maintains the item master and the item list shown beside the edit fields. Enter-key handlers
' walk focus through the order fields. The save handler checks the input, fills the shared M_ITEM
' record and inserts or updates it. The filter combos, search box and sort labels rebuild the list
' through SHOHIN_ICHIRAN_HYOUJI or the search call, each followed by ICHIRAN_HYOUJI. The shared
' KENSAKU flag is set to 1 while handlers reset combos in code, so the other SelectedIndexChanged
' handlers exit early instead of reloading the list again. When frm74MNT_JAN is non-empty the form
' works as a dialog: saving needs a cost and a matching supplier, and the outcome goes back in
' frm74MNT_RET as "OK" or "CANCEL" before the form closes.
Partial Public Class frm74MNT_商品
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enter moves on to the supplier combo. Any other key except a digit or Backspace is marked
    ''' handled and dropped, so typing "a" leaves the text unchanged.
    ''' </summary>
    Private Sub txtHACHUSU_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtHACHUSU.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            cmbSHIIRE.Focus()
        ElseIf (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> vbBack Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Opening the list on focus lets the user choose a supplier straight after arriving from the
    ''' order quantity field.
    ''' </summary>
    Private Sub cmbSHIIRE_GotFocus(sender As Object, e As System.EventArgs) Handles cmbSHIIRE.GotFocus
        cmbSHIIRE.DroppedDown = True
    End Sub
    ''' <summary>
    ''' Enter goes to the box order code when pnlHAKO is visible, which txtIRISU_TextChanged
    ''' decides, and to the notes otherwise. Every other key is marked handled, so nothing is typed
    ''' into the combo and the supplier can only be picked from its list.
    ''' </summary>
    Private Sub cmbSHIIRE_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cmbSHIIRE.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            If pnlHAKO.Visible = True Then
                txtHAKO.Focus()
            Else
                txtBIKOU.Focus()
            End If
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtHAKO_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtHAKO.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            txtBIKOU.Focus()
        End If
    End Sub

    Private Sub txtBIKOU_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBIKOU.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            dtpSDATE.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter steps to the end date. As in the order quantity box, non-digit keys other than
    ''' Backspace are dropped.
    ''' </summary>
    Private Sub dtpSDATE_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles dtpSDATE.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            dtpEDATE.Focus()
        ElseIf (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> vbBack Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Enter at the last date hands focus to the save button, which ends the chain.
    ''' </summary>
    Private Sub dtpEDATE_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles dtpEDATE.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            btnUPDATE.Focus()
        ElseIf (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> vbBack Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Each check below shows its message and exits, so nothing is written until every check
    ''' passes. After that, M_ITEM is filled and inserted or updated, the master update mark is set
    ''' and the screen is cleared.
    ''' </summary>
    Private Sub btnUPDATE_Click(sender As Object, e As EventArgs) Handles btnUPDATE.Click
        ' Clears any message left from an earlier attempt before the new checks run.
        DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)
        If Trim(txtNAME.Text) = "" Then
            SPKBEEP(4)
            DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "商品名が未入力です。", True)
        Else
            ' A code shorter than 13 characters is left-padded with zeros, one longer than 16 is
            ' cut, and 13 to 16 characters stay as typed. For example, "4912345" becomes
            ' "0000004912345".
            If txtCODE.Text.Length < 13 Then
                txtCODE.Text = Strings.Right("0000000000000" & txtCODE.Text, 13)
            ElseIf txtCODE.Text.Length > 16 Then
                txtCODE.Text = Strings.Left(txtCODE.Text, 16)
            End If
            ' Only a new registration checks for a duplicate code and for the check digit. An
            ' update keeps the code of the loaded item.
            If lblUPDKBN.Text = "新規登録" Then
                'JANコードがすでに登録されている場合エラーにする
                If M_ITEM_GET(txtCODE.Text) = True Then
                    DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "この商品コードは登録されています。", True)
                    Exit Sub
                End If
                ' The digit computed by CALC_CHECK_DIGIT is kept in lblCD and compared with the
                ' last character of the padded code. On a mismatch, focus goes back to the code
                ' box.
                lblCD.Text = CALC_CHECK_DIGIT(txtCODE.Text)
                If lblCD.Text <> Strings.Right(txtCODE.Text, 1) Then
                    SPKBEEP(4)
                    DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "チェックディジットが違います。", True)
                    txtCODE.Focus()
                    Exit Sub
                End If
            End If

            ' The sale price is required and must be numeric. The list price and the cost below
            ' may be blank, but if filled they must be numeric.
            If txtBAIKA.Text = "" Then
                DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "売価を設定してください。", True)
                Exit Sub
            ElseIf IsNumeric(txtBAIKA.Text) = False Then
                DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "売価の設定が不正です。", True)
                Exit Sub
            End If
            If txtTEIKA.Text <> "" Then
                If IsNumeric(txtTEIKA.Text) = False Then
                    DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "定価の設定が不正です。", True)
                    Exit Sub
                End If
            End If
            If txtGENKA.Text <> "" Then
                If IsNumeric(txtGENKA.Text) = False Then
                    DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "原価の設定が不正です。", True)
                    Exit Sub
                End If
            End If
            ' -1 means nothing is chosen. This index is used later into M_BUMN_TB without the
            ' one-entry offset that the other combos use.
            If cmbBUMON.SelectedIndex < 0 Then
                DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "部門を選択してください。", True)
                Exit Sub
            End If
            ' The bulk stock code is padded like the item code. It must differ from the item code
            ' and must already exist, and then a numeric case quantity is required. With no bulk
            ' code, the case quantity must be blank or "0".
            If txtBARA.Text <> "" Then
                If txtBARA.Text.Length < 13 Then
                    txtBARA.Text = Strings.Right("0000000000000" & txtBARA.Text, 13)
                ElseIf txtBARA.Text.Length > 16 Then
                    txtBARA.Text = Strings.Left(txtBARA.Text, 16)
                End If
                If txtBARA.Text = txtCODE.Text Then
                    DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "在庫管理用商品コードが商品コードと同じです。", True)
                    Exit Sub
                End If
                If M_ITEM_GET2(txtBARA.Text) = False Then
                    DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "在庫管理用商品コードが未登録です。", True)
                    Exit Sub
                Else
                    If txtIRISU.Text = "" Then
                        DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "在庫管理用商品コードの登録には入数が必要です。", True)
                        Exit Sub
                    ElseIf IsNumeric(txtIRISU.Text) = False Then
                        DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "入数が不正です。", True)
                        Exit Sub
                    End If
                End If
            Else
                ' The empty Then branch accepts a blank or "0" quantity. Any other value is
                ' rejected.
                If txtIRISU.Text = "" Or txtIRISU.Text = "0" Then
                Else
                    DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "在庫管理用商品コードを登録しない場合は入数は入力できません。", True)
                    Exit Sub
                End If
            End If
            ' The box order code must already exist. The check below then reads that item's case
            ' quantity from W_ITEM.
            If txtHAKO.Text <> "" Then
                If M_ITEM_GET2(txtHAKO.Text) = False Then
                    DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "箱発注用商品コードが未登録です。", True)
                    Exit Sub
                Else
                    ' D0160 is the field this form fills from txtIRISU. A blank, "0" or "1" there means
                    ' the linked box item has no case quantity.
                    If W_ITEM.D0160 = "" Or W_ITEM.D0160 = "0" Or W_ITEM.D0160 = "1" Then
                        DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "設定した箱発注用商品コードは入数の設定がありません。", True)
                        Exit Sub
                    End If
                End If
            End If
            ' The byte count from LenB is capped at 70, which the message equates with 35
            ' full-width characters.
            If LenB(txtBIKOU.Text) > 70 Then
                DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "備考のサイズが全角35文字を超えています。", True)
                Exit Sub
            End If
            ' Dialog mode only: the cost must be set and non-zero. Unless frm74MNT_SIR equals
            ' 99999999, the chosen supplier must match frm74MNT_SIR.
            If frm74MNT_JAN <> "" Then
                If txtGENKA.Text = "" Or txtGENKA.Text = "0" Then
                    DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "原価を設定してください。", True)
                    Exit Sub
                End If
                If frm74MNT_SIR <> 99999999 Then
                    ' The comparison does not use ii, so the first pass decides: a match leaves
                    ' the loop, anything else shows the error and exits. Supplier combo entries
                    ' sit one place after their M_SIRE_TB rows. When M_SIRE_CNT is 0 the loop body
                    ' never runs.
                    For ii = 0 To M_SIRE_CNT - 1
                        If cmbSHIIRE.SelectedIndex > 0 AndAlso M_SIRE_TB(cmbSHIIRE.SelectedIndex - 1).D0010 = frm74MNT_SIR Then
                            '一致
                            Exit For
                        Else
                            DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "仕入先が仕入伝票登録で入力した値と異なります。", True)
                            Exit Sub
                        End If
                    Next
                End If

            End If
            ' M_ITEM is the shared record that M_ITEM_INS and M_ITEM_UPD write. D0030, D0080 and
            ' D0200 are blanked and D0250 and D0260 zeroed on every save, whatever the item held
            ' before.
            M_ITEM.D0010 = txtCODE.Text
            M_ITEM.D0020 = txtNAME.Text
            M_ITEM.D0030 = ""
            M_ITEM.D0040 = txtKANA.Text
            ' CLng rounds any fraction, so "100.6" is stored as 101. The cost keeps its fraction
            ' through CDbl, and a blank cost becomes 0.
            M_ITEM.D0050 = CLng(txtBAIKA.Text)
            If txtGENKA.Text = "" Then
                M_ITEM.D0060 = 0
            Else
                M_ITEM.D0060 = CDbl(txtGENKA.Text)
            End If
            M_ITEM.D0070 = M_BUMN_TB(cmbBUMON.SelectedIndex).D0010
            M_ITEM.D0250 = 0
            M_ITEM.D0260 = 0
            ' Index 0 of each category combo means "none", so table rows are at SelectedIndex - 1.
            ' Choosing "none" at one level zeros that level and every level below it.
            If cmbBUNRUI.SelectedIndex = 0 Then
                M_ITEM.D0075 = 0
                M_ITEM.D0076 = 0
                M_ITEM.D0078 = 0
            Else
                M_ITEM.D0075 = M_BRUI_TB(cmbBUNRUI.SelectedIndex - 1).D0010
                If cmbBUNRUI2.SelectedIndex = 0 Then
                    M_ITEM.D0076 = 0
                    M_ITEM.D0078 = 0
                Else
                    ' The code is read from the chosen "code name" entry: the list filter reloads
                    ' M_BRU2_TB for its own category.
                    M_ITEM.D0076 = CInt(Split(cmbBUNRUI2.SelectedItem, " ")(0))
                    ' The third level comes from M_BRU3_TB at SelectedIndex - 1 and takes that
                    ' row's D0030.
                    If cmbBUNRUI3.SelectedIndex = 0 Then
                        M_ITEM.D0078 = 0
                    Else
                        M_ITEM.D0078 = M_BRU3_TB(cmbBUNRUI3.SelectedIndex - 1).D0030
                    End If
                End If
            End If
            M_ITEM.D0080 = ""
            ' Blank function flags are set to "0" in the text boxes themselves, so the list row
            ' update further down compares against "0" rather than blank.
            If txtKINOU01.Text = "" Then txtKINOU01.Text = "0"
            If txtKINOU02.Text = "" Then txtKINOU02.Text = "0"
            If txtKINOU03.Text = "" Then txtKINOU03.Text = "0"
            If txtKINOU04.Text = "" Then txtKINOU04.Text = "0"
            ' D0090 is the four flag texts joined and followed by twelve zeros. If each box holds
            ' one digit, "1", "0", "1", "0" gives "1010000000000000".
            M_ITEM.D0090 = ""
            M_ITEM.D0090 += txtKINOU01.Text
            M_ITEM.D0090 += txtKINOU02.Text
            M_ITEM.D0090 += txtKINOU03.Text
            M_ITEM.D0090 += txtKINOU04.Text
            M_ITEM.D0090 += "000000000000"
            ' Start and end dates are stored as yyyyMMdd strings. D0120 records the save time to
            ' the second.
            M_ITEM.D0100 = dtpSDATE.Value.ToString("yyyyMMdd")
            M_ITEM.D0110 = dtpEDATE.Value.ToString("yyyyMMdd")
            M_ITEM.D0120 = Now.ToString("yyyyMMddHHmmss")
            ' Index 0 or no selection stores a blank supplier. Any other index maps one place back
            ' into M_SIRE_TB.
            If cmbSHIIRE.SelectedIndex <= 0 Then
                M_ITEM.D0150 = ""
            Else
                M_ITEM.D0150 = CStr(M_SIRE_TB(cmbSHIIRE.SelectedIndex - 1).D0010)
            End If
            M_ITEM.D0160 = txtIRISU.Text
            M_ITEM.D0170 = txtHAKO.Text
            M_ITEM.D0180 = txtHACHUTEN.Text
            M_ITEM.D0190 = txtHACHUSU.Text
            M_ITEM.D0200 = ""
            M_ITEM.D0210 = txtBARA.Text
            M_ITEM.D0220 = txtSETSUMEI.Text
            M_ITEM.D0230 = txtBIKOU.Text
            ' A blank or non-numeric list price is stored as 0, so D0240 always receives a number.
            If txtTEIKA.Text = "" Then
                M_ITEM.D0240 = 0
            ElseIf IsNumeric(txtTEIKA.Text) = False Then
                M_ITEM.D0240 = 0
            Else
                M_ITEM.D0240 = CLng(txtTEIKA.Text)
            End If
            ' A new row gets blank D0130 and D0140. After a successful insert, dialog mode returns
            ' "OK" and closes here, skipping the master update mark and the screen clear.
            ' Otherwise the list is reloaded.
            If lblUPDKBN.Text = "新規登録" Then
                M_ITEM.D0130 = ""
                M_ITEM.D0140 = ""
                If M_ITEM_INS() = False Then
                    SPKBEEP(4)
                    DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "商品の登録に失敗しました。", True)
                    Exit Sub
                Else
                    If frm74MNT_JAN <> "" Then
                        frm74MNT_RET = "OK"
                        Me.Close()
                        Exit Sub
                    Else
                        SHOHIN_ICHIRAN_HYOUJI()
                    End If
                End If
            Else
                If M_ITEM_UPD() = False Then
                    SPKBEEP(4)
                    DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "商品の更新に失敗しました。", True)
                    Exit Sub
                Else
                    ' After an update, the selected list row is patched in place instead of
                    ' reloading the list. SELIDX -1 means no row is selected, so nothing is
                    ' touched. Column 4 is blank for flag "0", and column 5 shows a mark only for
                    ' flag "1".
                    If SELIDX > -1 Then
                        lvwICHIRAN.Items(SELIDX).SubItems(2).Text = M_ITEM.D0020
                        lvwICHIRAN.Items(SELIDX).SubItems(3).Text = CStr(M_ITEM.D0070)
                        If txtKINOU02.Text = "0" Then
                            lvwICHIRAN.Items(SELIDX).SubItems(4).Text = ""
                        Else
                            lvwICHIRAN.Items(SELIDX).SubItems(4).Text = txtKINOU02.Text
                        End If
                        If txtKINOU03.Text = "1" Then
                            lvwICHIRAN.Items(SELIDX).SubItems(5).Text = "〇"
                        Else
                            lvwICHIRAN.Items(SELIDX).SubItems(5).Text = ""
                        End If
                    End If
                End If
            End If
            ' Both save paths reach here unless dialog mode already closed the form. Marking the
            ' master as updated comes before clearing the inputs.
            M_MSTUPD_UPD("upditem")
            GAMEN_CLEAR()
        End If
    End Sub

    ''' <summary>
    ''' The confirmation screen reads these globals, which default to "NO", and is shown through
    ''' frm01BACKFORM. The answer is read from frm92KAKUNIN_STS after ShowDialog returns.
    ''' </summary>
    Private Sub btnDELETE_Click(sender As Object, e As EventArgs) Handles btnDELETE.Click
        frm92KAKUNIN_DEFAULT = "NO"
        frm92KAKUNIN_TITLE = "確認"
        frm92KAKUNIN_MSG1 = "この商品を削除しますか？"
        frm92KAKUNIN_MSG2 = ""
        SYS_BLACKBACK_FORM = "frm92KAKUNIN"
        Dim f As New frm01BACKFORM
        f.ShowDialog()

        If frm92KAKUNIN_STS = "YES" Then
            ' The delete is keyed by the code currently in txtCODE and carries a fresh D0120
            ' timestamp. A success marks the master, reloads the list and clears the inputs.
            M_ITEM.D0010 = txtCODE.Text
            M_ITEM.D0120 = Now.ToString("yyyyMMddHHmmss")
            If M_ITEM_DEL(0) = True Then
                M_MSTUPD_UPD("upditem")
                SHOHIN_ICHIRAN_HYOUJI()
                GAMEN_CLEAR()
            Else
                SPKBEEP(4)
                DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "商品マスタの削除に失敗しました。", True)
            End If
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' In dialog mode, Cancel returns "CANCEL" and closes. Otherwise it only clears the inputs and
    ''' the form stays open.
    ''' </summary>
    Private Sub btnCANCEL_Click(sender As Object, e As EventArgs) Handles btnCANCEL.Click
        If frm74MNT_JAN <> "" Then
            frm74MNT_RET = "CANCEL"
            Me.Close()
        Else
            GAMEN_CLEAR()
        End If

    End Sub

    Private Sub btnCLOSE_Click(sender As Object, e As EventArgs) Handles btnCLOSE.Click
        Me.Close()
    End Sub




    ''' <summary>
    ''' The department and category filters exclude each other. KENSAKU is raised while the category
    ''' combos are cleared, so their handlers return early and the list is built once.
    ''' </summary>
    Private Sub cmbBUMON2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbBUMON2.SelectedIndexChanged
        If KENSAKU = 1 Then Exit Sub
        KENSAKU = 1
        cmbBUNRUI20.SelectedIndex = -1
        cmbBUNRUI22.SelectedIndex = -1
        pnlBUNRUI22.Visible = False
        SHOHIN_ICHIRAN_HYOUJI()
        KENSAKU = 0
    End Sub
    ''' <summary>
    ''' The department filter takes priority when it has text: "全て" loads everything, and any other
    ''' entry maps to M_BUMN_TB at SelectedIndex - 1. Otherwise the category filter applies, adding
    ''' a subcategory code parsed from its "code name" entry. When neither combo has text nothing is
    ''' loaded, and the list is only redrawn when the query succeeds.
    ''' </summary>
    Private Sub SHOHIN_ICHIRAN_HYOUJI()
        Dim BMN As Integer
        Dim BR1 As Integer
        Dim BR2 As Integer
        txtKENSAKU.Text = ""
        lblKENSU.Text = ""
        If cmbBUMON2.Text <> "" Then
            If cmbBUMON2.Text = "全て" Then
                If M_ITEM_GET_JYOKEN("0", "0", "0", "", chkSYURYO.Checked, "", "", 0) = True Then
                    ICHIRAN_HYOUJI()
                End If
            Else
                BMN = M_BUMN_TB(cmbBUMON2.SelectedIndex - 1).D0010
                If M_ITEM_GET_JYOKEN("0", "1", CStr(BMN), "", chkSYURYO.Checked, "", "", 0) = True Then
                    ICHIRAN_HYOUJI()
                End If
            End If
        Else
            If cmbBUNRUI20.Text <> "" Then
                If cmbBUNRUI20.Text = "全て" Then
                    If M_ITEM_GET_JYOKEN("0", "0", "0", "", chkSYURYO.Checked, "", "", 0) = True Then
                        ICHIRAN_HYOUJI()
                    End If
                Else
                    BR1 = M_BRUI_TB(cmbBUNRUI20.SelectedIndex - 1).D0010
                    If (cmbBUNRUI22.Text <> "") And (cmbBUNRUI22.Text <> "全て") Then
                        BR2 = CInt(Split(cmbBUNRUI22.SelectedItem, " ")(0))
                        If M_ITEM_GET_JYOKEN("0", "0", "0", "", chkSYURYO.Checked, CStr(BR1), CStr(BR2), 0) = True Then
                            ICHIRAN_HYOUJI()
                        End If
                    Else
                        If M_ITEM_GET_JYOKEN("0", "0", "0", "", chkSYURYO.Checked, CStr(BR1), "", 0) = True Then
                            ICHIRAN_HYOUJI()
                        End If
                    End If
                End If
            End If
        End If
    End Sub


    Private Sub cmbBUNRUI20_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbBUNRUI20.SelectedIndexChanged
        If KENSAKU = 1 Then Exit Sub
        KENSAKU = 1

        cmbBUMON2.SelectedIndex = -1
        cmbBUNRUI22.SelectedIndex = -1
        ' Index 0 is "全て", which hides the subcategory filter. Any other choice rebuilds that
        ' combo as "全て" followed by "code name" entries for the chosen category and leaves it
        ' unselected.
        If cmbBUNRUI20.SelectedIndex = 0 Then
            pnlBUNRUI22.Visible = False
        Else
            pnlBUNRUI22.Visible = True
            cmbBUNRUI22.Items.Clear()
            cmbBUNRUI22.Items.Add("全て")
            Dim ZERO As Integer = cmbBUNRUI20.SelectedIndex - 1
            ' This reloads M_BRU2_TB, which the edit combo cmbBUNRUI2 was also built from; both
            ' combos therefore read the code back from their own "code name" entries.
            If M_BRU2_GETALL(M_BRUI_TB(ZERO).D0010) = True Then
                For ii = 0 To M_BRU2_CNT - 1
                    cmbBUNRUI22.Items.Add(M_BRU2_TB(ii).D0020 & " " & M_BRU2_TB(ii).D0030)
                Next ii
                cmbBUNRUI22.SelectedIndex = -1
            End If
        End If
        SHOHIN_ICHIRAN_HYOUJI()
        KENSAKU = 0
    End Sub

    Private Sub cmbBUNRUI22_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbBUNRUI22.SelectedIndexChanged
        If KENSAKU = 1 Then Exit Sub
        KENSAKU = 1
        SHOHIN_ICHIRAN_HYOUJI()
        KENSAKU = 0
    End Sub

    ''' <summary>
    ''' Enter in the search box runs the same search as the button.
    ''' </summary>
    Private Sub txtKENSAKU_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtKENSAKU.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            btnKENSAKU_Click(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' The filter combos are cleared under KENSAKU so their handlers do not reload the list before
    ''' the kana search runs.
    ''' </summary>
    Private Sub btnKENSAKU_Click(sender As Object, e As EventArgs) Handles btnKENSAKU.Click
        lblERRMSG.Text = ""
        If txtKENSAKU.Text = "" Then
            lblERRMSG.Text = "検索文字を入力してください。"
        Else
            KENSAKU = 1
            cmbBUMON2.SelectedIndex = -1
            cmbBUNRUI20.SelectedIndex = -1
            cmbBUNRUI22.SelectedIndex = -1
            pnlBUNRUI22.Visible = False

            If M_ITEM_GET_KANA(txtKENSAKU.Text) = True Then
                ICHIRAN_HYOUJI()
            End If
            KENSAKU = 0
        End If
    End Sub

    ''' <summary>
    ''' The label switches between "する" and "しない", and DoEvents lets it repaint before the list is
    ''' emptied. While KENSAKU is 1 the list is left empty and no reload happens here.
    ''' </summary>
    Private Sub chkSYURYO_CheckedChanged(sender As Object, e As EventArgs) Handles chkSYURYO.CheckedChanged
        If chkSYURYO.Checked = True Then
            chkSYURYO.Text = "する"
        Else
            chkSYURYO.Text = "しない"
        End If
        Application.DoEvents()
        lvwICHIRAN.Items.Clear()
        If KENSAKU = 1 Then Exit Sub
        SHOHIN_ICHIRAN_HYOUJI()
    End Sub

    ''' <summary>
    ''' Runs the list query with "2" as its first argument after clearing the filters and search
    ''' text, all under KENSAKU so the filter handlers stay quiet.
    ''' </summary>
    Private Sub btnINSTORE_Click(sender As Object, e As EventArgs) Handles btnINSTORE.Click
        KENSAKU = 1
        cmbBUMON2.SelectedIndex = -1
        cmbBUNRUI20.SelectedIndex = -1
        txtKENSAKU.Text = ""
        If M_ITEM_GET_JYOKEN("2", "0", "0", "", chkSYURYO.Checked, "", "", 0) = True Then
            ICHIRAN_HYOUJI()
        End If
        KENSAKU = 0
    End Sub

    ''' <summary>
    ''' Prints the items currently listed. More than 300 items needs a department or category chosen
    ''' past index 0. Any exception goes to ERROR_MESSAGE instead of escaping the handler.
    ''' </summary>
    Private Sub btnPRINT_Click(sender As Object, e As EventArgs) Handles btnPRINT.Click
        Try
            txtCODE.Focus()
            lblERRMSG.Text = ""

            If M_ITEM_CNT = 0 Then
                lblERRMSG.Text = "商品を検索してください（商品一覧に表示した商品を印刷します）"
            Else
                If M_ITEM_CNT > 300 Then    '300件を超える場合は絞込みをさせる
                    If (cmbBUMON2.SelectedIndex > 0) Or (cmbBUNRUI20.SelectedIndex > 0) Then
                    Else
                        lblERRMSG.Text = "部門又は商品分類で絞込みを行ってください"
                        Exit Sub
                    End If
                End If
                JAN_BARCODE_SETUP()
                SYS_PRINT_TITLE = "商品マスタ一覧表"
                SYS_BLACKBACK_FORM = "frm59帳票印刷"
                Dim f As New frm01BACKFORM
                f.ShowDialog()
            End If
        Catch ex As Exception
            Call ERROR_MESSAGE(Me.Name, "btnPRINT_Click", ex.Message)
        End Try
    End Sub
    Private Sub picHELP_Click(sender As Object, e As EventArgs) Handles picHELP.Click
        Call HELP_GAMEN(lblTITLE.Text, "H10_05")
    End Sub


    ''' <summary>
    ''' A numeric case quantity of 1 or more, such as "12", shows the bulk stock panel and hides the
    ''' box panel. A blank, non-numeric or smaller value does the reverse, which also changes where
    ''' Enter in the supplier combo sends focus.
    ''' </summary>
    Private Sub txtIRISU_TextChanged(sender As Object, e As EventArgs) Handles txtIRISU.TextChanged
        pnlBARA.Visible = False
        pnlHAKO.Visible = True
        If txtIRISU.Text <> "" Then
            If IsNumeric(txtIRISU.Text) Then
                If CInt(txtIRISU.Text) >= 1 Then
                    pnlBARA.Visible = True
                    pnlHAKO.Visible = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The black label marks the active sort. The list is rebuilt from the search results when
    ''' search text is present and from the filters otherwise.
    ''' </summary>
    Private Sub lblSORT1_Click(sender As Object, e As EventArgs) Handles lblSORT1.Click
        KENSAKU = 1
        lblSORT1.ForeColor = System.Drawing.Color.Black
        lblSORT2.ForeColor = System.Drawing.Color.White
        If txtKENSAKU.Text = "" Then
            SHOHIN_ICHIRAN_HYOUJI()
        Else
            ICHIRAN_HYOUJI()
        End If
        KENSAKU = 0
    End Sub
    Private Sub lblSORT2_Click(sender As Object, e As EventArgs) Handles lblSORT2.Click
        KENSAKU = 1
        lblSORT1.ForeColor = System.Drawing.Color.White
        lblSORT2.ForeColor = System.Drawing.Color.Black
        If txtKENSAKU.Text = "" Then
            SHOHIN_ICHIRAN_HYOUJI()
        Else
            ICHIRAN_HYOUJI()
        End If
        KENSAKU = 0
    End Sub
    ''' <summary>
    ''' Opens the history screen through frm01BACKFORM by naming it in SYS_BLACKBACK_FORM.
    ''' </summary>
    Private Sub btnRIREKI_Click(sender As Object, e As EventArgs)
        SYS_BLACKBACK_FORM = "frm74MNT_商品_履歴"
        Dim f As New frm01BACKFORM
        f.ShowDialog()
    End Sub


End Class
