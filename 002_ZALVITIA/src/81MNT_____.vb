' Lets the user assign one key to a product, department, single-item discount, subtotal discount
' or payment method, as chosen by the shared string frm81MNT_キー割付_KUBUN, and set the key's caption
' and two colours. Load lays out the screen for that kind, then fills the list and the name labels
' from the shared M_PSET record. List clicks and code entry change the fields on screen. Saving
' validates through the Enter handler, copies the fields back into M_PSET and inserts or updates
' the matching M_PSET row through the frm09OnRegiDB dialog. The outcome is handed back in
' frm81MNT_キー割付_RET, and SYS_FORM_NAME is swapped on load and restored on close.
Option Explicit On

Public Class frm81MNT_キー割付
    Private Sub frm81MNT_キー割付_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TraceOut("【" & Me.Name & "】開始", 0)

        ' The caller's form name is kept in SYS_FORM_NAME_SAV2 so that ME_FormClosing can put it
        ' back; the two handlers must stay paired.
        SYS_FORM_NAME_SAV2 = SYS_FORM_NAME
        SYS_FORM_NAME = Me.Name

        lblMENU_TITLE.Text = frm81MNT_キー割付_KUBUN & "の割付"

        lblTABNO.Text = M_PTAB_SEL
        ' M_PKEY_SEL is zero-based, so a selected key of 0 is shown as key 1; the save step adds
        ' the same 1 before writing D0030.
        lblKEYNO.Text = M_PKEY_SEL + 1

        Panel4.Visible = False
        Select Case frm81MNT_キー割付_KUBUN
            Case "商品"
                Me.Left = 200
                Me.Width = 960
                Panel2.Width = 960

                Panel1.Visible = True
                lblKUBUN.Visible = False

                lblKEYTTL.Text = "商品コード"

                '部門コンボボックスクリア
                cmbBUMON.Items.Clear()
                ' Only departments whose D0020 is 2 go into the combo, each as "code name"
                ' separated by one space, which cmbBUMON_SelectedIndexChanged splits apart again.
                For W_CNT = 0 To M_BUMN_CNT - 1
                    If M_BUMN_TB(W_CNT).D0020 = 2 Then
                        cmbBUMON.Items.Add(M_BUMN_TB(W_CNT).D0010 & " " & M_BUMN_TB(W_CNT).D0030)
                    End If
                Next
                cmbBUMON.SelectedIndex = -1
                txtKEN_KANA.Text = ""

                '商品コード
                txtCODE.Width = 170
                txtCODE.MaxLength = 13

                lblRETSU1.Width = 125
                lblRETSU2.Width = 359
                lblRETSU2.Left = 146
                lblKEISEN1.Left = 145

                Panel3.Left = 540

                lvwICHIRAN.Width = 485
                lvwICHIRAN.Items.Clear()
                lvwICHIRAN.Columns(1).Width = 125
                lvwICHIRAN.Columns(2).Width = 340


                ' D0040 holds the kind code ("1" product, "2" department). If the key held another
                ' kind, its code and caption are cleared so that values of another kind are not
                ' shown as a product.
                If M_PSET.D0040 <> "1" Then
                    M_PSET.D0040 = "1"
                    M_PSET.D0050 = ""
                    M_PSET.D0060 = ""
                End If
            Case "部門"
                Panel1.Visible = False
                lblKUBUN.Visible = False

                lblKEYTTL.Text = "部門コード"

                '部門コード
                txtCODE.Width = 50
                txtCODE.MaxLength = 3

                lblRETSU1.Width = 72
                lblRETSU2.Left = 91
                lblRETSU2.Width = 259
                lblKEISEN1.Left = 91

                lvwICHIRAN.Items.Clear()

                lvwICHIRAN.Columns(1).Width = 72
                lvwICHIRAN.Columns(2).Width = 250


                ' The department list is filled straight from M_BUMN_TB in table order, so a row's
                ' list index equals its array index, which lvwICHIRAN_Click depends on.
                If M_BUMN_GETALL("") = True Then
                    For W_CNT = 0 To M_BUMN_CNT - 1
                        lvwICHIRAN.Items.Add(New ListViewItem(New String() {New String(""), New String(CStr(M_BUMN_TB(W_CNT).D0010)), New String(M_BUMN_TB(W_CNT).D0030)}))
                    Next
                End If

                ' Same reset as the product case, using kind code "2"; the discount and payment
                ' cases keep whatever D0050 and D0060 already hold.
                If M_PSET.D0040 <> "2" Then
                    M_PSET.D0040 = "2"
                    M_PSET.D0050 = ""
                    M_PSET.D0060 = ""
                End If
            Case "単品値引"
                ' Loads the discount table for type 1. The TNEBKEY array read below is then used
                ' with TNEBKEY_CNT as its count.
                M_NEBI_GETALL(1)

                Panel1.Visible = False
                lblTABNO.Visible = False
                lblTABNO_H.Visible = False
                ' With the tab number hidden, the key number and its caption move left into the
                ' freed space.
                lblKEYNO.Left = lblTABNO.Left
                Label4.Left = lblTABNO_H.Left

                lblKUBUN.Text = "単品値引コード一覧"

                lblKEYTTL.Text = "値引コード"

                '値引コード
                txtCODE.Width = 40
                txtCODE.MaxLength = 2

                lblRETSU1.Width = 72
                lblRETSU2.Width = 259
                lblKEISEN1.Left = 91

                lvwICHIRAN.Columns(1).Width = 72
                lvwICHIRAN.Columns(2).Width = 250

                lvwICHIRAN.Items.Clear()

                For W_CNT = 0 To TNEBKEY_CNT - 1
                    lvwICHIRAN.Items.Add(New ListViewItem(New String() {New String(""), New String(CStr(TNEBKEY(W_CNT).D0020)), New String(TNEBKEY(W_CNT).D0030)}))
                Next
            Case "小計値引"
                Panel1.Visible = False
                lblTABNO.Visible = False
                lblTABNO_H.Visible = False
                lblKEYNO.Left = lblTABNO.Left
                Label4.Left = lblTABNO_H.Left

                lblKUBUN.Text = "小計値引コード一覧"

                lblKEYTTL.Text = "値引コード"

                '値引コード
                txtCODE.Width = 40
                txtCODE.MaxLength = 2

                lblRETSU1.Width = 72
                lblRETSU2.Width = 259
                lblKEISEN1.Left = 91

                lvwICHIRAN.Columns(1).Width = 72
                lvwICHIRAN.Columns(2).Width = 250

                lvwICHIRAN.Items.Clear()

                ' The subtotal list comes from SNEBKEY, which is not reloaded here, so it shows
                ' whatever the array already holds.
                For W_CNT = 0 To SNEBKEY_CNT - 1
                    lvwICHIRAN.Items.Add(New ListViewItem(New String() {New String(""), New String(CStr(SNEBKEY(W_CNT).D0020)), New String(SNEBKEY(W_CNT).D0030)}))
                Next

            Case "支払方法"
                ' Panel4 is shown only for payment methods; every other kind leaves it hidden from
                ' the reset above.
                Panel4.Visible = True

                Panel1.Visible = False
                lblTABNO.Visible = False
                lblTABNO_H.Visible = False
                lblKEYNO.Left = lblTABNO.Left
                Label4.Left = lblTABNO_H.Left

                lblKUBUN.Text = "支払コード一覧"

                lblKEYTTL.Text = "支払コード"

                '支払コード
                txtCODE.Width = 40
                txtCODE.MaxLength = 2

                lblRETSU1.Width = 72
                lblRETSU2.Width = 259
                lblKEISEN1.Left = 91

                lvwICHIRAN.Columns(1).Width = 72
                lvwICHIRAN.Columns(2).Width = 250

                lvwICHIRAN.Items.Clear()

                If M_TORI_GETALL() = True Then
                    For W_CNT = 0 To M_TORI_CNT - 1
                        ' Entries with code 99 are left out of the payment list.
                        If M_TORI_TB(W_CNT).D0010 <> 99 Then
                            lvwICHIRAN.Items.Add(New ListViewItem(New String() {New String(""), New String(CStr(M_TORI_TB(W_CNT).D0010)), New String(M_TORI_TB(W_CNT).D0020)}))
                        End If
                    Next
                End If

        End Select

        ' Both name labels start empty, so the add-image check at the end sees empty text whenever
        ' the lookups below find nothing.
        lblNAME.Text = ""
        lblHINMEI.Text = ""
        Select Case frm81MNT_キー割付_KUBUN
            Case "商品"
                ' Only a stored code is looked up. Products put their name in lblHINMEI and every
                ' other kind in lblNAME.
                If M_PSET.D0050 <> "" Then
                    If M_ITEM_GET(M_PSET.D0050) = True Then
                        lblHINMEI.Text = M_ITEM.D0020
                    End If
                End If
            Case "部門"
                If M_PSET.D0050 <> "" Then
                    If M_BUMN_GET(M_PSET.D0050) = True Then
                        lblNAME.Text = M_BUMN.D0030
                    End If
                End If
            Case "単品値引"
                If M_PSET.D0050 <> "" Then
                    If M_NEBI_GET(1, M_PSET.D0050) = True Then
                        lblNAME.Text = M_NEBI.D0030
                    End If
                End If
            Case "小計値引"
                If M_PSET.D0050 <> "" Then
                    If M_NEBI_GET(2, M_PSET.D0050) = True Then
                        lblNAME.Text = M_NEBI.D0030
                    End If
                End If
            Case "支払方法"
                If M_PSET.D0050 <> "" Then
                    ' M_TORI_GET takes its key from M_TORI.D0010 rather than from a parameter, so
                    ' the code is set first.
                    M_TORI.D0010 = M_PSET.D0050
                    If M_TORI_GET() = True Then
                        lblNAME.Text = M_TORI.D0020
                    End If
                End If
        End Select

        ' The code and caption boxes are always filled from M_PSET, even when the lookup above
        ' failed.
        txtCODE.Text = M_PSET.D0050

        txtKEYTOP.Text = M_PSET.D0060

        '背景色取得
        If M_PSET.D0070 = "" Then
            lblHAIKEI.BackColor = Color.White
        Else
            ' The stored colour is a comma-separated "R,G,B" text; for example "255,128,0" is
            ' split into three parts, passed to RGB and turned into a Color with FromOle. An empty
            ' value gives white.
            Dim W_COLOR() As String = M_PSET.D0070.Split(","c)
            lblHAIKEI.BackColor = ColorTranslator.FromOle(RGB(W_COLOR(0), W_COLOR(1), W_COLOR(2)))
        End If
        '文字色取得
        If M_PSET.D0080 = "" Then
            lblZENKEI.BackColor = Color.White
        Else
            Dim W_COLOR() As String = M_PSET.D0080.Split(","c)
            lblZENKEI.BackColor = ColorTranslator.FromOle(RGB(W_COLOR(0), W_COLOR(1), W_COLOR(2)))
        End If
        'btnTSUIKAのイメージを取得し保存（見えない）
        'btnHENKOのイメージを見えないbtnTSUIKAのイメージと入れ替える
        If lblNAME.Text = "" AndAlso lblHINMEI.Text = "" Then
            ' The add image is used when no existing name was found. Products write their name to
            ' lblHINMEI, so both labels are checked.
            btnHENKO.Image = btnTSUIKA.Image
        End If

    End Sub

    ''' <summary>
    ''' Puts back the caller's form name saved in Load, whether the form closes by save, cancel or
    ''' delete.
    ''' </summary>
    Private Sub ME_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        TraceOut("【" & Me.Name & "】終了", 0)
        SYS_FORM_NAME = SYS_FORM_NAME_SAV2
    End Sub

    Private Sub lvwICHIRAN_Click(sender As Object, e As EventArgs) Handles lvwICHIRAN.Click
        Try
            ' Clicks on empty space select nothing and are ignored.
            If lvwICHIRAN.SelectedItems.Count = 0 Then
                Exit Sub
            End If

            txtCODE.Focus()
            Select Case frm81MNT_キー割付_KUBUN
                Case "商品"
                    Dim I_CNT As Integer
                    ' The selected row index is used directly as the index into M_ITEM_TB, which
                    ' cmbBUMON_SelectedIndexChanged fills in the same order. The unit price is
                    ' also copied into M_PSET.TANKA.
                    I_CNT = lvwICHIRAN.SelectedItems(0).Index

                    txtCODE.Text = M_ITEM_TB(I_CNT).D0010
                    txtKEYTOP.Text = M_ITEM_TB(I_CNT).D0020
                    lblNAME.Text = ""
                    lblHINMEI.Text = M_ITEM_TB(I_CNT).D0030
                    M_PSET.TANKA = M_ITEM_TB(I_CNT).D0050
                Case "部門"
                    Dim I_CNT As Integer
                    I_CNT = lvwICHIRAN.SelectedItems(0).Index

                    txtCODE.Text = M_BUMN_TB(I_CNT).D0010
                    txtKEYTOP.Text = M_BUMN_TB(I_CNT).D0030
                    lblNAME.Text = M_BUMN_TB(I_CNT).D0030
                    lblHINMEI.Text = ""
                Case "単品値引"
                    Dim I_CNT As Integer
                    I_CNT = lvwICHIRAN.SelectedItems(0).Index

                    txtCODE.Text = TNEBKEY(I_CNT).D0020
                    txtKEYTOP.Text = TNEBKEY(I_CNT).D0030
                    lblNAME.Text = TNEBKEY(I_CNT).D0030
                    lblHINMEI.Text = ""
                Case "小計値引"
                    Dim I_CNT As Integer
                    I_CNT = lvwICHIRAN.SelectedItems(0).Index

                    txtCODE.Text = SNEBKEY(I_CNT).D0020
                    txtKEYTOP.Text = SNEBKEY(I_CNT).D0030
                    lblNAME.Text = SNEBKEY(I_CNT).D0030
                    lblHINMEI.Text = ""
                Case "支払方法"
                    Dim I_CNT As Integer
                    I_CNT = lvwICHIRAN.SelectedItems(0).Index

                    txtCODE.Text = M_TORI_TB(I_CNT).D0010
                    txtKEYTOP.Text = M_TORI_TB(I_CNT).D0020
                    lblNAME.Text = M_TORI_TB(I_CNT).D0020
                    lblHINMEI.Text = ""
            End Select

        Catch ex As Exception
            ERROR_MESSAGE(Me.Name, "lvwICHIRAN_KeyPress", ex.Message)
        End Try
    End Sub
    'KeyPress
    Private Sub txtCODE_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCODE.KeyPress

        ' Any earlier error is cleared on each key press, so btnKAKUTEI_Click can treat an empty
        ' lblERRMSG as "all checks passed".
        lblERRMSG.Text = ""
        ' Checks run when Enter is pressed in this field. The save button repeats them.
        If e.KeyChar = ChrW(Keys.Enter) Then

            ' Marking Enter as handled stops it reaching the text box as a typed character.
            e.Handled = True
            If txtCODE.Text = "" Then
                lblERRMSG.Text = frm81MNT_キー割付_KUBUN & "コードを入力してください。"
                Exit Sub
            End If
            ' Codes must be numeric for every kind; only products and departments are also checked
            ' against their master tables.
            If Not IsNumeric(txtCODE.Text) Then
                lblERRMSG.Text = frm81MNT_キー割付_KUBUN & "コードは数字で入力してください。"
                Exit Sub
            End If

            Select Case frm81MNT_キー割付_KUBUN
                Case "商品"
                    If M_ITEM_GET(txtCODE.Text) = False Then
                        lblERRMSG.Text = frm81MNT_キー割付_KUBUN & "コードは登録されていません。"
                        Exit Sub
                    Else
                    End If
                Case "部門"
                    If M_BUMN_GET(txtCODE.Text) = False Then
                        lblERRMSG.Text = frm81MNT_キー割付_KUBUN & "コードは登録されていません。"
                        Exit Sub
                    Else

                    End If
                ' Discount and payment codes pass with just the empty and numeric checks.
                Case "単品値引", "小計値引", "支払方法"

            End Select
            ' When the code passes, focus moves on to the caption box.
            txtKEYTOP.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Handles btnHENKO and is also called for F12 and the keypad plus key. It runs the same checks
    ''' as Enter by passing a synthetic Enter key press, then stops if an error message was set.
    ''' </summary>
    Private Sub btnKAKUTEI_Click(sender As Object, e As EventArgs) Handles btnHENKO.Click


        txtCODE_KeyPress(txtCODE, New KeyPressEventArgs(ChrW(Keys.Enter)))
        If lblERRMSG.Text <> "" Then
            Exit Sub
        End If
        Dim W_OK As Boolean = False

        ' D0010 is always 1. Products and departments key on the selected tab, while the two
        ' discount kinds and payment use fixed D0020 values 90, 91 and 92. D0040 records the kind
        ' as "1" to "5".
        M_PSET.D0010 = 1
        Select Case frm81MNT_キー割付_KUBUN
            Case "商品"
                M_PSET.D0020 = M_PTAB_SEL
                M_PSET.D0030 = M_PKEY_SEL + 1
                M_PSET.D0040 = "1"
            Case "部門"
                M_PSET.D0020 = M_PTAB_SEL
                M_PSET.D0030 = M_PKEY_SEL + 1
                M_PSET.D0040 = "2"
            Case "単品値引"
                M_PSET.D0020 = 90
                M_PSET.D0030 = M_PKEY_SEL + 1
                M_PSET.D0040 = "3"
            Case "小計値引"
                M_PSET.D0020 = 91
                M_PSET.D0030 = M_PKEY_SEL + 1
                M_PSET.D0040 = "4"
            Case "支払方法"
                M_PSET.D0020 = 92
                M_PSET.D0030 = M_PKEY_SEL + 1
                M_PSET.D0040 = "5"
        End Select
        ' The current code and caption overwrite M_PSET; the colours D0070 and D0080 were already
        ' written there by the colour buttons.
        M_PSET.D0050 = txtCODE.Text
        M_PSET.D0060 = txtKEYTOP.Text

        Try

            'SQL発行
            MySQL_MODE = "select"
            ' The query text goes into the shared MySQL_SQL and MySQL_MODE, the frm09OnRegiDB
            ' dialog is shown modally, and the result is read back from MySQL_REC and MySQL_CNT.
            MySQL_SQL = ""
            MySQL_SQL &= "SELECT * FROM M_PSET"
            MySQL_SQL &= " WHERE chain = " & SYS_CHAIN_CODE
            MySQL_SQL &= "   %a% D0010 = " & M_PSET.D0010
            MySQL_SQL &= "   %a% D0020 = " & M_PSET.D0020
            MySQL_SQL &= "   %a% D0030 = " & M_PSET.D0030

            'SQL発行
            frm09OnRegiDB.ShowDialog()

            ' The last entry of MySQL_REC must equal MySQL_OK; if it does not, W_OK stays False
            ' and the save is reported as failed.
            If MySQL_REC(MySQL_CNT - 1) = MySQL_OK Then
                ' A count of exactly 2 is treated as no existing row, so a new row is inserted;
                ' any other count updates the existing row.
                If MySQL_CNT = 2 Then

                    'SQL発行
                    MySQL_MODE = "insert"
                    MySQL_SQL = ""
                    MySQL_SQL &= "INSERT INTO M_PSET"
                    MySQL_SQL &= "(chain"
                    MySQL_SQL &= ",D0010"
                    MySQL_SQL &= ",D0020"
                    MySQL_SQL &= ",D0030"
                    MySQL_SQL &= ",D0040"
                    MySQL_SQL &= ",D0050"
                    MySQL_SQL &= ",D0060"
                    MySQL_SQL &= ",D0070"
                    MySQL_SQL &= ",D0080"
                    MySQL_SQL &= ")"

                    MySQL_SQL &= " VALUES "
                    MySQL_SQL &= "( " & SYS_CHAIN_CODE
                    MySQL_SQL &= ", " & M_PSET.D0010
                    MySQL_SQL &= ", " & M_PSET.D0020
                    MySQL_SQL &= ", " & M_PSET.D0030
                    MySQL_SQL &= ",'" & M_PSET.D0040 & "'"
                    MySQL_SQL &= ",'" & M_PSET.D0050.Replace("'", "''") & "'"
                    ' Line breaks in the caption are stored as the literal text "vbCrLf" and
                    ' single quotes are doubled, so "A" + line break + "B'C" becomes AvbCrLfB''C.
                    MySQL_SQL &= ",'" & M_PSET.D0060.Replace(vbCrLf, "vbCrLf").Replace("'", "''") & "'"
                    MySQL_SQL &= ",'" & M_PSET.D0070 & "'"
                    MySQL_SQL &= ",'" & M_PSET.D0080 & "'"
                    MySQL_SQL &= ")"
                    'SQL発行
                    frm09OnRegiDB.ShowDialog()

                    If MySQL_REC(MySQL_CNT - 1) = MySQL_OK Then
                        W_OK = True
                    Else
                    End If

                Else

                    'SQL発行
                    MySQL_MODE = "update"
                    MySQL_SQL = ""
                    MySQL_SQL &= "UPDATE M_PSET"
                    MySQL_SQL &= " SET D0040 = '" & M_PSET.D0040 & "'"
                    MySQL_SQL &= ",    D0050 = '" & M_PSET.D0050.Replace("'", "''") & "'"
                    MySQL_SQL &= ",    D0060 = '" & M_PSET.D0060.Replace(vbCrLf, "vbCrLf").Replace("'", "''") & "'"
                    MySQL_SQL &= ",    D0070 = '" & M_PSET.D0070 & "'"
                    MySQL_SQL &= ",    D0080 = '" & M_PSET.D0080 & "'"
                    MySQL_SQL &= " WHERE chain =  " & SYS_CHAIN_CODE
                    MySQL_SQL &= "   %a% D0010 =  " & M_PSET.D0010
                    MySQL_SQL &= "   %a% D0020 =  " & M_PSET.D0020
                    MySQL_SQL &= "   %a% D0030 =  " & M_PSET.D0030
                    'SQL発行
                    frm09OnRegiDB.ShowDialog()

                    If MySQL_REC(MySQL_CNT - 1) = MySQL_OK Then
                        W_OK = True
                    Else

                    End If
                End If
            End If

        Catch ex As Exception
            ERROR_MESSAGE("", "M_BRUI_GET", ex.Message)
        End Try

        ' Set to OK and closed only when the row was stored. Otherwise the screen stays open.
        If Not W_OK Then
            lblERRMSG.Text = "保存できませんでした。"
            Exit Sub
        End If
        ' The caller reads frm81MNT_キー割付_RET once the form has closed; "OK" means the row was
        ' written.
        frm81MNT_キー割付_RET = "OK"
        Me.Close()

    End Sub
    ''' <summary>
    ''' Cancel leaves M_PSET as it is on screen exit but reports "CANCEL" so the caller can ignore
    ''' the changes.
    ''' </summary>
    Private Sub btnCANCEL_Click(sender As Object, e As EventArgs) Handles btnCANCEL.Click
        frm81MNT_キー割付_RET = "CANCEL"
        Me.Close()
    End Sub


    ''' <summary>
    ''' The current colour is handed to frm01BACKFORM through frm81MNT_キー割付_COLOR, with
    ''' SYS_BLACKBACK_FORM naming the colour screen it should show. On return, an empty value keeps
    ''' the old colour and any other value is stored in M_PSET.D0070 and shown.
    ''' </summary>
    Private Sub btnCOLOR_SETTEI1_Click(sender As Object, e As EventArgs) Handles btnCOLOR_SETTEI1.Click

        frm81MNT_キー割付_COLOR = M_PSET.D0070
        SYS_BLACKBACK_FORM = "frm82MNT_色割付"
        Dim frm01 As New frm01BACKFORM
        frm01.ShowDialog()
        If frm81MNT_キー割付_COLOR <> "" Then
            M_PSET.D0070 = frm81MNT_キー割付_COLOR
            Dim W_COLOR() As String = frm81MNT_キー割付_COLOR.Split(","c)
            lblHAIKEI.BackColor = ColorTranslator.FromOle(RGB(W_COLOR(0), W_COLOR(1), W_COLOR(2)))
        End If
    End Sub

    ''' <summary>
    ''' Same exchange as btnCOLOR_SETTEI1_Click, but for the second colour in D0080, shown on
    ''' lblZENKEI.
    ''' </summary>
    Private Sub btnCOLOR_SETTEI2_Click(sender As Object, e As EventArgs) Handles btnCOLOR_SETTEI2.Click
        frm81MNT_キー割付_COLOR = M_PSET.D0080
        SYS_BLACKBACK_FORM = "frm82MNT_色割付"
        Dim frm01 As New frm01BACKFORM
        frm01.ShowDialog()
        If frm81MNT_キー割付_COLOR <> "" Then
            M_PSET.D0080 = frm81MNT_キー割付_COLOR
            Dim W_COLOR() As String = frm81MNT_キー割付_COLOR.Split(","c)
            lblZENKEI.BackColor = ColorTranslator.FromOle(RGB(W_COLOR(0), W_COLOR(1), W_COLOR(2)))
        End If
    End Sub

    ''' <summary>
    ''' The combo text is "code name", so splitting on a space gives the department code in the
    ''' first part; for "010 Bread", W_CODE(0) is "010". The list is only replaced when the item
    ''' search succeeds.
    ''' </summary>
    Private Sub cmbBUMON_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbBUMON.SelectedIndexChanged
        'コード分離
        Dim W_CODE() As String = cmbBUMON.Text.Split(" "c)
        If M_ITEM_GET_JYOKEN("0", "1", W_CODE(0), "", False, "", "", 0) = True Then
            lvwICHIRAN.Items.Clear()
            For W_CNT = 0 To M_ITEM_CNT - 1
                lvwICHIRAN.Items.Add(New ListViewItem(New String() {New String(""), New String(M_ITEM_TB(W_CNT).D0010), New String(M_ITEM_TB(W_CNT).D0020)}))
            Next
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If txtKEN_KANA.Text <> "" Then

        End If
    End Sub

    ''' <summary>
    ''' Escape cancels, F9 deletes and F12 or the keypad plus key saves, through the same handlers
    ''' as the buttons.
    ''' </summary>
    Private Sub frm81MNT_キー割付_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyData

            Case Keys.Escape
                '中止
                btnCANCEL_Click(sender, e)

            Case Keys.F9
                '削除
                btnDELETE_Click(sender, e)

            Case Keys.F12, Keys.Add

                'PLUマスタ更新
                btnKAKUTEI_Click(sender, e)

        End Select
    End Sub
    ''' <summary>
    ''' Called only from the F9 key. The key's code, caption and colours are cleared in M_PSET, and
    ''' the form closes without setting frm81MNT_キー割付_RET or writing to the database.
    ''' </summary>
    Private Sub btnDELETE_Click(sender As Object, e As EventArgs)
        Try

            M_PSET.D0050 = ""
            M_PSET.D0060 = ""
            M_PSET.D0070 = ""
            M_PSET.D0080 = ""

            Me.Close()
        Catch ex As Exception
            ERROR_MESSAGE(Me.Name, "btnDELETE_Click", ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Clicking a sample label copies its text into the caption box.
    ''' </summary>
    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click
        txtKEYTOP.Text = Label2.Text
    End Sub

    Private Sub Label8_Click(sender As Object, e As EventArgs) Handles Label8.Click
        txtKEYTOP.Text = Label8.Text
    End Sub

    ''' <summary>
    ''' Shows the ON picture over the OFF one, sets PARA1 of M_SYSF_TB(20) to "0" and saves it by
    ''' copying that entry into W_SYSF_TB(0) with W_SYSF_CNT set to 1 before calling M_SYSF_UPD.
    ''' </summary>
    Private Sub picHYOJI_OFF_Click(sender As Object, e As EventArgs) Handles picHYOJI_OFF.Click
        picHYOJI_ON.Visible = True
        lblHYOJI.Text = "する"
        M_SYSF_TB(20).PARA1 = "0"
        W_SYSF_TB(0) = M_SYSF_TB(20)
        W_SYSF_CNT = 1
        M_SYSF_UPD()
    End Sub

    ''' <summary>
    ''' The reverse of picHYOJI_OFF_Click: it hides the ON picture, sets PARA1 to "1" and saves it
    ''' the same way.
    ''' </summary>
    Private Sub picHYOJI_ON_Click(sender As Object, e As EventArgs) Handles picHYOJI_ON.Click
        picHYOJI_ON.Visible = False
        lblHYOJI.Text = "しない"
        M_SYSF_TB(20).PARA1 = "1"
        W_SYSF_TB(0) = M_SYSF_TB(20)
        W_SYSF_CNT = 1
        M_SYSF_UPD()


    End Sub
    ''' <summary>
    ''' The display panel appears only when the code is exactly "1"; its state is read from PARA1 of
    ''' M_SYSF_TB(20), where "1" shows しない and any other value shows する.
    ''' </summary>
    Private Sub txtCODE_TextChanged(sender As Object, e As EventArgs) Handles txtCODE.TextChanged
        If txtCODE.Text = "1" Then
            pnlHYOJI.Visible = True
            If M_SYSF_TB(20).PARA1 = "1" Then
                picHYOJI_ON.Visible = False
                lblHYOJI.Text = "しない"
            Else
                picHYOJI_ON.Visible = True
                lblHYOJI.Text = "する"
            End If

        Else
            pnlHYOJI.Visible = False
        End If

    End Sub
    Private Sub txtKEYTOP_TextChanged(sender As Object, e As EventArgs) Handles txtKEYTOP.TextChanged

    End Sub
End Class
