' Maintains the staff master records from one form. On load, the form reads every record through
' M_TANT_GETALL and fills the list. Entering or picking a code calls btnHYOJI_Click, which uses
' M_TANT_GET to decide between new registration and change, then opens Panel1 for editing. Saving,
' deleting and printing go through module-level globals (M_TANT, M_TANT_TB, the SYS_PRINT_* tables
' and the frm92KAKUNIN_* values) that other routines read. List row i and M_TANT_TB(i) are kept in
' the same order, and several handlers rely on that.
Option Strict Off
Option Explicit On

Public Class frm71MNT_担当
    'コントロール配列
    Dim lblKENGEN() As Label

    '変数定義
    Dim intSTART As Integer = 1
    ''' <summary>
    ''' Index of the list row painted LightPink for the record being edited, or -1 when
    ''' btnHYOJI_Click found no matching row.
    ''' </summary>
    Dim SELIDX As Integer

    ''' <summary>
    ''' Each permission pattern holds one character per label. KENGEN_HYOUJI reads character i + 1
    ''' for lblKENGEN(i), and "1" paints that label White. For example, pattern 3 starts "1000", so
    ''' label 1 is White and labels 2 to 4 are LightGray.
    ''' </summary>
    Dim strKENGEN1 As String = "11111111111111110000"
    Dim strKENGEN2 As String = "11111101110110010000"
    Dim strKENGEN3 As String = "10001001100000000000"

    Private Sub frm70TANTOU_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Saves the current form name in SYS_FORM_NAME_SAV2 so ME_FormClosing can restore it
            ' when this form closes.
            TraceOut("【" & Me.Name & "】開始", 0)

            SYS_FORM_NAME_SAV2 = SYS_FORM_NAME
            SYS_FORM_NAME = Me.Name

            '前面表示設定
            If M_SYSF_TB(15).PARA1 = "1" Then
                Me.TopMost = True
            End If

            ' Centres this form over frm00MAIN. Integer division keeps the position whole.
            Me.Left = frm00MAIN.Left + (frm00MAIN.Width - Me.Width) \ 2
            Me.Top = frm00MAIN.Top + (frm00MAIN.Height - Me.Height) \ 2

            DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)

            ' HAIRETSU_SETTEI must run before any permission display, because KENGEN_HYOUJI
            ' indexes lblKENGEN.
            intSTART = 1

            HAIRETSU_SETTEI()

            ' On first load SELIDX is 0 and the list is still empty, so the highlight reset inside
            ' GAMEN_CLEAR throws. Its own Try absorbs the error.
            GAMEN_CLEAR()

            intSTART = 0

            ' The list is filled only when the full read succeeds. On failure the list stays
            ' empty.
            If M_TANT_GETALL() Then
                TANTOU_HYOUJI()
            End If

            ActiveControl = txtCODE

            txtCODE.ContextMenu = New ContextMenu
            ToolTip1.SetToolTip(txtNAME, "")


        Catch ex As Exception
            ERROR_MESSAGE(Me.Name, "frm70TANTOU_Load", ex.Message)
        End Try
    End Sub


    '*****************************************************************************************
    '　機能：終了時処理
    '　備考：
    '*****************************************************************************************
    Private Sub ME_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        TraceOut("【" & Me.Name & "】終了", 0)

        SYS_FORM_NAME = SYS_FORM_NAME_SAV2

    End Sub


    Private Sub frm41ARIDAKA_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' Escape backs out one level: with the edit panel open it cancels the edit, otherwise it
        ' closes the form. F9 deletes only when an existing record is shown. F12 and the keypad
        ' plus key both save.
        Select Case e.KeyData

            Case Keys.Escape
                If Panel1.Visible = True Then
                    btnCANCEL_Click(sender, e)
                Else
                    btnCLOSE_Click(sender, e)
                End If

            Case Keys.F9
                If btnDELETE.Visible = True Then
                    btnDELETE_Click(sender, e)
                End If

            Case Keys.F12, Keys.Add
                btnUPDATE_Click(sender, e)

        End Select

    End Sub

    Private Sub HAIRETSU_SETTEI()

        ReDim lblKENGEN(20)

        lblKENGEN(0) = lblKENGEN1
        lblKENGEN(1) = lblKENGEN2
        lblKENGEN(2) = lblKENGEN3
        lblKENGEN(3) = lblKENGEN4
        lblKENGEN(4) = lblKENGEN5
        lblKENGEN(5) = lblKENGEN6
        lblKENGEN(6) = lblKENGEN7
        lblKENGEN(7) = lblKENGEN8
        lblKENGEN(8) = lblKENGEN9
        lblKENGEN(9) = lblKENGEN10
        lblKENGEN(10) = lblKENGEN11
        lblKENGEN(11) = lblKENGEN12
        lblKENGEN(12) = lblKENGEN13
        lblKENGEN(13) = lblKENGEN14
        lblKENGEN(14) = lblKENGEN15
        lblKENGEN(15) = lblKENGEN16
        lblKENGEN(16) = lblKENGEN17
        lblKENGEN(17) = lblKENGEN18
        lblKENGEN(18) = lblKENGEN19
        lblKENGEN(19) = lblKENGEN20

    End Sub

    ''' <summary>
    ''' Returns the form to code-entry mode. It drops the row highlight, unlocks the code field,
    ''' shows the list-level buttons again and hides the edit panel, the mode label and Delete.
    ''' </summary>
    Private Sub GAMEN_CLEAR()

        Try
            If SELIDX > -1 Then
                lvwICHIRAN.Items(SELIDX).BackColor = Color.White
            End If
        Catch ex As Exception

        End Try


        txtCODE.ReadOnly = False
        btnHYOJI.Visible = True
        btnPRINT.Visible = True
        btnBCLIST.Visible = True
        txtCODE.Text = ""
        txtCODE.Focus()

        lblUPDKBN.Text = ""
        lblUPDKBN.Visible = False

        txtNAME.Text = ""
        txtPSWD.Text = ""

        btnDELETE.Visible = False

        Panel1.Visible = False

        DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)

    End Sub


    Private Sub TANTOU_HYOUJI()

        lvwICHIRAN.FullRowSelect = True
        lvwICHIRAN.Items.Clear()

        ' Column 0 is left blank. The code, name and permission class fill columns 1 to 3, in the
        ' same order as M_TANT_TB, so a row index can be used directly as a table index.
        For i As Integer = 0 To M_TANT_CNT - 1

            lvwICHIRAN.Items.Add(New ListViewItem(New String() {New String(""), New String(CStr(M_TANT_TB(i).D0010)), _
                                                                 New String(M_TANT_TB(i).D0020), _
                                                                 New String(M_TANT_TB(i).D0040)}))

        Next i

    End Sub

    Private Sub btnHYOJI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHYOJI.Click

        Try
            ' Checks run in order: blank, then zero, then the reserved code. CLng on text that is
            ' not a number throws, and the Catch below reports it.
            DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)

            If txtCODE.Text = "" Then
                SPKBEEP(4)
                DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "担当者コードが未入力です。", True)
                txtCODE.Focus()
                Exit Sub
                'コード　99999999は登録不可
            ElseIf CLng(txtCODE.Text) = 0 Then
                SPKBEEP(4)
                DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "担当者コードが不正です。", True)
                txtCODE.Focus()
                Exit Sub
            ElseIf txtCODE.Text = "99999999" Then
                SPKBEEP(4)
                DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "99999999 は登録できません。", True)
                txtCODE.Focus()
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor

            ' The code is locked while the panel is open, so the code that is saved or deleted is
            ' the one that was looked up.
            txtCODE.ReadOnly = True
            btnHYOJI.Visible = False
            btnBCLIST.Visible = False
            btnPRINT.Visible = False

            ' M_TANT_GET returning False is read as "no such record", and the form goes into
            ' new-registration mode. Otherwise M_TANT holds the record that was found.
            If M_TANT_GET(CInt(txtCODE.Text)) = False Then

                lblUPDKBN.Text = "新規登録"
                lblUPDKBN.Visible = True

                txtNAME.Text = ""
                txtKANA.Text = ""
                txtPSWD.Text = ""
                ' Setting the text to "0" can fire txtKENGEN_TextChanged, which paints the labels
                ' LightGray. The loop below runs after it and leaves them Gray.
                txtKENGEN.Text = "0"

                For i As Integer = 0 To 19
                    lblKENGEN(i).BackColor = Color.Gray
                Next i

                dtpSDATE.Value = Now
                ' A new record is valid from now until 2099/12/31. The birthday defaults to today
                ' at midnight, because the date string is parsed back without a time.
                dtpEDATE.Value = CDate("2099/12/31")
                dtpBDAY.Value = CDate(Now.ToString("yyyy/MM/dd"))

                btnUPDATE.Image = btnTSUIKA.Image

                btnDELETE.Visible = False

            Else
                lblUPDKBN.Text = "変更"
                lblUPDKBN.Visible = True

                ' Repaints every row, so only the row matching the entered code stays highlighted.
                ' SELIDX stays -1 if no row matches.
                SELIDX = -1

                For i As Integer = 0 To M_TANT_CNT - 1
                    If M_TANT_TB(i).D0010 = txtCODE.Text Then
                        lvwICHIRAN.Items(i).BackColor = Color.LightPink
                        SELIDX = i
                    Else
                        lvwICHIRAN.Items(i).BackColor = Color.White
                    End If
                Next

                txtNAME.Text = M_TANT.D0020
                txtKANA.Text = M_TANT.D0025
                txtPSWD.Text = M_TANT.D0030
                txtKENGEN.Text = M_TANT.D0040

                ' Called directly because TextChanged fires only when the text actually changes.
                ' If the same class is loaded twice, the labels would otherwise not be repainted.
                KENGEN_HYOUJI(txtKENGEN.Text)

                dtpSDATE.Value = CDate(M_TANT.D0050)
                dtpEDATE.Value = CDate(M_TANT.D0060)
                ' A record with no stored birthday shows today's date instead of failing CDate on
                ' an empty string.
                If M_TANT.D0080 = "" Then
                    dtpBDAY.Value = CDate(Now.ToString("yyyy/MM/dd"))
                Else
                    dtpBDAY.Value = CDate(M_TANT.D0080)
                End If


                ' The save button takes the image from a hidden template button, which marks
                ' whether it will add or change a record.
                btnUPDATE.Image = btnHENKO.Image

                btnDELETE.Visible = True

            End If

            Panel1.Visible = True

            Me.Cursor = Cursors.Default

            txtNAME.Focus()

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ERROR_MESSAGE(Me.Name, "btnHYOJI_Click", ex.Message)
        End Try


    End Sub


    Private Sub lvwTANTOU_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles lvwICHIRAN.KeyPress

        Try
            If e.KeyChar = Chr(13) Then
                If lvwICHIRAN.SelectedItems.Count <> 0 Then
                    ' Looks up the code by row index, which relies on the list and M_TANT_TB
                    ' sharing the same order.
                    Dim intINDEX As Integer = lvwICHIRAN.SelectedItems(0).Index

                    txtCODE.Text = CStr(M_TANT_TB(intINDEX).D0010)

                    If txtCODE.Text <> "" Then
                        btnHYOJI_Click(sender, e)
                    End If
                End If
            End If

        Catch ex As Exception
            ERROR_MESSAGE(Me.Name, "lvwTANTOU_KeyPress", ex.Message)
        End Try

    End Sub

    Private Sub lvwTANTOU_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwICHIRAN.MouseDown

        ' A click on empty space gives no item, so nothing is loaded. A click on any column of a
        ' row loads that row's record.
        Dim p As New Point(e.X, e.Y)

        Dim ht As ListViewHitTestInfo = lvwICHIRAN.HitTest(p)

        DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)

        Try
            If Not ht.Item Is Nothing Then
                Dim intROW As Integer = ht.Item.Index
                Dim intCOLUMN As Integer = ht.Item.SubItems.IndexOf(ht.SubItem)

                txtCODE.Text = CStr(M_TANT_TB(intROW).D0010)

                btnHYOJI_Click(sender, e)

            End If

        Catch ex As Exception
            ERROR_MESSAGE(Me.Name, "lvwTANTOU_MouseDown", ex.Message)
        End Try

    End Sub

    Private Sub txtCODE_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCODE.KeyPress
        'ENTER
        If e.KeyChar = Chr(13) Then
            e.Handled = True

            btnHYOJI_Click(sender, e)
            Exit Sub
        End If

        ' Only digits and Backspace reach the field. Enter has already been handled above and
        ' starts the lookup.
        If e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> vbBack Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtNAME_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNAME.KeyPress
        'ENTER
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            txtKANA.Focus()
        ElseIf e.KeyChar = "," Or e.KeyChar = """" Then
            e.Handled = True
        End If

    End Sub

    Private Sub txtKANA_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtKANA.KeyPress
        'ENTER
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            dtpBDAY.Focus()
        ElseIf e.KeyChar = "," Or e.KeyChar = """" Then
            e.Handled = True
        End If
    End Sub

    Private Sub dtpBDAY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpBDAY.KeyPress
        'ENTER
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            txtPSWD.Focus()
        End If
    End Sub

    Private Sub txtPSWD_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPSWD.KeyPress
        'ENTER
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            txtKENGEN.Focus()
            Exit Sub
        End If

        ' Only digits and Backspace are accepted in the password.
        If e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> vbBack Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtKENGEN_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtKENGEN.KeyPress
        'ENTER
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            btnUPDATE.Focus()
            Exit Sub
        End If

        ' Only digits and Backspace reach the field. The single-value check happens in
        ' btnUPDATE_Click and in TextChanged.
        If e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> vbBack Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub btnUPDATE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUPDATE.Click

        ' A name made only of spaces counts as blank. The permission class must be exactly one of
        ' "0" to "3", so a value such as "03" is refused.
        If Trim(txtNAME.Text) = "" Then
            SPKBEEP(4)
            DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "担当者名が未入力です。", True)
            Exit Sub
        End If

        If txtKENGEN.Text <> "0" And txtKENGEN.Text <> "1" And txtKENGEN.Text <> "2" And txtKENGEN.Text <> "3" Then
            SPKBEEP(4)
            DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "操作権限区分が不正です。", True)
            Exit Sub
        End If

        M_TANT.D0010 = CInt(txtCODE.Text)
        M_TANT.D0020 = txtNAME.Text
        M_TANT.D0025 = txtKANA.Text
        M_TANT.D0030 = txtPSWD.Text
        M_TANT.D0040 = txtKENGEN.Text
        ' Dates are stored as yyyy/MM/dd text. D0090 gets a 14-digit timestamp, for example
        ' 20240105093000 for 09:30:00.
        M_TANT.D0050 = dtpSDATE.Value.ToString("yyyy/MM/dd")           '開始日付
        M_TANT.D0060 = dtpEDATE.Value.ToString("yyyy/MM/dd")           '終了日付
        M_TANT.D0080 = dtpBDAY.Value.ToString("yyyy/MM/dd")           '生年月日
        M_TANT.D0090 = Now.ToString("yyyyMMddHHmmss")

        ' The mode label set by btnHYOJI_Click chooses between insert and update. D0070 is cleared
        ' only when inserting.
        If lblUPDKBN.Text = "新規登録" Then

            M_TANT.D0070 = ""

            ' On failure the panel stays open with the entered values, so the user can retry.
            If M_TANT_INS() = False Then
                SPKBEEP(4)
                DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "担当者の登録に失敗しました。", True)
                Exit Sub
            End If

        Else

            If M_TANT_UPD() = False Then
                SPKBEEP(4)
                DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "担当者の更新に失敗しました。", True)
                Exit Sub
            End If
        End If

        ' Recorded only after a successful write. The list is then reloaded and the form returns
        ' to code entry.
        M_MSTUPD_UPD("updtant")

        If M_TANT_GETALL() Then
            TANTOU_HYOUJI()
            GAMEN_CLEAR()
        End If

    End Sub

    Private Sub btnDELETE_Click(sender As Object, e As EventArgs) Handles btnDELETE.Click

        ' The confirmation dialog is configured through globals before it opens. The default is
        ' "NO", and the answer comes back in frm92KAKUNIN_STS.
        frm92KAKUNIN_DEFAULT = "NO"
        frm92KAKUNIN_TITLE = "確認"
        frm92KAKUNIN_MSG1 = "この担当者を削除しますか？"
        frm92KAKUNIN_MSG2 = ""
        SYS_BLACKBACK_FORM = "frm92KAKUNIN"

        Dim frm92 As frm01BACKFORM = New frm01BACKFORM
        frm92.ShowDialog()

        If frm92KAKUNIN_STS = "YES" Then

            ' CLng followed by CStr removes leading zeros, so an entry of "0012" is passed as
            ' "12".
            If M_TANT_DEL(CStr(CLng(txtCODE.Text))) = True Then
                M_MSTUPD_UPD("updtant")

                If M_TANT_GETALL() Then
                    TANTOU_HYOUJI()
                    GAMEN_CLEAR()
                End If
            Else
                SPKBEEP(4)
                DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "担当者マスタの削除に失敗しました。", True)
            End If
        End If

    End Sub

    Private Sub btnCANCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCEL.Click

        GAMEN_CLEAR()

    End Sub

    Private Sub btnCLOSE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCLOSE.Click

        Me.Close()

    End Sub

    Private Sub btnBCLIST_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBCLIST.Click

        ' Sets the global mode value before opening the barcode seal form, which reads it there.
        frm83バーコードシール_KUBUN = "ログイン"
        Dim frm83 As frm83バーコードシール = New frm83バーコードシール
        frm83.ShowDialog()

    End Sub

    Private Sub btnPRINT_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPRINT.Click

        Try

            txtCODE.Focus()

            SYS_PRINT_TITLE = "担当者マスタ一覧"
            SYS_PRINT_PAPER_SIZE = "A4"
            SYS_PRINT_PAPER_MUKI = "縦"
            SYS_PRINT_HEADER = 1

            ' Seven columns are defined. The ReDim calls size the tables using upper bounds, so
            ' the row table has M_TANT_CNT + 1 slots.
            SYS_PRINT_KOUSU = 7
            SYS_PRINT_GYOHABA = 5

            SYS_PRINT_GYOMAX = 40

            ReDim SYS_PRINT_KOUTB(SYS_PRINT_KOUSU)
            ReDim SYS_PRINT_SEIGYO(M_TANT_CNT)
            ReDim SYS_PRINT_GYOTB(M_TANT_CNT, SYS_PRINT_KOUSU)


            SYS_PRINT_KOUTB(0).KNAME = "ｺｰﾄﾞ"
            SYS_PRINT_KOUTB(0).KSIZE = 20
            SYS_PRINT_KOUTB(0).KTYPE = 1

            SYS_PRINT_KOUTB(1).KNAME = "担当者名"
            SYS_PRINT_KOUTB(1).KSIZE = 150
            SYS_PRINT_KOUTB(1).KTYPE = 0

            SYS_PRINT_KOUTB(2).KNAME = "カナ名"
            SYS_PRINT_KOUTB(2).KSIZE = 150
            SYS_PRINT_KOUTB(2).KTYPE = 0

            SYS_PRINT_KOUTB(3).KNAME = "権限"
            SYS_PRINT_KOUTB(3).KSIZE = 40
            SYS_PRINT_KOUTB(3).KTYPE = 0


            SYS_PRINT_KOUTB(4).KNAME = "使用開始"
            SYS_PRINT_KOUTB(4).KSIZE = 60
            SYS_PRINT_KOUTB(4).KTYPE = 0

            SYS_PRINT_KOUTB(5).KNAME = "使用終了"
            SYS_PRINT_KOUTB(5).KSIZE = 70
            SYS_PRINT_KOUTB(5).KTYPE = 0

            SYS_PRINT_KOUTB(6).KNAME = "生年月日"
            SYS_PRINT_KOUTB(6).KSIZE = 60
            SYS_PRINT_KOUTB(6).KTYPE = 0

            ' CNT ends as one past the index of the last printed record. For example, three
            ' records whose last has code 999 give CNT = 2.
            Dim CNT As Integer = 0

            For i As Integer = 0 To M_TANT_CNT - 1
                If M_TANT_TB(i).D0010 <> 999 Then       'ヒストリー管理する為コード999は表示を抑止

                    SYS_PRINT_SEIGYO(i) = "L"

                    SYS_PRINT_GYOTB(i, 0) = CStr(M_TANT_TB(i).D0010)
                    SYS_PRINT_GYOTB(i, 1) = M_TANT_TB(i).D0020
                    SYS_PRINT_GYOTB(i, 2) = M_TANT_TB(i).D0025
                    SYS_PRINT_GYOTB(i, 3) = M_TANT_TB(i).D0040
                    SYS_PRINT_GYOTB(i, 4) = M_TANT_TB(i).D0050
                    SYS_PRINT_GYOTB(i, 5) = M_TANT_TB(i).D0060
                    SYS_PRINT_GYOTB(i, 6) = M_TANT_TB(i).D0080

                    CNT = i + 1

                End If
            Next i

            SYS_PRINT_GYOSU = CNT

            ' The background form opens the print form named in SYS_BLACKBACK_FORM, which reads
            ' the SYS_PRINT_* tables filled above.
            SYS_BLACKBACK_FORM = "frm59帳票印刷"
            Dim frm59 As frm01BACKFORM = New frm01BACKFORM
            frm59.ShowDialog()

        Catch ex As Exception
            ERROR_MESSAGE(Me.Name, "btnPRINT_Click", ex.Message)
        End Try

    End Sub


    Private Sub txtKENGEN_TextChanged(sender As Object, e As EventArgs) Handles txtKENGEN.TextChanged

        If intSTART <> 1 Then
            ' An emptied field becomes "0". That change fires this handler again with "0", which
            ' is a valid class.
            If txtKENGEN.Text = "" Then
                txtKENGEN.Text = "0"
            End If

            DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)

            If KENGEN_HYOUJI(txtKENGEN.Text) = False Then
                DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "操作権限区分が不正です。", True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Paints the 20 labels for class "0" to "3" and returns True. Any other value, such as "4" or
    ''' "12", paints them all LightGray and returns False, which callers show as an invalid class.
    ''' </summary>
    Private Function KENGEN_HYOUJI(ByVal strKUBUN As String) As Boolean

        KENGEN_HYOUJI = True

        Select Case strKUBUN
            Case "0"
                For i As Integer = 0 To 19
                    lblKENGEN(i).BackColor = Color.LightGray
                Next i

            Case "1"
                For i As Integer = 0 To 19
                    If Mid(strKENGEN1, i + 1, 1) = "1" Then
                        lblKENGEN(i).BackColor = Color.White
                    Else
                        lblKENGEN(i).BackColor = Color.LightGray
                    End If
                Next i

            Case "2"
                For i As Integer = 0 To 19
                    If Mid(strKENGEN2, i + 1, 1) = "1" Then
                        lblKENGEN(i).BackColor = Color.White
                    Else
                        lblKENGEN(i).BackColor = Color.LightGray
                    End If
                Next i

            Case "3"
                For i As Integer = 0 To 19
                    If Mid(strKENGEN3, i + 1, 1) = "1" Then
                        lblKENGEN(i).BackColor = Color.White
                    Else
                        lblKENGEN(i).BackColor = Color.LightGray
                    End If
                Next i

            Case Else
                For i As Integer = 0 To 19
                    lblKENGEN(i).BackColor = Color.LightGray
                Next i
                Return False
        End Select


    End Function

    Private Sub picHELP_Click(sender As Object, e As EventArgs) Handles picHELP.Click
        ' Opens help using the form's title text and the topic key "H10_02".
        HELP_GAMEN(lblTITLE.Text, "H10_02")
    End Sub

End Class
