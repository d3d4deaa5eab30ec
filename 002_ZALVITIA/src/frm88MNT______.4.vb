' Handles the key-assignment maintenance screen's menu actions, key clicks and tab renaming.
' Mouse-down handlers store the clicked key's index in M_PKEY_SEL. The menu timer then uses that
' index with PKEY_MENU_NO to pick a table entry and place it in M_PSET. It either opens the
' assignment dialog on that entry and writes it back on OK, or asks for confirmation and deletes
' the stored assignment row. The rename panel saves a tab name through the system-settings tables.
Option Explicit On
Option Strict Off

Partial Public Class frm88MNT_プリセット
    Inherits System.Windows.Forms.Form

    Private Sub timPSET_MENU_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timPSET_MENU.Tick
        ' Disabled first so the chosen menu action runs once per arming of the timer, even while
        ' the modal dialogs below keep the message loop running.
        timPSET_MENU.Enabled = False
        ' Values 1, 2, 4, 6 and 8 edit an assignment; 3, 5, 7 and 9 release one; any other value
        ' does nothing. Cases 1 and 2 both edit the tab table and differ only in the dialog's
        ' KUBUN.
        Select Case PKEY_MENU_NO
            Case 1 '登録
                frm81MNT_キー割付_KUBUN = "部門"
                ' M_PTAB_SEL2 is one-based while the table's first index starts at zero, so tab 2
                ' reads row 1. The entry goes into M_PSET, the shared record the assignment dialog
                ' works on.
                M_PSET = M_PSET_TB(M_PTAB_SEL2 - 1, M_PKEY_SEL)
                ' The backdrop form is told by name which dialog to show over it; the dialog's
                ' answer comes back through frm81MNT_キー割付_RET.
                SYS_BLACKBACK_FORM = "frm81MNT_キー割付"
                Dim neo As New frm01BACKFORM
                neo.ShowDialog()
                lblWAKU1.Visible = False
                lblWAKU2.Visible = False
                lblWAKU3.Visible = False
                lblWAKU4.Visible = False
                ' Only an OK result writes M_PSET back and redraws that key; otherwise the table
                ' entry is left as it was.
                If frm81MNT_キー割付_RET = "OK" Then
                    M_PSET_TB(M_PTAB_SEL2 - 1, M_PKEY_SEL) = M_PSET
                    SHOKEY_SET(M_PKEY_SEL)
                End If
            Case 2 '登録
                frm81MNT_キー割付_KUBUN = "商品"
                M_PSET = M_PSET_TB(M_PTAB_SEL2 - 1, M_PKEY_SEL)
                SYS_BLACKBACK_FORM = "frm81MNT_キー割付"
                Dim neo As New frm01BACKFORM
                neo.ShowDialog()
                If frm81MNT_キー割付_RET = "OK" Then
                    M_PSET_TB(M_PTAB_SEL2 - 1, M_PKEY_SEL) = M_PSET
                    SHOKEY_SET(M_PKEY_SEL)
                End If
            Case 4 '単品値引
                frm81MNT_キー割付_KUBUN = "単品値引"
                ' Discount and payment keys use one-dimensional tables indexed by key alone, not
                ' by tab.
                M_PSET = M_PSET90_TB(M_PKEY_SEL)
                SYS_BLACKBACK_FORM = "frm81MNT_キー割付"
                Dim neo As New frm01BACKFORM
                neo.ShowDialog()
                If frm81MNT_キー割付_RET = "OK" Then
                    M_PSET90_TB(M_PKEY_SEL) = M_PSET
                    TNEBKEY_SET(M_PKEY_SEL)
                End If
            Case 6 '小計値引
                frm81MNT_キー割付_KUBUN = "小計値引"
                M_PSET = M_PSET91_TB(M_PKEY_SEL)
                SYS_BLACKBACK_FORM = "frm81MNT_キー割付"
                Dim neo As New frm01BACKFORM
                neo.ShowDialog()
                If frm81MNT_キー割付_RET = "OK" Then
                    M_PSET91_TB(M_PKEY_SEL) = M_PSET
                    SNEBKEY_SET(M_PKEY_SEL)
                End If
            Case 8 '取引キー
                frm81MNT_キー割付_KUBUN = "支払方法"
                M_PSET = M_PSET92_TB(M_PKEY_SEL)
                SYS_BLACKBACK_FORM = "frm81MNT_キー割付"
                Dim neo As New frm01BACKFORM
                neo.ShowDialog()
                If frm81MNT_キー割付_RET = "OK" Then
                    M_PSET92_TB(M_PKEY_SEL) = M_PSET
                    TRIKEY_SET(M_PKEY_SEL)
                End If
            Case 3, 5, 7, 9
                frm92KAKUNIN_DEFAULT = "YES"
                frm92KAKUNIN_TITLE = "確認"
                Select Case PKEY_MENU_NO
                    Case 3 '登録
                        ' A D0040 of "1" marks a product assignment; any other value is worded as
                        ' a department.
                        If M_PSET_TB(M_PTAB_SEL2 - 1, M_PKEY_SEL).D0040 = "1" Then
                            frm92KAKUNIN_MSG1 = "商品"
                        Else
                            frm92KAKUNIN_MSG1 = "部門"
                        End If
                        M_PSET = M_PSET_TB(M_PTAB_SEL2 - 1, M_PKEY_SEL)
                    Case 5 '単品値引
                        frm92KAKUNIN_MSG1 = "単品値引"
                        M_PSET = M_PSET90_TB(M_PKEY_SEL)
                    Case 7 '小計値引
                        frm92KAKUNIN_MSG1 = "小計値引"
                        M_PSET = M_PSET91_TB(M_PKEY_SEL)
                    Case 9
                        frm92KAKUNIN_MSG1 = "支払方法"
                        M_PSET = M_PSET92_TB(M_PKEY_SEL)
                End Select
                frm92KAKUNIN_MSG1 = frm92KAKUNIN_MSG1 & "の割付を解除しますか？"
                ' Line breaks in D0060 become spaces so the key's name fits on one message line.
                frm92KAKUNIN_MSG2 = "　" & M_PSET.D0050 & " " & M_PSET.D0060.Replace(vbCrLf, " ")
                frm92KAKUNIN_MSG3 = ""
                '
                SYS_BLACKBACK_FORM = "frm92KAKUNIN"
                Dim neo As New frm01BACKFORM
                neo.ShowDialog()
                ' Nothing is deleted unless the confirmation dialog returned YES.
                If frm92KAKUNIN_STS = "YES" Then
                    MySQL_MODE = "delete"
                    MySQL_SQL = ""
                    MySQL_SQL = MySQL_SQL & "DELETE From M_PSET"
                    ' The row is picked by chain, a fixed D0010 of 1, the one-based tab number and
                    ' the one-based key number; for example key index 0 on tab 2 gives D0020 = 2
                    ' and D0030 = 1.
                    MySQL_SQL = MySQL_SQL & " WHERE chain =  " & SYS_CHAIN_CODE
                    MySQL_SQL = MySQL_SQL & "   %a% D0010 =  1"
                    MySQL_SQL = MySQL_SQL & "   %a% D0020 =  " & M_PTAB_SEL2
                    MySQL_SQL = MySQL_SQL & "   %a% D0030 =  " & M_PKEY_SEL + 1
                    ' The statement and mode are passed through MySQL_SQL and MySQL_MODE, and
                    ' success is judged from the last entry of MySQL_REC.
                    frm09OnRegiDB.ShowDialog()
                    If MySQL_REC(MySQL_CNT - 1) = MySQL_OK Then
                        ' The entry is cleared and the key blanked only after success is reported,
                        ' keeping the screen and table in step with the stored rows.
                        M_PSET.D0040 = ""
                        M_PSET.D0050 = ""
                        M_PSET.D0060 = ""
                        M_PSET.D0070 = ""
                        Select Case PKEY_MENU_NO
                            Case 3 '登録
                                btnSHOKEY(M_PKEY_SEL).Text = ""
                                btnSHOKEY(M_PKEY_SEL).BackColor = Color.White
                                lblTANKA(M_PKEY_SEL).Text = ""
                                lblTANKA(M_PKEY_SEL).BackColor = Color.White
                                M_PSET_TB(M_PTAB_SEL2 - 1, M_PKEY_SEL) = M_PSET
                            Case 5 '単品値引
                                btnTABNEB(M_PKEY_SEL).Text = ""
                                btnTABNEB(M_PKEY_SEL).BackColor = Color.White
                                M_PSET90_TB(M_PKEY_SEL) = M_PSET
                            Case 7 '小計値引
                                btnNEBKEY(M_PKEY_SEL).Text = ""
                                btnNEBKEY(M_PKEY_SEL).BackColor = Color.White
                                M_PSET91_TB(M_PKEY_SEL) = M_PSET
                            Case 9
                                btnTRIKEY(M_PKEY_SEL).Text = ""
                                btnTRIKEY(M_PKEY_SEL).BackColor = Color.White
                                M_PSET92_TB(M_PKEY_SEL) = M_PSET
                        End Select
                    End If
                End If
        End Select
    End Sub

    '商品キーマウスダウン
    Private Sub btnSHOKEY_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim I As Integer
        ' Thirty product keys are scanned to find which one raised the event, and its index is
        ' kept for the menu timer.
        For I = 0 To 29
            If btnSHOKEY(I).Equals(sender) Then
                M_PKEY_SEL = I
                If e.Button = MouseButtons.Right Then
                    ' A right click passes the key's position and size so the menu can be placed
                    ' at that key; a left click passes zeros. Other buttons only record the
                    ' selection.
                    PSET_BUTTON_SELECT("R", btnSHOKEY(I).Top, btnSHOKEY(I).Left, btnSHOKEY(I).Height, btnSHOKEY(I).Width)
                Else If e.Button = MouseButtons.Left Then
                    PSET_BUTTON_SELECT("L", 0, 0, 0, 0)
                End If
                Exit For
            End If
        Next
    End Sub

    '単価キーマウスダウン
    Private Sub lblTANKA_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim I As Integer
        For I = 0 To 29
            If lblTANKA(I).Equals(sender) Then
                M_PKEY_SEL = I
                If e.Button = MouseButtons.Right Then
                    ' The price label shares its index with the product key, so the product key's
                    ' bounds place the menu.
                    PSET_BUTTON_SELECT("R", btnSHOKEY(I).Top, btnSHOKEY(I).Left, btnSHOKEY(I).Height, btnSHOKEY(I).Width)
                Else If e.Button = MouseButtons.Left Then
                    PSET_BUTTON_SELECT("L", 0, 0, 0, 0)
                End If
                Exit For
            End If
        Next
    End Sub
    '単品値引キーマウスダウン
    Private Sub btnTABNEB_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Called with an empty mode before the index is recorded, and with no position, for the
        ' four discount keys.
        PSET_BUTTON_SELECT("", 0, 0, 0, 0)
        Dim I As Integer
        For I = 0 To 4 - 1
            If btnTABNEB(I).Equals(sender) Then
                M_PKEY_SEL = I
                Exit For
            End If
        Next
    End Sub
    '小計値引キーマウスダウン
    Private Sub btnNEBKEY_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim I As Short
        ' Five subtotal-discount keys; only the selection index is recorded.
        For I = 0 To 5 - 1
            If btnNEBKEY(I).Equals(sender) Then
                M_PKEY_SEL = I
                Exit For
            End If
        Next
    End Sub
    '取引キーマウスダウン
    Private Sub btnTRIKEY_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            Dim I As Short
            For I = 0 To 16 - 1
                If btnTRIKEY(I).Equals(sender) Then
                    If e.Button = MouseButtons.Left Then
                        ' A left click on an unassigned key does nothing.
                        If btnTRIKEY(I).Text = "" Then Exit For
                        ' Mid is one-based: the first four characters identify a payment-switch
                        ' key, and the three from character 7 tell which way it switches, showing
                        ' the third panel for １→２ and the second otherwise.
                        If Mid(btnTRIKEY(I).Text, 1, 4) = "支払切換" Then
                            If Mid(btnTRIKEY(I).Text, 7, 3) = "１→２" Then
                                pnlTORIHIKI2.Visible = False
                                pnlTORIHIKI3.Visible = True
                            Else
                                pnlTORIHIKI2.Visible = True
                                pnlTORIHIKI3.Visible = False
                            End If
                            Exit For
                        End If
                    Else If e.Button = MouseButtons.Right Then
                        ' A right click only records the index; left clicks on other assigned keys
                        ' change nothing here.
                        M_PKEY_SEL = I
                    End If
                End If
            Next
        Catch ex As System.Exception
            '例外が発生した時の処理
        End Try
    End Sub

    Private Sub lblTABNAME_END_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTABNAME_END.Click
        ' Closes the rename panel without saving.
        pnlTABUPD.Visible = False
    End Sub

    Private Sub btnTABNAME_UPD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTABNAME_UPD.Click
        'テーブル
        M_SYSF_TB(SEL_TABNO + 150).KINOU = SEL_TABNO + 150
        ' Line breaks are stored as the literal text vbCrLf so the name fits in one field.
        M_SYSF_TB(SEL_TABNO + 150).PARA1 = Me.txtTABNAME.Text.Replace(vbCrLf, "vbCrLf")
        ' W_SYSF_TB with W_SYSF_CNT = 1 holds the single entry handed to M_SYSF_UPD.
        W_SYSF_TB(0) = M_SYSF_TB(SEL_TABNO + 150)
        W_SYSF_CNT = 1
        'D/Base書込み
        If M_SYSF_UPD() Then
            ' The label and panel change only when the write reports success, so a failed save
            ' leaves the panel open for another try.
            lblTABKEY(SEL_TABNO).Text = txtTABNAME.Text
            pnlTABUPD.Visible = False
        End If
    End Sub
End Class
