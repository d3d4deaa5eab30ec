' Maintains a three-level product classification master in one form: major classifications
' (M_BRUI_*), the middle classifications under a chosen major code (M_BRU2_*), and the finer
' entries under a chosen middle code (M_BRU3_*). Each level is read by a GETALL call into a shared
' table plus count and shown in a ListView whose row position is used directly as the table index.
' Edits go through one shared record per level (M_BRUI, M_BRU2, M_BRU3), which the GET calls fill
' and the INS/UPD/DEL calls read. Choosing a major code opens the edit panel and loads its middle
' list, and clicking a middle row loads its fine list, so each lower level depends on the code
' fields above it still being filled. Each successful save or delete from the edit panels calls
' M_MSTUPD_UPD("updbrui"), and confirmation, printing and the current screen name all pass through
' module-level globals.
Option Strict Off
Option Explicit On

Imports System.Text

Public Class frm72MNT_分類
    '-----------------------------------------------------------------------------
    '　機能：フォームロード
    '-----------------------------------------------------------------------------
    Private Sub frm72MNT_分類_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            TraceOut("【" & Me.Name & "】開始", 0)

            ' The previous screen name is saved here and put back in FormClosing, so SYS_FORM_NAME
            ' names this form only while it is open.
            SYS_FORM_NAME_SAV2 = SYS_FORM_NAME
            SYS_FORM_NAME = Me.Name
            ' System setting 15 with PARA1 "1" keeps the form above other windows; setting 9 equal
            ' to "TEST" is the only case that shows the two import buttons, a rule GAMEN_CLEAR
            ' applies again each time it runs.
            If M_SYSF_TB(15).PARA1 = "1" Then
                Me.TopMost = True
            End If

            If M_SYSF_TB(9).PARA1 <> "TEST" Then
                btnIMPORT1.Visible = False
                btnIMPORT2.Visible = False
            End If

            Call DSP_ERROR_MSG(Me.StatusStrip1, Me.lblERRMSG, "", True)

            ' SELIDX must be -1 before GAMEN_CLEAR so that it does not try to un-highlight a row
            ' of a list that has not been filled yet.
            SELIDX = -1

            Call GAMEN_CLEAR()

            ' The list is built only when M_BRUI_GETALL reports success; otherwise it stays empty
            ' and there are no rows for the click handlers to map.
            If M_BRUI_GETALL("") Then
                Call ICHIRAN_HYOUJI()
            End If

            Me.ActiveControl = Me.txtCODE
            ' An empty ContextMenu replaces the TextBox's default edit menu, so right-click paste
            ' is unavailable in a field that txtCODE_KeyPress otherwise limits to typed digits.
            txtCODE.ContextMenu = New ContextMenu    'コード欄のコンテキストメニュー表示禁止

            ToolTip1.SetToolTip(Me.txtNAME, "")

        Catch ex As Exception
            Call ERROR_MESSAGE(Me.Name, "frm72MNT_BUMON_Load", ex.Message)
        End Try
    End Sub
    '-----------------------------------------------------------------------------
    '　機能：クロージング
    '-----------------------------------------------------------------------------
    Private Sub frm72MNT_分類_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Call TraceOut("【" & Me.Name & "】終了", 0)
        SYS_FORM_NAME = SYS_FORM_NAME_SAV2
    End Sub
    '-----------------------------------------------------------------------------
    '　機能：キープレビュー
    '-----------------------------------------------------------------------------
    Private Sub frm72MNT_分類_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' Escape backs out one level: with Panel1 open it cancels the edit, otherwise it closes
        ' the form. F4 and F9 act only while their buttons are visible, so they follow the same
        ' mode rules as the mouse; F12 and numpad plus call the update handler unchecked, which
        ' stops at its empty-name test when nothing is open because GAMEN_CLEAR left txtNAME
        ' blank.
        Select Case e.KeyData
            Case Keys.Escape
                If Me.Panel1.Visible = True Then
                    Call Me.btnCANCEL_Click(sender, e)
                Else
                    Call Me.btnCLOSE_Click(sender, e)
                End If
            Case Keys.F4        '一覧印刷
                If Me.btnPRINT.Visible = True Then
                    Call Me.btnPRINT_Click(sender, e)
                End If
            Case Keys.F9        '削除
                If Me.btnDELETE.Visible = True Then
                    Call Me.btnDELETE_Click(sender, e)
                End If
            Case Keys.F12, Keys.Add     '更新
                Call Me.btnUPDATE_Click(sender, e)
        End Select

    End Sub

    ''' <summary>
    ''' Row index into lvwICHIRAN of the highlighted major row, or -1 when none; because rows are
    ''' built in M_BRUI_TB order it is also the table index.
    ''' </summary>
    Dim SELIDX As Integer
    ''' <summary>
    ''' Index of the last clicked row in lvwCHUBUN and lvwSAIBUN; both start at 0 and are never
    ''' reset, so the cancel handlers check them against the current item count before use.
    ''' </summary>
    Dim SEL_CHUBUN As Integer
    Dim SEL_SAIBUN As Integer

    '-----------------------------------------------------------------------------
    '　機能：画面をクリアする
    '-----------------------------------------------------------------------------
    Private Sub GAMEN_CLEAR()

        ' Wrapped in Try because SELIDX can point past the end, for example after a delete
        ' shortened the rebuilt list; the failure is ignored since rebuilt rows carry no
        ' highlight.
        Try
            If SELIDX > -1 Then
                lvwICHIRAN.Items(SELIDX).BackColor = Color.White
            End If
        Catch ex As Exception
        End Try

        ' Returns to code-entry mode: the code field is editable again and the buttons hidden by
        ' btnHYOJI_Click are shown.
        Me.txtCODE.ReadOnly = False
        Me.btnHYOJI.Visible = True      '表示
        Me.btnCLOSE.Visible = True      '閉じる
        Me.btnPRINT.Visible = True      '一覧表印刷
        If M_SYSF_TB(9).PARA1 = "TEST" Then
            Me.btnIMPORT1.Visible = True
            Me.btnIMPORT2.Visible = True
        Else
            Me.btnIMPORT1.Visible = False
            Me.btnIMPORT2.Visible = False
        End If

        Me.txtCODE.Text = ""            'コード
        Me.txtCODE.Focus()

        ' lblUPDKBN's text is the mode flag that btnUPDATE_Click reads, so clearing it ends the
        ' current edit.
        Me.lblUPDKBN.Text = ""          '新規or変更
        Me.lblUPDKBN.Visible = False

        Me.txtNAME.Text = ""            '分類名

        Me.btnDELETE.Visible = False    '削除ボタン

        Me.Panel1.Visible = False

        Call DSP_ERROR_MSG(Me.StatusStrip1, Me.lblERRMSG, "", True)     'エラーメッセージクリア

    End Sub
    '-----------------------------------------------------------------------------
    '　機能：一覧表示
    '-----------------------------------------------------------------------------
    Private Sub ICHIRAN_HYOUJI()

        lvwICHIRAN.FullRowSelect = True
        lvwICHIRAN.Items.Clear()

        For I As Integer = 0 To M_BRUI_CNT - 1
            Dim lvwitem As New ListViewItem({New String("".ToCharArray), New String(CStr(M_BRUI_TB(I).D0010).ToCharArray), New String(M_BRUI_TB(I).D0020.ToCharArray)})
            lvwICHIRAN.Items.Add(lvwitem)
        Next I

    End Sub
    '-----------------------------------------------------------------------------
    '　機能：表示ボタン処理
    '-----------------------------------------------------------------------------
    Private Sub btnHYOJI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHYOJI.Click

        Try
            Call DSP_ERROR_MSG(Me.StatusStrip1, Me.lblERRMSG, "", True)
            If txtCODE.Text = "" Then
                Call SPKBEEP(4)
                Call DSP_ERROR_MSG(Me.StatusStrip1, Me.lblERRMSG, "分類コードが未入力です。", True)
                txtCODE.Focus()
                Exit Sub
            End If
            ' CLng rejects all-zero input such as "0" or "000"; since the field holds only digits,
            ' a value too large for CLng or the later CInt raises an overflow that the Catch below
            ' reports.
            If CLng(txtCODE.Text) = 0 Then
                Call SPKBEEP(4)
                Call DSP_ERROR_MSG(Me.StatusStrip1, Me.lblERRMSG, "分類コードが不正です。", True)
                txtCODE.Focus()
                Exit Sub
            End If

            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            ' From here the code is locked and the navigation buttons are hidden until GAMEN_CLEAR
            ' restores them, so the code cannot change while a record is open.
            Me.txtCODE.ReadOnly = True      'コード
            Me.btnHYOJI.Visible = False     '表示
            Me.btnCLOSE.Visible = False     '閉じる
            Me.btnPRINT.Visible = False     '一覧表印刷

            ' M_BRUI_GET returning False means no record has this code, which selects
            ' new-registration mode; on True it has filled M_BRUI, whose name is shown below. The
            ' label text chosen in each branch is what btnUPDATE_Click later tests.
            If M_BRUI_GET(CInt(txtCODE.Text)) = False Then
                Me.lblUPDKBN.Text = "新規登録"                      '新規or変更
                Me.lblUPDKBN.Visible = True

                Me.txtNAME.Text = ""                                '分類名
                ' The update button borrows its image from btnTSUIKA or btnHENKO to show add or
                ' change.
                Me.btnUPDATE.Image = Me.btnTSUIKA.Image             '追加

                Me.btnDELETE.Visible = False                        '削除ボタン

                ' For a code not yet saved, the middle and fine panels stay hidden.
                Me.pnlCHUBUN.Visible = False
                Me.pnlCHUUPD.Visible = False
                Me.pnlSAIBUN.Visible = False
            Else
                Me.lblUPDKBN.Text = "変更"                          '新規or変更
                Me.lblUPDKBN.Visible = True

                SELIDX = -1
                ' Highlights the row whose code equals the entered one and records its index in
                ' SELIDX; for example, typing 012 matches a row with code 12 because both sides
                ' are compared as numbers.
                For I As Integer = 0 To M_BRUI_CNT - 1
                    If M_BRUI_TB(I).D0010 = CDbl(txtCODE.Text) Then
                        Me.lvwICHIRAN.Items(I).BackColor = Color.LightPink
                        SELIDX = I
                    Else
                        Me.lvwICHIRAN.Items(I).BackColor = Color.White
                    End If
                Next I

                Me.txtNAME.Text = M_BRUI.D0020                      '分類名
                Me.btnUPDATE.Image = Me.btnHENKO.Image              '変更

                Me.btnDELETE.Visible = True                         '削除ボタン

                Call CHUBUN_HYOUJI(txtCODE.Text)                    '中分類表示
                Me.pnlCHUBUN.Visible = True
                Me.pnlCHUUPD.Visible = False
                Me.pnlSAIBUN.Visible = False
            End If
            Me.Panel1.Visible = True
            Me.Cursor = System.Windows.Forms.Cursors.Default
            txtNAME.Focus()

        Catch ex As Exception
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Call ERROR_MESSAGE(Me.Name, "btnHYOJI_Click", ex.Message)
        End Try

    End Sub
    '-----------------------------------------------------------------------------
    '　機能：中分類表示
    '-----------------------------------------------------------------------------
    Private Sub CHUBUN_HYOUJI(ByVal istrSAICODE As String)

        ' The list is cleared first, so a failed or empty M_BRU2_GETALL leaves it empty rather
        ' than showing the previous major code's rows.
        lvwCHUBUN.Items.Clear()

        If M_BRU2_GETALL(CInt(istrSAICODE)) = False Then
            Exit Sub
        End If

        For I As Integer = 0 To M_BRU2_CNT - 1
            Dim lvwitem As New ListViewItem({New String("".ToCharArray), New String(M_BRU2_TB(I).D0020.ToString().ToCharArray), New String(M_BRU2_TB(I).D0030.ToCharArray)})
            lvwCHUBUN.Items.Add(lvwitem)
        Next I

    End Sub
    '-----------------------------------------------------------------------------
    '　機能：一覧クリック
    '-----------------------------------------------------------------------------
    Private Sub lvwICHIRAN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwICHIRAN.Click

        Try
            If Me.lvwICHIRAN.SelectedItems.Count = 0 Then
                Exit Sub
            End If

            ' The selected row's position is used as the M_BRUI_TB index, which holds because
            ' ICHIRAN_HYOUJI added rows in table order; the click then reuses the display path as
            ' if the code had been typed.
            Dim idx As Integer = Me.lvwICHIRAN.SelectedItems.Item(0).Index

            txtCODE.Text = CStr(M_BRUI_TB(idx).D0010)
            '表示ボタン押下処理
            If txtCODE.Text <> "" Then
                Call btnHYOJI_Click(sender, e)
            End If

        Catch ex As Exception
            Call ERROR_MESSAGE(Me.Name, "lvwICHIRAN_KeyPress", ex.Message)
        End Try

    End Sub
    '-----------------------------------------------------------------------------
    '　機能：分類コードテキストＫｅｙＰｒｅｓｓ
    '-----------------------------------------------------------------------------
    Private Sub txtCODE_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCODE.KeyPress

        ' Enterキーが押された時の処理
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Marking the key handled keeps Enter from reaching the TextBox; Enter then acts like
            ' the display button.
            e.Handled = True
            '表示ボタン押下処理
            Call btnHYOJI_Click(sender, e)

            '０～９・BackSpace以外の時は、イベントをキャンセルする
        ElseIf (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> vbBack Then
            ' Everything but digits and Backspace is dropped, so the later conversions see only
            ' digits or an empty string, and btnHYOJI_Click checks for the empty case first.
            e.Handled = True
        End If

    End Sub
    '-----------------------------------------------------------------------------
    '　機能：漢字名テキストＫｅｙＰｒｅｓｓ
    '-----------------------------------------------------------------------------
    Private Sub txtNAME_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNAME.KeyPress

        ' Enterキーが押された時の処理
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            '更新ボタンにフォーカスセット
            btnUPDATE.Focus()
        ElseIf e.KeyChar = "," Or e.KeyChar = """" Then
            ' Comma and double quote are refused in the name; they are the field separator and
            ' quote character that the import routines split on and strip.
            e.Handled = True
        End If

    End Sub
    '-----------------------------------------------------------------------------
    '　機能：更新ボタン処理
    '-----------------------------------------------------------------------------
    Private Sub btnUPDATE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUPDATE.Click

        ' A name of only spaces counts as empty, but the name that gets saved is the untrimmed
        ' text.
        If Trim(txtNAME.Text) = "" Then
            Call SPKBEEP(4)
            Call DSP_ERROR_MSG(Me.StatusStrip1, Me.lblERRMSG, "分類名が未入力です。", True)
            Exit Sub
        End If

        ' The key and name are put into the shared M_BRUI record, which the INS/UPD call reads.
        ' Only the exact label text 新規登録 set by btnHYOJI_Click selects insert; any other text runs
        ' an update.
        M_BRUI.D0010 = CInt(txtCODE.Text)
        M_BRUI.D0020 = txtNAME.Text

        If Me.lblUPDKBN.Text = "新規登録" Then
            If M_BRUI_INS() = False Then
                Call SPKBEEP(4)
                Call DSP_ERROR_MSG(Me.StatusStrip1, Me.lblERRMSG, "分類の登録に失敗しました。", True)
                Exit Sub
            End If
        Else
            If M_BRUI_UPD() = False Then
                Call SPKBEEP(4)
                Call DSP_ERROR_MSG(Me.StatusStrip1, Me.lblERRMSG, "分類の更新に失敗しました。", True)
                Exit Sub
            End If
        End If

        ' Reached only after a successful write. The major list is then reloaded from the store
        ' and the form returns to code entry; if the reload fails, the edit panel stays open.
        Call M_MSTUPD_UPD("updbrui")

        If M_BRUI_GETALL("") Then
            Call ICHIRAN_HYOUJI()
            Call GAMEN_CLEAR()
        End If

    End Sub
    '-----------------------------------------------------------------------------
    '　機能：削除ボタン処理
    '-----------------------------------------------------------------------------
    Private Sub btnDELETE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDELETE.Click

        ' Confirmation goes through globals: the frm92KAKUNIN_* values set the dialog's default,
        ' title and messages, SYS_BLACKBACK_FORM names the dialog that frm01BACKFORM shows, and
        ' frm92KAKUNIN_STS holds the answer after ShowDialog returns. Any answer but YES,
        ' including the NO default, leaves the record alone.
        frm92KAKUNIN_DEFAULT = "NO"
        frm92KAKUNIN_TITLE = "確認"
        frm92KAKUNIN_MSG1 = "この大分類を削除しますか？"
        frm92KAKUNIN_MSG2 = ""
        SYS_BLACKBACK_FORM = "frm92KAKUNIN"
        Dim frm As New frm01BACKFORM
        frm.ShowDialog()
        If frm92KAKUNIN_STS = "YES" Then

            ' The code comes from the locked txtCODE, so the delete targets the record opened by
            ' btnHYOJI_Click.
            M_BRUI.D0010 = CInt(txtCODE.Text)
            If M_BRUI_DEL() Then
                Call M_MSTUPD_UPD("updbrui")

                If M_BRUI_GETALL("") Then
                    Call ICHIRAN_HYOUJI()
                    Call GAMEN_CLEAR()
                End If
            Else
                Call SPKBEEP(4)
                Call DSP_ERROR_MSG(Me.StatusStrip1, Me.lblERRMSG, "大分類マスタの削除に失敗しました。", True)
            End If

        End If

    End Sub
    '-----------------------------------------------------------------------------
    '　機能：キャンセルボタン処理
    '-----------------------------------------------------------------------------
    Private Sub btnCANCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCEL.Click
        Call GAMEN_CLEAR()
    End Sub
    '-----------------------------------------------------------------------------
    '　機能：閉じるボタン処理
    '-----------------------------------------------------------------------------
    Private Sub btnCLOSE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCLOSE.Click
        Me.Close()
    End Sub
    '-----------------------------------------------------------------------------
    '　機能：中分類一覧クリック
    '-----------------------------------------------------------------------------
    Private Sub lvwCHUBUN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwCHUBUN.Click

        Try
            lblERRMSG.Text = ""

            If Me.lvwCHUBUN.SelectedItems.Count = 0 Then
                Exit Sub
            End If

            ' The clicked position is used as the M_BRU2_TB index, which is valid because
            ' CHUBUN_HYOUJI adds rows in table order; SEL_CHUBUN keeps it for btnCHUUPD_Click and
            ' btnCHUCAN_Click.
            SEL_CHUBUN = Me.lvwCHUBUN.SelectedItems.Item(0).Index

            ' The reset loops up to M_BRU2_CNT, which equals the item count as long as the list
            ' was last built by CHUBUN_HYOUJI.
            For I As Integer = 0 To M_BRU2_CNT - 1
                Me.lvwCHUBUN.Items(I).BackColor = Color.White
            Next I
            Me.lvwCHUBUN.Items(SEL_CHUBUN).BackColor = Color.LightPink

            ' The record is read again by the major code and the row's middle code. On success
            ' M_BRU2 is filled and the panel opens in change mode with the code locked, and
            ' btnCHUUPD's caption becomes the flag its handler tests.
            If M_BRU2_GET(CInt(txtCODE.Text), M_BRU2_TB(SEL_CHUBUN).D0020) = False Then
                txtCHUCODE.Text = ""
                txtCHUNAME.Text = ""
            Else
                btnCHUADD.Visible = False
                pnlCHUUPD.Visible = True
                txtCHUCODE.Text = CStr(M_BRU2.D0020)
                txtCHUCODE.ReadOnly = True
                txtCHUNAME.Text = M_BRU2.D0030
                btnCHUUPD.Text = "変更"
                btnCHUDEL.Visible = True

                '細分類表示
                Call SAIBUN_HYOUJI(CStr(M_BRU2_TB(SEL_CHUBUN).D0010), CStr(M_BRU2_TB(SEL_CHUBUN).D0020))

                ' The fine list for this row's major and middle codes is shown, with its edit
                ' panel closed until a fine row is clicked or add is pressed.
                pnlSAIBUN.Visible = True
                pnlSAIUPD.Visible = False
            End If
            txtNAME.Focus()

        Catch ex As Exception
            Call ERROR_MESSAGE(Me.Name, "lvwSUBBUN_Click", ex.Message)
        End Try
    End Sub
    '-----------------------------------------------------------------------------
    '　機能：細分類表示
    '-----------------------------------------------------------------------------
    Private Sub SAIBUN_HYOUJI(ByVal istrCHUCODE As String, ByVal istrSAICODE As String)

        lvwSAIBUN.Items.Clear()

        If M_BRU3_GETALL(CInt(istrCHUCODE), CInt(istrSAICODE)) = False Then
            Exit Sub
        End If

        For I As Integer = 0 To M_BRU3_CNT - 1
            Dim lvwitem As New ListViewItem({New String("".ToCharArray), New String(M_BRU3_TB(I).D0030.ToString().ToCharArray), New String(M_BRU3_TB(I).D0040.ToCharArray)})
            lvwSAIBUN.Items.Add(lvwitem)
        Next I

    End Sub
    '-----------------------------------------------------------------------------
    '　機能：中分類新規追加ボタン処理
    '-----------------------------------------------------------------------------
    Private Sub btnCHUADD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCHUADD.Click

        lblERRMSG.Text = ""

        ' Add mode unlocks the code field and sets the caption 追加 that btnCHUUPD_Click reads; the
        ' fine panel, which belongs to a selected middle row, is hidden.
        btnCHUADD.Visible = False
        pnlCHUUPD.Visible = True
        txtCHUCODE.Text = ""
        txtCHUCODE.ReadOnly = False
        txtCHUNAME.Text = ""
        btnCHUUPD.Text = "追加"
        btnCHUDEL.Visible = False
        txtCHUCODE.Focus()

        pnlSAIBUN.Visible = False

    End Sub
    '-----------------------------------------------------------------------------
    '　機能：中分類コードＫｅｙＰｒｅｓｓ
    '-----------------------------------------------------------------------------
    Private Sub txtCHUCODE_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCHUCODE.KeyPress

        ' Enterキーが押された時の処理
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            '中分類名にフォーカスセット
            Me.txtCHUNAME.Focus()
            '０～９・BackSpace以外の時は、イベントをキャンセルする
        ElseIf (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> vbBack Then
            ' The same digit filter as txtCODE, so that CInt in btnCHUUPD_Click receives digits.
            e.Handled = True
        End If

    End Sub
    '-----------------------------------------------------------------------------
    '　機能：中分類名Ｋｅｙ
    '-----------------------------------------------------------------------------
    Private Sub txtCHUNAME_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCHUNAME.KeyPress
        ' Enterキーが押された時の処理
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            '追加ボタンにフォーカスセット
            Me.btnCHUUPD.Focus()
        End If
    End Sub
    '-----------------------------------------------------------------------------
    '　機能：中分類修正中止
    '-----------------------------------------------------------------------------
    Private Sub btnCHUCAN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCHUCAN.Click

        ' SEL_CHUBUN is the last clicked row. Add mode does not reset it, so cancelling clears
        ' that row's highlight, if the list still has that row.
        If SEL_CHUBUN < Me.lvwCHUBUN.Items.Count Then Me.lvwCHUBUN.Items(SEL_CHUBUN).BackColor = Color.White
        btnCHUADD.Visible = True
        pnlCHUUPD.Visible = False
        pnlSAIBUN.Visible = False

    End Sub
    '-----------------------------------------------------------------------------
    '　機能：中分類更新ボタン処理
    '-----------------------------------------------------------------------------
    Private Sub btnCHUUPD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCHUUPD.Click

        ' An empty code or name ends the handler without a message.
        lblERRMSG.Text = ""

        If txtCHUCODE.Text = "" Then
            lblERRMSG.Text = ""
            Exit Sub
        End If

        If txtCHUNAME.Text = "" Then
            lblERRMSG.Text = ""
            Exit Sub
        End If

        ' The key is the major code from txtCODE plus the middle code; the caption set by
        ' btnCHUADD_Click or lvwCHUBUN_Click chooses insert or update.
        M_BRU2.D0010 = CInt(txtCODE.Text)
        M_BRU2.D0020 = CInt(txtCHUCODE.Text)
        M_BRU2.D0030 = txtCHUNAME.Text
        If btnCHUUPD.Text = "追加" Then
            If M_BRU2_INS() = False Then
                lblERRMSG.Text = "中分類の追加に失敗しました"
                Exit Sub
            End If
            ' After an insert the list is rebuilt so that the new row sits at its table position.
            Call CHUBUN_HYOUJI(txtCODE.Text)
        ElseIf btnCHUUPD.Text = "変更" Then
            If M_BRU2_UPD() = False Then
                lblERRMSG.Text = "中分類の変更に失敗しました"
                Exit Sub
            End If
            ' A change keeps the code and position, so only the name column (SubItems(2)) is
            ' edited in place and the highlight is dropped.
            Me.lvwCHUBUN.Items(SEL_CHUBUN).SubItems(2).Text = txtCHUNAME.Text
            Me.lvwCHUBUN.Items(SEL_CHUBUN).BackColor = Color.White
        End If
        ' Reached only when the insert or update succeeded; the panels then close and the add
        ' button returns.
        Call M_MSTUPD_UPD("updbrui")

        btnCHUADD.Visible = True
        pnlCHUUPD.Visible = False
        pnlSAIBUN.Visible = False

    End Sub
    '-----------------------------------------------------------------------------
    '　機能：中分類削除ボタン処理
    '-----------------------------------------------------------------------------
    Private Sub btnCHUDEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCHUDEL.Click

        frm92KAKUNIN_DEFAULT = "NO"
        frm92KAKUNIN_TITLE = "確認"
        frm92KAKUNIN_MSG1 = "この中分類を削除しますか？"
        frm92KAKUNIN_MSG2 = ""
        SYS_BLACKBACK_FORM = "frm92KAKUNIN"
        Dim frm As New frm01BACKFORM
        frm.ShowDialog()
        If frm92KAKUNIN_STS = "YES" Then
            ' M_BRU2 is not refilled here, so the delete uses the record left by the last GET,
            ' normally the one loaded by lvwCHUBUN_Click when it showed this button.
            If M_BRU2_DEL() Then
                Call M_MSTUPD_UPD("updbrui")
                ' The list is rebuilt from the store, as after an insert, so that its indexes stay
                ' aligned with M_BRU2_TB.
                Call CHUBUN_HYOUJI(txtCODE.Text)

                btnCHUADD.Visible = True
                pnlCHUUPD.Visible = False
                pnlSAIBUN.Visible = False
            End If
        End If

    End Sub
    '-----------------------------------------------------------------------------
    '　機能：細分類一覧クリック
    '-----------------------------------------------------------------------------
    Private Sub lvwSAIBUN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwSAIBUN.Click

        Try
            lblERRMSG.Text = ""

            If Me.lvwSAIBUN.SelectedItems.Count = 0 Then
                Exit Sub
            End If

            ' The same pattern as the middle list: the position equals the M_BRU3_TB index and is
            ' kept in SEL_SAIBUN.
            SEL_SAIBUN = Me.lvwSAIBUN.SelectedItems.Item(0).Index

            For I As Integer = 0 To M_BRU3_CNT - 1
                Me.lvwSAIBUN.Items(I).BackColor = Color.White
            Next I
            Me.lvwSAIBUN.Items(SEL_SAIBUN).BackColor = Color.LightPink

            ' The key takes the middle code from txtCHUCODE, so it depends on lvwCHUBUN_Click
            ' having filled that field; an empty field makes CInt throw into the Catch.
            If M_BRU3_GET(CInt(txtCODE.Text), CInt(txtCHUCODE.Text), M_BRU3_TB(SEL_SAIBUN).D0030) = False Then
                txtSAICODE.Text = ""
                txtSAINAME.Text = ""
            Else
                btnSAIADD.Visible = False
                pnlSAIUPD.Visible = True
                txtSAICODE.Text = CStr(M_BRU3.D0030)
                txtSAICODE.ReadOnly = True
                txtSAINAME.Text = M_BRU3.D0040
                btnSAIUPD.Text = "変更"
                btnSAIDEL.Visible = True
            End If
            txtNAME.Focus()

        Catch ex As Exception
            Call ERROR_MESSAGE(Me.Name, "lvwSAIBUN_Click", ex.Message)
        End Try

    End Sub

    '-----------------------------------------------------------------------------
    '　機能：細分類新規追加ボタン処理
    '-----------------------------------------------------------------------------
    Private Sub btnSAIADD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSAIADD.Click

        lblERRMSG.Text = ""

        ' Add mode for fine entries mirrors btnCHUADD_Click and sets the 追加 caption that
        ' btnSAIUPD_Click tests.
        btnSAIADD.Visible = False
        pnlSAIUPD.Visible = True
        txtSAICODE.Text = ""
        txtSAICODE.ReadOnly = False
        txtSAINAME.Text = ""
        btnSAIUPD.Text = "追加"
        btnSAIDEL.Visible = False
        txtSAICODE.Focus()

    End Sub
    '-----------------------------------------------------------------------------
    '　機能：細分類コードＫｅｙＰｒｅｓｓ
    '-----------------------------------------------------------------------------
    Private Sub txtSAICODE_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSAICODE.KeyPress
        ' Enterキーが押された時の処理
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            '細分類名にフォーカスセット
            Me.txtSAINAME.Focus()
            '０～９・BackSpace以外の時は、イベントをキャンセルする
        ElseIf (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> vbBack Then
            ' The digit filter used by the other code fields.
            e.Handled = True
        End If
    End Sub
    '-----------------------------------------------------------------------------
    '　機能：細分類名Ｋｅｙ
    '-----------------------------------------------------------------------------
    Private Sub txtSAINAME_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSAINAME.KeyPress
        ' Enterキーが押された時の処理
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            '追加ボタンにフォーカスセット
            Me.btnSAIUPD.Focus()
        End If
    End Sub
    '-----------------------------------------------------------------------------
    '　機能：細分類修正中止
    '-----------------------------------------------------------------------------
    Private Sub btnSAICAN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSAICAN.Click

        ' SEL_SAIBUN is not reset by add mode, so the bound check avoids touching a row that the
        ' rebuilt list no longer has.
        If SEL_SAIBUN < Me.lvwSAIBUN.Items.Count Then Me.lvwSAIBUN.Items(SEL_SAIBUN).BackColor = Color.White
        btnSAIADD.Visible = True
        pnlSAIUPD.Visible = False

    End Sub
    '-----------------------------------------------------------------------------
    '　機能：細分類追加ボタン処理
    '-----------------------------------------------------------------------------
    Private Sub btnSAIUPD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSAIUPD.Click

        lblERRMSG.Text = ""

        ' Empty fields end the handler silently, as in btnCHUUPD_Click.
        If txtSAICODE.Text = "" Then
            lblERRMSG.Text = ""
            Exit Sub
        End If

        If txtSAINAME.Text = "" Then
            lblERRMSG.Text = ""
            Exit Sub
        End If

        ' Three-part key: the major code, the middle code from txtCHUCODE, and the fine code.
        M_BRU3.D0010 = CInt(txtCODE.Text)
        M_BRU3.D0020 = CInt(txtCHUCODE.Text)
        M_BRU3.D0030 = CInt(txtSAICODE.Text)
        M_BRU3.D0040 = txtSAINAME.Text
        If btnSAIUPD.Text = "追加" Then
            If M_BRU3_INS() = False Then
                lblERRMSG.Text = "細分類の追加に失敗しました"
                Exit Sub
            End If
            ' An insert rebuilds the fine list for the same major and middle codes, while a change
            ' edits the name cell in place, which keeps SEL_SAIBUN valid.
            Call SAIBUN_HYOUJI(txtCODE.Text, txtCHUCODE.Text)
        ElseIf btnSAIUPD.Text = "変更" Then
            If M_BRU3_UPD() = False Then
                lblERRMSG.Text = "細分類の変更に失敗しました"
                Exit Sub
            End If
            Me.lvwSAIBUN.Items(SEL_SAIBUN).SubItems(2).Text = txtSAINAME.Text
            Me.lvwSAIBUN.Items(SEL_SAIBUN).BackColor = Color.White
        End If
        Call M_MSTUPD_UPD("updbrui")

        btnSAIADD.Visible = True
        pnlSAIUPD.Visible = False

    End Sub
    '-----------------------------------------------------------------------------
    '　機能：細分類削除ボタン処理
    '-----------------------------------------------------------------------------
    Private Sub btnSAIDEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSAIDEL.Click

        frm92KAKUNIN_DEFAULT = "NO"
        frm92KAKUNIN_TITLE = "確認"
        frm92KAKUNIN_MSG1 = "この細分類を削除しますか？"
        frm92KAKUNIN_MSG2 = ""
        SYS_BLACKBACK_FORM = "frm92KAKUNIN"
        Dim frm As New frm01BACKFORM
        frm.ShowDialog()
        If frm92KAKUNIN_STS = "YES" Then
            ' As with the middle delete, M_BRU3 is not refilled; the list is rebuilt afterwards so
            ' that its rows match M_BRU3_TB again.
            If M_BRU3_DEL() Then
                Call M_MSTUPD_UPD("updbrui")
                Call SAIBUN_HYOUJI(txtCODE.Text, txtCHUCODE.Text)

                btnSAIADD.Visible = True
                pnlSAIUPD.Visible = False
            End If
        End If

    End Sub

    '-----------------------------------------------------------------------------
    '　機能：分類マスタインポート処理
    '-----------------------------------------------------------------------------
    Private Sub btnIMPORT1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIMPORT1.Click

        lblERRMSG.Text = ""

        Dim cofd As New OpenFileDialog

        ' System setting 209 remembers the last import file, in PARA1 for this import; an empty or
        ' missing path falls back to C:\ with no file name.
        If M_SYSF_TB(209).PARA1 = "" Then
            cofd.FileName = ""
            cofd.InitialDirectory = "C:\"
        ElseIf System.IO.File.Exists(M_SYSF_TB(209).PARA1) = False Then
            cofd.FileName = ""
            cofd.InitialDirectory = "C:\"
        Else
            cofd.FileName = System.IO.Path.GetFileName(M_SYSF_TB(209).PARA1)
            cofd.InitialDirectory = System.IO.Path.GetDirectoryName(M_SYSF_TB(209).PARA1)
        End If

        cofd.Filter = "テキストファイル(*.txt)|*.txt|ＣＳＶファイル(*.csv)|*.csv"
        cofd.Title = "分類マスタファイルを選択してください"
        If cofd.ShowDialog() = DialogResult.OK Then
            ' The chosen path is saved before reading: it is stored in M_SYSF_TB(209), then copied
            ' as the only entry of W_SYSF_TB with W_SYSF_CNT = 1 for M_SYSF_UPD to write.
            M_SYSF_TB(209).PARA1 = cofd.FileName()
            W_SYSF_TB(0) = M_SYSF_TB(209)
            W_SYSF_CNT = 1
            Call M_SYSF_UPD()

            ' Encoding.Default reads the file in the system's ANSI code page.
            Dim reader As New System.IO.StreamReader(cofd.FileName(), System.Text.Encoding.Default)

            Do While reader.Peek <> -1
                ' Each line is split on every comma, and all double quotes and apostrophes are
                ' removed from each field; for example, "12","Food" gives {12, Food}, which
                ' updates code 12's name if M_BRUI_GET finds it and inserts it otherwise.
                Dim strs As String() = reader.ReadLine().Split(","c)
                For intI As Integer = 0 To strs.Length - 1
                    strs(intI) = strs(intI).Replace("""", "")
                    strs(intI) = strs(intI).Replace("'", "")
                Next
                ' Lines whose first field is not numeric, such as a header row, are skipped; the
                ' results of the UPD and INS calls are not checked, so a row that fails is passed
                ' over.
                If IsNumeric(strs(0)) Then
                    If M_BRUI_GET(CInt(strs(0))) Then
                        M_BRUI.D0020 = strs(1)
                        If M_BRUI_UPD() Then
                        End If
                    Else
                        M_BRUI.D0010 = CInt(strs(0))
                        M_BRUI.D0020 = strs(1)
                        M_BRUI_INS()
                    End If
                End If
            Loop
            reader.Close()

            ' The form closes after the message, so the import is not shown in the list here.
            MsgBox("分類マスタ　インポート完了")
            Me.Close()
        End If

    End Sub

    '-----------------------------------------------------------------------------
    '　機能：細分類マスタインポート処理
    '-----------------------------------------------------------------------------
    Private Sub btnIMPORT2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIMPORT2.Click

        lblERRMSG.Text = ""

        Dim cofd As New OpenFileDialog

        ' The same remembered-path handling as btnIMPORT1_Click, using PARA2.
        If M_SYSF_TB(209).PARA2 = "" Then
            cofd.FileName = ""
            cofd.InitialDirectory = "C:\"
        ElseIf System.IO.File.Exists(M_SYSF_TB(209).PARA2) = False Then
            cofd.FileName = ""
            cofd.InitialDirectory = "C:\"
        Else
            cofd.FileName = System.IO.Path.GetFileName(M_SYSF_TB(209).PARA2)
            cofd.InitialDirectory = System.IO.Path.GetDirectoryName(M_SYSF_TB(209).PARA2)
        End If

        cofd.Filter = "テキストファイル(*.txt)|*.txt|ＣＳＶファイル(*.csv)|*.csv"
        cofd.Title = "細分類マスタファイルを選択してください"
        If cofd.ShowDialog() = DialogResult.OK Then
            M_SYSF_TB(209).PARA2 = cofd.FileName()
            W_SYSF_TB(0) = M_SYSF_TB(209)
            W_SYSF_CNT = 1
            Call M_SYSF_UPD()

            Dim reader As New System.IO.StreamReader(cofd.FileName(), System.Text.Encoding.Default)

            Do While reader.Peek <> -1
                Dim strs As String() = reader.ReadLine().Split(","c)
                For intI As Integer = 0 To strs.Length - 1
                    strs(intI) = strs(intI).Replace("""", "")
                    strs(intI) = strs(intI).Replace("'", "")
                Next
                If IsNumeric(strs(0)) Then
                    ' Rows are used only when neither key field is the text "0"; the test compares
                    ' strings, so "00" passes. Example: 3,0,Name is skipped, while 3,5,Name
                    ' updates or inserts the M_BRU2 record keyed 3 and 5 with the name Name.
                    If strs(0) <> "0" And strs(1) <> "0" Then
                        If M_BRU2_GET(CInt(strs(0)), CInt(strs(1))) Then
                            M_BRU2.D0030 = strs(2)
                            If M_BRU2_UPD() Then
                            End If
                        Else
                            M_BRU2.D0010 = CInt(strs(0))
                            M_BRU2.D0020 = CInt(strs(1))
                            M_BRU2.D0030 = strs(2)
                            M_BRU2_INS()
                        End If
                    End If
                End If
            Loop
            reader.Close()

            ' This import also closes the form when it is done.
            MsgBox("細分類マスタ　インポート完了")
            Me.Close()
        End If

    End Sub

    '-----------------------------------------------------------------------------
    '　機能：一覧表印刷　ボタン処理
    '-----------------------------------------------------------------------------
    Private Sub btnPRINT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPRINT.Click
        Try
            Call txtCODE.Focus()

            ' Printing is set up through shared SYS_PRINT_* globals, read by the form named in
            ' SYS_BLACKBACK_FORM once frm01BACKFORM opens it.
            SYS_PRINT_TITLE = "商品分類マスタ一覧"
            SYS_PRINT_PAPER_SIZE = "A4"
            SYS_PRINT_PAPER_MUKI = "縦"
            SYS_PRINT_HEADER = 1
            SYS_PRINT_KOUSU = 2
            SYS_PRINT_GYOHABA = 5
            SYS_PRINT_GYOMAX = 40

            ' VB array sizes are upper bounds, so each array gets one extra slot: SYS_PRINT_KOUSU
            ' = 2 gives three column entries, of which 0 and 1 are filled, and M_BRUI_CNT = 3
            ' gives four SYS_PRINT_SEIGYO entries and a 4 by 3 SYS_PRINT_GYOTB.
            SYS_PRINT_KOUTB = New SYS_PRINT_REC(SYS_PRINT_KOUSU) {}
            SYS_PRINT_SEIGYO = New String(M_BRUI_CNT) {}
            SYS_PRINT_GYOTB = New String(M_BRUI_CNT, SYS_PRINT_KOUSU) {}

            SYS_PRINT_KOUTB(0).KNAME = "ｺｰﾄﾞ"
            SYS_PRINT_KOUTB(0).KSIZE = 20
            SYS_PRINT_KOUTB(0).KTYPE = 1

            SYS_PRINT_KOUTB(1).KNAME = "分類名"
            SYS_PRINT_KOUTB(1).KSIZE = 150
            SYS_PRINT_KOUTB(1).KTYPE = 0

            ' Rows are copied from M_BRUI_TB as last loaded, not from the ListView; intROW ends at
            ' M_BRUI_CNT, for example 3 for three records or 0 for an empty table, and becomes the
            ' printed line count.
            Dim intROW As Integer = 0
            For intI As Integer = 0 To M_BRUI_CNT - 1
                SYS_PRINT_SEIGYO(intI) = "L"
                SYS_PRINT_GYOTB(intI, 0) = CStr(M_BRUI_TB(intI).D0010)
                SYS_PRINT_GYOTB(intI, 1) = M_BRUI_TB(intI).D0020
                intROW = intI + 1
            Next

            SYS_PRINT_GYOSU = intROW

            SYS_BLACKBACK_FORM = "frm59帳票印刷"

            Dim frm As New frm01BACKFORM
            Call frm.ShowDialog()

        Catch ex As Exception
            Call ERROR_MESSAGE(Me.Name, "btnPRINT_Click", ex.Message)
        End Try
    End Sub

    '-----------------------------------------------------------------------------
    '　機能：ヘルプ
    '-----------------------------------------------------------------------------
    Private Sub picHELP_Click(sender As Object, e As EventArgs) Handles picHELP.Click
        Call HELP_GAMEN(Me.lblTITLE.Text, "H10_04")
    End Sub

End Class
