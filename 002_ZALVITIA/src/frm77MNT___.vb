''' <summary>
''' Maintains the discount master records (値引・割引マスタ) for item discounts (division "1") and subtotal
''' discounts (division "2"), with codes 1 to 8 in each division. The user types a division and a
''' code, or clicks a list row. btnHYOJI_Click reloads the table through NEBIKI_HYOUJI and searches
''' it by code, then opens Panel1 in change mode for a match or new-registration mode otherwise.
''' btnUPDATE_Click validates the fields for the chosen method, inserts or updates through the
''' shared M_NEBI record buffer, flags the change with M_MSTUPD_UPD("updnebi") and redraws the list.
''' Deletion asks through a confirmation dialog first, and GAMEN_RESET returns the screen to code
''' entry after every save, delete or cancel.
''' </summary>
Public Class frm77MNT_値引
    ''' <summary>
    ''' Row index in M_NEBI_TB of the record opened in change mode; btnHYOJI_Click sets it to -1 in
    ''' new-registration mode.
    ''' </summary>
    Dim SELECT_IDX As Integer = 0
#Region "フォームロード"
    Private Sub frm77MNT_NEBIKI_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            '処理開始ログ出力
            Call TraceOut("【" & Me.Name & "】開始", 0)

            '２重起動防止処理呼出
            SYS_FORM_NAME_SAV2 = SYS_FORM_NAME
            ' The form name saved here is put back by the FormClosing handler, so these two steps
            ' must stay paired.
            SYS_FORM_NAME = Me.Name

            '項目初期値設定
            If M_SYSF_TB(15).PARA1 = "1" Then Me.TopMost = True

            '初期設定
            Me.Width = 800
            ' Fixed size set before centering, because the centering math below reads Me.Width and
            ' Me.Height.
            Me.Height = 600

            Dim wLeft As Integer
            Dim wTop As Integer
            ' Centers over the main form with integer division; for example, a main form at Left
            ' 100 with Width 1000 gives 100 + (1000 - 800) \ 2 = 200.
            wLeft = frm00MAIN.Left + (frm00MAIN.Width - Me.Width) \ 2
            wTop = frm00MAIN.Top + (frm00MAIN.Height - Me.Height) \ 2
            Me.Left = wLeft
            Me.Top = wTop

            'ステータスバークリア
            Call DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)

            'コンテキストメニュー無効
            txtKEYDATA.ContextMenu = New ContextMenu
            txtNAME.ContextMenu = New ContextMenu
            txtKINGAKU.ContextMenu = New ContextMenu

            '処理ハンドル
            txtKUBUN.Text = ""
            txtKEYDATA.Text = ""

            '枚数入力コンボボックス
            cmbMAISU.Items.Clear()
            cmbMAISU.Items.Add("無")
            ' Item index 0 or 1 is stored as D0050 by btnUPDATE_Click and restored through
            ' SelectedIndex in btnHYOJI_Click.
            cmbMAISU.Items.Add("有")

            '初期設定
            Call GAMEN_RESET()

        Catch ex As Exception

        Finally

        End Try

    End Sub
#End Region

#Region "フォームクロージング"
    ''' <summary>
    ''' Closing through btnCLOSE or Escape both end here, so the global form name is always restored
    ''' on exit.
    ''' </summary>
    Private Sub frm09NEBIKI_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        '処理終了ログ出力
        Call TraceOut("【" & Me.Name & "】終了", 0)
        txtKEYDATA.Focus()
        '２重起動防止管理util
        SYS_FORM_NAME = SYS_FORM_NAME_SAV2
    End Sub
#End Region

#Region "フォームキーダウン処理"
    Private Sub frm77MNT_値引_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Form-level shortcuts that reuse the button handlers, so keyboard and mouse paths behave
        ' the same.
        Select Case e.KeyData
            Case Keys.Escape
                If Panel1.Visible = True Then
                    ' While the edit panel is open, Escape only cancels the edit; a second Escape
                    ' closes the form.
                    Call btnCANCEL_Click(sender, e)
                Else
                    Call btnCLOSE_Click(sender, e)
                End If
            Case Keys.F9
                If btnDELETE.Visible = True Then
                    Call btnDelete_Click(sender, e)
                End If
            ' F12 or keypad plus saves; with the panel hidden the name field is empty after
            ' GAMEN_RESET, so the name check in btnUPDATE_Click stops the save.
            Case Keys.Add, Keys.F12
                Call btnUPDATE_Click(sender, e)
        End Select

    End Sub
#End Region

#Region "値引区分入力"
    Private Sub txtKUBUN_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtKUBUN.KeyPress
        'ステータスバークリア
        Call DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)

        If e.KeyChar = vbCr Then
            e.Handled = True

            ' The key filter below still lets "0" through, so it is rejected only here when Enter
            ' is pressed.
            If txtKUBUN.Text = "1" Or txtKUBUN.Text = "2" Then
                Select Case txtKUBUN.Text
                    Case "1"
                        Label5.Text = "単品引き　名称"
                    Case "2"
                        Label5.Text = "小計引き　名称"
                    Case Else
                        Label5.Text = "値引・割引名"
                End Select
                ' Loads the list for the chosen division before moving the cursor to code entry.
                Call NEBIKI_HYOUJI()
                txtKEYDATA.Focus()
            Else
                Call DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "値引区分が不正です", True)
            End If
        Else
            ' Only the digits 0 to 2 and Backspace reach the box; everything else is swallowed.
            If (e.KeyChar < "0"c Or e.KeyChar > "2"c) And e.KeyChar <> vbBack Then
                e.Handled = True
            End If
        End If

    End Sub
#End Region

#Region "テーブル表示処理"
    Private Sub NEBIKI_HYOUJI()
        Try
            '値引・割引マスタ読込
            Call M_NEBI_GETALL(txtKUBUN.Text)

            '表示用ListView クリア
            lvwMasterList.Items.Clear()

            '件数によりフォーマット変更
            If M_NEBI_CNT < 20 Then
                ' The list and its header label are both 18 pixels wider once the table reaches 20
                ' rows.
                Label11.Width = 81
                lvwMasterList.Width = 312
            Else
                Label11.Width = 99
                lvwMasterList.Width = 330
            End If

            ' Rows are added in table order, so list row i always corresponds to M_NEBI_TB(i); the
            ' list click and the highlight in btnHYOJI_Click depend on this.
            For sI As Integer = 0 To M_NEBI_CNT - 1
                Dim wD0040 As String
                wD0040 = ""
                ' A method code outside 0 to 4 leaves the method column blank.
                Select Case M_NEBI_TB(sI).D0040
                    Case "0" : wD0040 = "金額固定"
                    Case "1" : wD0040 = "金額入力"
                    Case "2" : wD0040 = "率固定"
                    Case "3" : wD0040 = "率入力"
                    Case "4" : wD0040 = "売価変更"
                End Select
                ' Four columns: an empty first column, the code, the name and the method label.
                lvwMasterList.Items.Add(New ListViewItem({New String("".ToCharArray()), New String(M_NEBI_TB(sI).D0020.ToString.ToCharArray()), New String(M_NEBI_TB(sI).D0030.ToCharArray()), New String(wD0040.ToCharArray())}))
            Next

        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "表示ボタン　値引・割引設定表示処理"
    Private Sub btnHYOJI_Click(sender As Object, e As EventArgs) Handles btnHYOJI.Click
        Try
            Panel1.Visible = False
            Call DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)

            ' Checked again because this handler is also reached from Enter in the code box and
            ' from a list click, neither of which validates the division.
            If txtKUBUN.Text <> "1" And txtKUBUN.Text <> "2" Then
                '２重チェック
                Call DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "値引区分が不正です", True)
                Exit Sub
            End If

            If txtKEYDATA.Text = "" Then
                Call SPKBEEP(2)
                Call DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "値引・割引コードが未入力です", True)
                txtKEYDATA.Focus()
                Exit Sub
            End If

            ' The code is compared as text with "1" and "8", so a single digit from 1 to 8 passes
            ' and "0" or "9" is rejected.
            Select Case txtKUBUN.Text
                Case "1"
                    '単品引き
                    If txtKEYDATA.Text < "1" Or txtKEYDATA.Text > "8" Then
                        Call SPKBEEP(2)
                        Call DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "単品値引コードは１～８を入力してください", True)
                        txtKEYDATA.Focus()
                        Exit Sub
                    End If

                Case "2"
                    '小計引き
                    If txtKEYDATA.Text < "1" Or txtKEYDATA.Text > "8" Then
                        Call SPKBEEP(2)
                        Call DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "小計値引コードは１～８を入力してください", True)
                        txtKEYDATA.Focus()
                        Exit Sub
                    End If

            End Select

            '検索ボタングレーアウト
            txtKUBUN.ReadOnly = True
            ' Division and code stay locked until GAMEN_RESET, so the key written by save or
            ' delete matches the record that was shown.
            txtKEYDATA.ReadOnly = True
            btnHYOJI.Visible = False

            ' The table is reloaded before the search, so the lookup sees current data.
            Call NEBIKI_HYOUJI()

            For sI As Short = 0 To M_NEBI_CNT - 1
                ' Match by code text; the first match switches to change mode and exits before the
                ' new-registration steps.
                If M_NEBI_TB(sI).D0020 = txtKEYDATA.Text Then
                    '　→値引・割引マスタに存在する【変更】アクションの追加ボタンモードにする
                    Call TraceOut("変更モード　KEY=" & txtKEYDATA.Text, 0)
                    SELECT_IDX = sI
                    lvwMasterList.Items(sI).BackColor = Color.LightPink

                    lblUPDKBN.Text = "変更"
                    txtNAME.Text = M_NEBI_TB(sI).D0030
                    ' Assigning SelectedIndex fires cmbHOUHOU_SelectedIndexChanged, which clears
                    ' the amount and count fields, so the stored values are filled in after this
                    ' line. An index beyond the combo's items throws, and the empty Catch then
                    ' leaves the panel hidden.
                    cmbHOUHOU.SelectedIndex = M_NEBI_TB(sI).D0040

                    txtKINGAKU.Visible = False
                    lblTANI.Visible = False
                    lblMAISU.Visible = False
                    cmbMAISU.Visible = False

                    ' Only the fixed methods (0 amount, 2 rate) have a stored value to show; the
                    ' input methods keep the fields hidden.
                    Select Case M_NEBI_TB(sI).D0040
                        Case "0"    '金額固定
                            lblKINGAKU.Text = "設定金額"
                            txtKINGAKU.Text = M_NEBI_TB(sI).D0060.ToString
                            lblTANI.Text = "円"
                            lblKINGAKU.Visible = True
                            txtKINGAKU.Visible = True
                            lblTANI.Visible = True
                            If txtKUBUN.Text = "2" Then
                                lblMAISU.Visible = True
                                cmbMAISU.Visible = True
                                ' The yes/no count setting is shown only for subtotal discounts.
                                cmbMAISU.SelectedIndex = M_NEBI_TB(sI).D0050
                            End If

                        Case "2"    '率固定
                            lblKINGAKU.Text = "設定率"
                            txtKINGAKU.Text = M_NEBI_TB(sI).D0060.ToString
                            lblTANI.Text = "％"
                            lblKINGAKU.Visible = True
                            txtKINGAKU.Visible = True
                            lblTANI.Visible = True

                    End Select

                    ' Item discount code 8 keeps a fixed name and cannot be deleted; only its
                    ' method and value can change.
                    If txtKUBUN.Text = "1" And txtKEYDATA.Text = "8" Then
                        txtNAME.ReadOnly = True
                        ' btnHENKO and btnTSUIKA serve as image sources, and the save button takes
                        ' the change or add picture to show the mode.
                        btnUPDATE.Image = btnHENKO.Image
                        btnDELETE.Visible = False
                    Else
                        txtNAME.ReadOnly = False
                        btnUPDATE.Image = btnHENKO.Image
                        btnDELETE.Visible = True
                    End If

                    Panel1.Visible = True
                    cmbHOUHOU.Focus()

                    Exit Sub
                End If
            Next

            Call TraceOut("新規モード　KEY=" & txtKEYDATA.Text, 0)
            ' New-registration mode: all edit fields start empty, and the label text set next
            ' makes btnUPDATE_Click insert instead of update.
            SELECT_IDX = -1
            lblUPDKBN.Text = "新規登録"
            txtNAME.Text = ""
            txtNAME.ReadOnly = False
            cmbHOUHOU.SelectedIndex = -1

            lblKINGAKU.Visible = False
            txtKINGAKU.Visible = False
            lblTANI.Visible = False
            cmbMAISU.Visible = False
            lblMAISU.Visible = False

            txtKINGAKU.Text = ""
            cmbMAISU.SelectedIndex = -1

            btnUPDATE.Image = btnTSUIKA.Image
            btnDELETE.Visible = False

            Panel1.Visible = True
            cmbHOUHOU.Focus()
            ' Opens the method list at once, because a method must be chosen before the amount
            ' fields appear.
            cmbHOUHOU.DroppedDown = True

        Catch ex As Exception

        End Try

    End Sub
#End Region

#Region "キャンセルボタン"
    Private Sub btnCANCEL_Click(sender As Object, e As EventArgs) Handles btnCANCEL.Click
        Call GAMEN_RESET()
    End Sub
#End Region

#Region "初期処理"
    ''' <summary>
    ''' Returns to code entry: unlocks the keys, clears the panel and highlights, but keeps txtKUBUN
    ''' so the next code uses the same division.
    ''' </summary>
    Private Sub GAMEN_RESET()
        Try
            lblUPDKBN.Text = ""

            txtKUBUN.ReadOnly = False
            txtKEYDATA.ReadOnly = False
            btnHYOJI.Visible = True
            lvwMasterList.Enabled = True


            ' Assumes the list holds at least M_NEBI_CNT rows; otherwise the indexer throws and
            ' the empty Catch skips the remaining resets.
            For sI As Integer = 0 To M_NEBI_CNT - 1
                lvwMasterList.Items.Item(sI).BackColor = Color.White
            Next

            txtKEYDATA.Text = ""
            Panel1.Visible = False
            txtNAME.Text = ""
            cmbHOUHOU.SelectedIndex = -1

            lblKINGAKU.Visible = False
            txtKINGAKU.Visible = False
            lblTANI.Visible = False
            cmbMAISU.Visible = False
            lblMAISU.Visible = False

            txtKINGAKU.Text = ""
            cmbMAISU.SelectedIndex = -1

            txtKEYDATA.Focus()

            lblERRMSG.Text = ""

        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "削除ボタン処理"
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDELETE.Click
        Try
            lblERRMSG.Text = ""

            ' These globals pass the dialog its text and default answer; "NO" as the default means
            ' the dialog starts on the No choice.
            frm92KAKUNIN_DEFAULT = "NO"
            frm92KAKUNIN_TITLE = "確認"
            frm92KAKUNIN_MSG1 = "この値引コードを削除しますか？"
            frm92KAKUNIN_MSG2 = ""
            SYS_BLACKBACK_FORM = "frm92KAKUNIN"
            Dim frm01 As New frm01BACKFORM
            ' frm01BACKFORM is shown modally and opens the form named in SYS_BLACKBACK_FORM; the
            ' answer is read from frm92KAKUNIN_STS after it closes.
            frm01.ShowDialog()
            frm01.Dispose()
            If frm92KAKUNIN_STS = "YES" Then
                ' The key comes from the locked text boxes, so it is the record shown in the
                ' panel.
                M_NEBI.D0010 = txtKUBUN.Text
                M_NEBI.D0020 = txtKEYDATA.Text
                If M_NEBI_DEL() = True Then

                    ' The same change flag is raised after a successful save, so a delete and a
                    ' save are recorded alike.
                    Call M_MSTUPD_UPD("updnebi")

                    Call NEBIKI_HYOUJI()
                    Call GAMEN_RESET()
                Else
                    Call SPKBEEP(5)
                    lblERRMSG.Text = "値引・割引マスタの削除に失敗しました。"
                    Exit Sub
                End If

            End If
        Catch ex As Exception

        End Try

    End Sub
#End Region

#Region "更新ボタン処理"
    ''' <summary>
    ''' Checks run in field order and stop at the first failure with a beep and a message, leaving
    ''' the panel open to correct it.
    ''' </summary>
    Private Sub btnUPDATE_Click(sender As Object, e As EventArgs) Handles btnUPDATE.Click

        lblERRMSG.Text = ""

        'キー設定
        M_NEBI.D0010 = txtKUBUN.Text
        M_NEBI.D0020 = txtKEYDATA.Text

        '値引割引名チェック
        If Trim(txtNAME.Text) = "" Then
            Call SPKBEEP(5)
            lblERRMSG.Text = "値引・割引名が未入力です。"
            Exit Sub
        End If
        ' The limit is 20 as measured by LenB, and the message equates it with ten full-width
        ' characters.
        If LenB(txtNAME.Text) > 20 Then
            Call SPKBEEP(5)
            lblERRMSG.Text = "値引・割引名が全角１０文字を超えています。"
            Exit Sub
        End If

        M_NEBI.D0030 = txtNAME.Text  '値引割引名

        '値引割引方法チェック
        Select Case cmbHOUHOU.SelectedIndex
            ' The combo position is stored directly as method code D0040, matching the labels
            ' built in txtKUBUN_TextChanged.
            Case 0 To 4
                M_NEBI.D0040 = cmbHOUHOU.SelectedIndex
            Case Else
                Call SPKBEEP(5)
                lblERRMSG.Text = "方法区分が未選択です。"
                Exit Sub
        End Select

        '値引割引方法によるチェック
        Select Case cmbHOUHOU.SelectedIndex
            Case 0  '金額固定
                If txtKINGAKU.Text = "" Then
                    Call SPKBEEP(5)
                    lblERRMSG.Text = "値引金額を入力してください。"
                    txtKINGAKU.Focus()
                    Exit Sub
                End If
                If IsNumeric(txtKINGAKU.Text) = False Then
                    Call SPKBEEP(5)
                    lblERRMSG.Text = "値引金額が不正です。"
                    txtKINGAKU.Focus()
                    Exit Sub
                End If
                ' A value made only of zeros, such as "000", passes IsNumeric but is rejected
                ' here.
                If CInt(txtKINGAKU.Text) = 0 Then
                    Call SPKBEEP(5)
                    lblERRMSG.Text = "値引金額を入力してください。"
                    txtKINGAKU.Focus()
                    Exit Sub
                End If
                M_NEBI.D0060 = txtKINGAKU.Text

                ' The count setting must be chosen for a subtotal fixed-amount discount; item
                ' discounts always store 0.
                If txtKUBUN.Text = "2" Then
                    Select Case cmbMAISU.SelectedIndex
                        Case 0 To 1
                            M_NEBI.D0050 = cmbMAISU.SelectedIndex
                        Case Else
                            Call SPKBEEP(5)
                            lblERRMSG.Text = "枚数入力区分が未選択です。"
                            Exit Sub
                    End Select
                Else
                    M_NEBI.D0050 = 0
                End If

            Case 2  '率固定
                If txtKINGAKU.Text = "" Then
                    Call SPKBEEP(5)
                    lblERRMSG.Text = "割引率を入力してください。"
                    txtKINGAKU.Focus()
                    Exit Sub
                End If
                If IsNumeric(txtKINGAKU.Text) = False Then
                    Call SPKBEEP(5)
                    lblERRMSG.Text = "割引率が不正です。"
                    txtKINGAKU.Focus()
                    Exit Sub
                End If
                If CInt(txtKINGAKU.Text) = 0 Then
                    Call SPKBEEP(5)
                    lblERRMSG.Text = "割引率を入力してください。"
                    txtKINGAKU.Focus()
                    Exit Sub
                End If
                ' A rate must be from 1 to 100; for example "15" is stored and "150" is rejected.
                If CInt(txtKINGAKU.Text) > 100 Then
                    Call SPKBEEP(5)
                    lblERRMSG.Text = "割引率が不正です。"
                    txtKINGAKU.Focus()
                    Exit Sub
                End If
                M_NEBI.D0060 = txtKINGAKU.Text    '割引率
                M_NEBI.D0050 = 0

            ' Methods whose value is entered at the time of sale store zero for both the amount
            ' and the count setting.
            Case 1, 3, 4    '金額入力, 率入力 , 変更
                M_NEBI.D0050 = 0
                M_NEBI.D0060 = 0

        End Select

        ' Insert or update is chosen by the mode label that btnHYOJI_Click set.
        If lblUPDKBN.Text = "新規登録" Then
            If M_NEBI_INS() = False Then
                Call SPKBEEP(5)
                lblERRMSG.Text = "値引・割引マスタの登録に失敗しました。"
                Exit Sub
            End If
        Else
            If M_NEBI_UPD() = False Then
                Call SPKBEEP(5)
                lblERRMSG.Text = "値引・割引マスタの変更に失敗しました。"
                Exit Sub
            End If
        End If

        '更新対象
        Call M_MSTUPD_UPD("updnebi")

        Call NEBIKI_HYOUJI()
        Call GAMEN_RESET()

    End Sub
#End Region

#Region "一覧クリック"

    Private Sub lvwMasterList_Click(sender As Object, e As EventArgs) Handles lvwMasterList.Click

        Try
            'ステータスバークリア
            Call DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)

            ' A click on empty space selects nothing and changes nothing.
            If lvwMasterList.SelectedItems.Count = 0 Then Exit Sub

            Dim wINDEX As Short
            ' The row index is used directly as the table index, which relies on NEBIKI_HYOUJI
            ' adding rows in table order.
            wINDEX = lvwMasterList.SelectedItems.Item(0).Index

            For sI As Short = 0 To M_NEBI_CNT - 1
                lvwMasterList.Items.Item(sI).BackColor = Color.White
            Next

            lvwMasterList.Items(wINDEX).BackColor = Color.LightPink

            '値引コード
            txtKEYDATA.Text = M_NEBI_TB(wINDEX).D0020.ToString
            ' Setting Text in code works even while the box is read-only, so clicking another row
            ' with the panel open switches to that record.
            If txtKEYDATA.Text <> "" Then
                Call btnHYOJI_Click(sender, e)
            End If

        Catch ex As Exception
            ' Unlike the other handlers, this one reports the failure on screen and in the trace
            ' log.
            lblERRMSG.Text = "処理に失敗しました。"
            Call TraceOut(Me.FindForm.ToString & " " & ex.Message, 0)
        End Try

    End Sub
#End Region

#Region "値引コード入力"
    Private Sub txtKEYDATA_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtKEYDATA.KeyPress
        If e.KeyChar = vbCr Then
            e.Handled = True
            Call btnHYOJI_Click(sender, e)
        Else
            ' Digits and Backspace only; Enter is handled above.
            If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> vbBack Then
                e.Handled = True
            End If
        End If
    End Sub
#End Region

#Region "方法区分入力"
    Private Sub cmbHOUHOU_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbHOUHOU.KeyPress
        If e.KeyChar = vbCr Then
            e.Handled = True
            ' Enter steps from the method choice to the name field.
            txtNAME.Focus()
        End If
    End Sub
#End Region

#Region "値引名入力"
    Private Sub txtNAME_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNAME.KeyPress
        If e.KeyChar = vbCr Then
            e.Handled = True
            ' The amount field is skipped when the chosen method has none.
            If lblKINGAKU.Visible = True Then
                txtKINGAKU.Focus()
            Else
                btnUPDATE.Focus()
            End If

        Else
            ' Commas are blocked from the name.
            If e.KeyChar = "," Then
                e.Handled = True
            End If
        End If
    End Sub
#End Region

#Region "方法選択ON処理"
    Private Sub cmbHOUHOU_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbHOUHOU.SelectedIndexChanged
        ' SelectedIndex -1, set by resets and new-registration mode, matches no case and leaves
        ' the fields as they are.
        Select Case cmbHOUHOU.SelectedIndex
            Case 0  '金額固定 
                lblKINGAKU.Text = "設定金額"
                txtKINGAKU.Text = ""
                lblTANI.Text = "円"
                lblKINGAKU.Visible = True
                txtKINGAKU.Visible = True
                lblTANI.Visible = True
                cmbMAISU.SelectedIndex = -1
                ' The count setting appears only for subtotal (division "2") fixed-amount
                ' discounts.
                cmbMAISU.Visible = (txtKUBUN.Text = "2")
                lblMAISU.Visible = (txtKUBUN.Text = "2")

            Case 2  '率固定
                lblKINGAKU.Text = "設定率"
                txtKINGAKU.Text = ""
                lblTANI.Text = "％"
                lblKINGAKU.Visible = True
                txtKINGAKU.Visible = True
                lblTANI.Visible = True
                cmbMAISU.SelectedIndex = -1
                cmbMAISU.Visible = False
                lblMAISU.Visible = False

            Case 1, 3, 4    '金額入力 , 率入力 , 売価変更
                lblKINGAKU.Visible = False
                txtKINGAKU.Visible = False
                lblTANI.Visible = False
                cmbMAISU.SelectedIndex = -1
                cmbMAISU.Visible = False
                lblMAISU.Visible = False
        End Select
    End Sub
#End Region

#Region "値引額入力"
    Private Sub txtKINGAKU_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtKINGAKU.KeyPress
        If e.KeyChar = vbCr Then
            e.Handled = True
            ' Enter goes to the count setting when it is shown and opens its list; otherwise it
            ' goes to the save button.
            If lblMAISU.Visible = True Then
                cmbMAISU.Focus()
                cmbMAISU.DroppedDown = True
            Else
                btnUPDATE.Focus()
            End If
        Else
            ' Digits only, so the amount or rate is a whole number with no sign or decimal point.
            If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> vbBack Then
                e.Handled = True
            End If
        End If

    End Sub
#End Region

#Region "枚数入力"
    Private Sub cmbMAISU_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbMAISU.KeyPress
        If e.KeyChar = vbCr Then
            e.Handled = True
            ' Enter after the count setting moves focus to the save button.
            btnUPDATE.Focus()
        End If
    End Sub
#End Region

#Region "閉じるボタン処理"
    Private Sub btnCLOSE_Click(sender As Object, e As EventArgs) Handles btnCLOSE.Click
        ' Closing raises FormClosing, which restores the global form name.
        Me.Close()
    End Sub
#End Region

#Region "カラム幅変更"
    Private Sub lvwMasterList_ColumnWidthChanging(sender As Object, e As ColumnWidthChangingEventArgs) Handles lvwMasterList.ColumnWidthChanging
        ' Any column resize is cancelled, so the widths stay fixed.
        e.NewWidth = lvwMasterList.Columns(e.ColumnIndex).Width
        e.Cancel = True
    End Sub
#End Region

#Region "コンボボックス設定"

    Private Sub txtKUBUN_TextChanged(sender As Object, e As EventArgs) Handles txtKUBUN.TextChanged

        ' Rebuilt on every division change, so the positions 0 to 4 match the method codes; 売価変更
        ' (code 4) exists only for item discounts.
        cmbHOUHOU.Items.Clear()
        cmbHOUHOU.Items.Add("値引金額固定")
        cmbHOUHOU.Items.Add("値引金額入力")
        cmbHOUHOU.Items.Add("割引率固定")
        cmbHOUHOU.Items.Add("割引率入力")
        If txtKUBUN.Text = "1" Then
            cmbHOUHOU.Items.Add("売価変更")
        End If

    End Sub
#End Region

    Private Sub picHELP_Click(sender As Object, e As EventArgs) Handles picHELP.Click
        ' Opens help page H10_06 under this screen's title.
        Call HELP_GAMEN(lblTITLE.Text, "H10_06")
    End Sub

    Private Sub txtKEYDATA_TextChanged(sender As Object, e As EventArgs) Handles txtKEYDATA.TextChanged

    End Sub

    Private Sub txtKEYDATA_ChangeUICues(sender As Object, e As UICuesEventArgs) Handles txtKEYDATA.ChangeUICues

    End Sub
End Class
