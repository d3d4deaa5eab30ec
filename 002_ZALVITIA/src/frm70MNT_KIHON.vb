''' <summary>
''' Edits a set of report and journal-linkage settings held in the shared M_SYSF_TB table, where
''' each record carries up to four string parameters PARA1 to PARA4. The Load handler maps those
''' strings onto checkboxes, combo boxes and text boxes. Each CheckedChanged handler keeps a
''' checkbox's caption in step with its state. btnUPDATE_Click turns the controls back into "1"/"0"
''' flags, combo indices or text, copies the twelve records it touched (113 and 139 to 149) into
''' W_SYSF_TB, sets W_SYSF_CNT, and calls M_SYSF_UPD and then M_MSTUPD_UPD. Load saves the previous
''' SYS_FORM_NAME, and FormClosing puts it back, so every exit path must go through Close.
''' </summary>
Public Class frm70MNT_KIHON
    Dim intSTART As Integer                                         '期間 START番号
    Dim btnKINOU() As System.Windows.Forms.Button
    Dim strKINOU(40) As String

    Private Sub frm70MNT_KIHON_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try
            ' Writes a start entry tagged with the form's name; ME_FormClosing writes the matching
            ' end entry.
            TraceOut("【" & Me.Name & "】開始", 0)

            ' The previous screen name is kept in SYS_FORM_NAME_SAV2 so ME_FormClosing can restore
            ' it when this form closes.
            SYS_FORM_NAME_SAV2 = SYS_FORM_NAME                      ' 現在選択されている画面
            SYS_FORM_NAME = Me.Name

            '//最前面表示（特殊スタンドアロン用）
            If M_SYSF_TB(15).PARA1 = "1" Then Me.TopMost = True

            DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)            ' エラーメッセージクリア

            ''# 精算レポート(1) ###################################################################################

            If M_SYSF_TB(140).PARA1 = "1" Then
                ' Every checkbox below follows the same rule: only the exact string "1" means
                ' checked, so an empty or any other value loads as unchecked. Assigning Checked
                ' raises CheckedChanged only when the state actually changes, so the caption is
                ' also set here explicitly.
                chkREPO1.Checked = True
                chkREPO1.Text = "する"
            Else
                chkREPO1.Checked = False
                chkREPO1.Text = "しない"
            End If

            ' The item order matters, because the setting is stored as the item's index rather
            ' than its label: 0, 1 and 2 map to the three entries in the order they are added.
            cmbREPO1T.Items.Clear()
            cmbREPO1T.Items.Add("窓口・未収")
            cmbREPO1T.Items.Add("取引別集計")
            cmbREPO1T.Items.Add("印字しない")

            ' The stored string is converted to the index, so "0" selects index 0 and "2" selects
            ' index 2. Anything else, including "1" and an empty string, falls to index 1, so an
            ' unset value shows the second entry.
            If M_SYSF_TB(140).PARA3 = "0" Or M_SYSF_TB(140).PARA3 = "2" Then
                cmbREPO1T.SelectedIndex = M_SYSF_TB(140).PARA3
            Else
                cmbREPO1T.SelectedIndex = 1
            End If

            ' The four TKBN checkboxes map one to one onto PARA1 to PARA4 of record 139, which
            ' btnUPDATE_Click writes back in the same order.
            If M_SYSF_TB(139).PARA1 = "1" Then
                chkREPO1TKBN1.Checked = True
                chkREPO1TKBN1.Text = "分ける"
            Else
                chkREPO1TKBN1.Checked = False
                chkREPO1TKBN1.Text = "分けない"
            End If

            If M_SYSF_TB(139).PARA2 = "1" Then
                chkREPO1TKBN2.Checked = True
                chkREPO1TKBN2.Text = "分ける"
            Else
                chkREPO1TKBN2.Checked = False
                chkREPO1TKBN2.Text = "分けない"
            End If



            If M_SYSF_TB(139).PARA3 = "1" Then
                chkREPO1TKBN3.Checked = True
                chkREPO1TKBN3.Text = "分ける"
            Else
                chkREPO1TKBN3.Checked = False
                chkREPO1TKBN3.Text = "分けない"
            End If

            If M_SYSF_TB(139).PARA4 = "1" Then
                chkREPO1TKBN4.Checked = True
                chkREPO1TKBN4.Text = "分ける"
            Else
                chkREPO1TKBN4.Checked = False
                chkREPO1TKBN4.Text = "分けない"
            End If

            ' Uses the same three entries as cmbREPO1T, also stored by index, but in record 140
            ' PARA4.
            cmbREPO1H.Items.Clear()

            cmbREPO1H.Items.Add("窓口・未収")
            cmbREPO1H.Items.Add("取引別集計")
            cmbREPO1H.Items.Add("印字しない")

            ' The default differs from cmbREPO1T: "0" and "1" are used as the index, and anything
            ' else, including an empty string, selects index 2. An unset value therefore shows the
            ' last entry.
            If M_SYSF_TB(140).PARA4 = "0" Or M_SYSF_TB(140).PARA4 = "1" Then
                cmbREPO1H.SelectedIndex = M_SYSF_TB(140).PARA4
            Else
                cmbREPO1H.SelectedIndex = 2
            End If

            ''# 精算レポート(2) ###################################################################################
            If M_SYSF_TB(142).PARA1 = "1" Then
                chkREPO2.Checked = True
                chkREPO2.Text = "する"
            Else
                chkREPO2.Checked = False
                chkREPO2.Text = "しない"
            End If

            If M_SYSF_TB(142).PARA2 = "1" Then
                chkREPO2Z.Checked = True
                chkREPO2Z.Text = "含む"
            Else
                chkREPO2Z.Checked = False
                chkREPO2Z.Text = "含まない"
            End If

            ' No caption is set for chkREPO2B here. Its text comes from chkREPO2B_CheckedChanged,
            ' which runs only if this assignment changes the state.
            If M_SYSF_TB(142).PARA3 = "1" Then

                chkREPO2B.Checked = True

            Else
                chkREPO2B.Checked = False

            End If

            ' As with chkREPO2B, the caption of chkREPO2K is left to its CheckedChanged handler.
            If M_SYSF_TB(142).PARA4 = "1" Then

                chkREPO2K.Checked = True

            Else
                chkREPO2K.Checked = False

            End If


            ''# 精算レポート(3) ###################################################################################
            If M_SYSF_TB(143).PARA1 = "1" Then
                chkREPO3.Checked = True
                chkREPO3.Text = "する"
            Else
                chkREPO3.Checked = False
                chkREPO3.Text = "しない"
            End If

            If M_SYSF_TB(143).PARA2 = "1" Then
                chkREPO3Z.Checked = True
                chkREPO3Z.Text = "含む"
            Else
                chkREPO3Z.Checked = False
                chkREPO3Z.Text = "含まない"
            End If

            ''# 精算レポート(4) ###################################################################################
            If M_SYSF_TB(144).PARA1 = "1" Then
                chkREPO4.Checked = True
                chkREPO4.Text = "する"
            Else
                chkREPO4.Checked = False
                chkREPO4.Text = "しない"
            End If

            ''# 精算レポート(5) ###################################################################################
            If M_SYSF_TB(145).PARA1 = "1" Then
                chkREPO5.Checked = True
                chkREPO5.Text = "する"
            Else
                chkREPO5.Checked = False
                chkREPO5.Text = "しない"
            End If

            ''# 精算レポート(6) ###################################################################################
            If M_SYSF_TB(146).PARA1 = "1" Then
                chkREPO6.Checked = True
                chkREPO6.Text = "する"
            Else
                chkREPO6.Checked = False
                chkREPO6.Text = "しない"
            End If

            ''# 精算レポート(7) ###################################################################################
            If M_SYSF_TB(147).PARA1 = "1" Then
                chkREPO7.Checked = True
                chkREPO7.Text = "する"
            Else
                chkREPO7.Checked = False
                chkREPO7.Text = "しない"
            End If

            ''# 精算レポート(８)###################################################################################
            If M_SYSF_TB(148).PARA1 = "1" Then
                chkREPO8.Checked = True
                chkREPO8.Text = "する"
            Else
                chkREPO8.Checked = False
                chkREPO8.Text = "しない"
            End If

            'TG対応（単品欄：判断へ）2020/01/01------------start
            If M_SYSF_TB(148).PARA2 = "1" Then
                chkREPO8TANPIN.Checked = True
                chkREPO8TANPIN.Text = "する"
            Else
                chkREPO8TANPIN.Checked = False
                chkREPO8TANPIN.Text = "しない"
            End If

            ' PARA3 of record 148 drives two checkboxes together. "1" or an empty string checks
            ' both, "2" checks only the first, and any other value clears both. btnUPDATE_Click
            ' rebuilds the same code from the pair.
            If M_SYSF_TB(148).PARA3 = "1" Or M_SYSF_TB(148).PARA3 = "" Then
                chkREPO8ARIDAKA.Checked = True
                chkREPO8ARIDAKA.Text = "する"

                chkREPO8ARIDAKA2.Checked = True
                chkREPO8ARIDAKA2.Text = "する"


            ElseIf M_SYSF_TB(148).PARA3 = "2" Then
                chkREPO8ARIDAKA.Checked = True
                chkREPO8ARIDAKA.Text = "する"

                chkREPO8ARIDAKA2.Checked = False
                chkREPO8ARIDAKA2.Text = "しない"
            Else
                chkREPO8ARIDAKA.Checked = False
                chkREPO8ARIDAKA.Text = "しない"

                chkREPO8ARIDAKA2.Checked = False
                chkREPO8ARIDAKA2.Text = "しない"

            End If

            If M_SYSF_TB(148).PARA4 = "1" Then
                chkREPO8NYUSYUTSU.Checked = True
                chkREPO8NYUSYUTSU.Text = "する"
            Else
                chkREPO8NYUSYUTSU.Checked = False
                chkREPO8NYUSYUTSU.Text = "しない"
            End If

            ' The rule is inverted here: only "0" means unchecked, so an empty or unknown value in
            ' record 141 PARA1 loads as checked.
            If M_SYSF_TB(141).PARA1 = "0" Then
                chkREPO8URIKAKE.Checked = False
                chkREPO8URIKAKE.Text = "しない"
            Else
                chkREPO8URIKAKE.Checked = True
                chkREPO8URIKAKE.Text = "する"
            End If
            '----------------------------------------end

            ''# 精算レポート(９) ###################################################################################
            If M_SYSF_TB(149).PARA1 = "1" Then
                chkREPO9.Checked = True
                chkREPO9.Text = "する"
            Else
                chkREPO9.Checked = False
                chkREPO9.Text = "しない"
            End If


            ' Unlike the report combos, this setting is stored as the selected label text, not the
            ' index. A saved value reloads only while it still equals one of these item strings,
            ' and "連携しない" must stay at index 0 for cmbSIWAKE_SelectedIndexChanged.
            cmbSIWAKE.Items.Clear()
            cmbSIWAKE.Items.Add("連携しない")
            cmbSIWAKE.Items.Add(KAIKEI_YAYOI)
            cmbSIWAKE.Items.Add(KAIKEI_MF)
            cmbSIWAKE.Items.Add(KAIKEI_JDL)
            cmbSIWAKE.Items.Add(KAIKEI_TKC)
            cmbSIWAKE.Items.Add(KAIKEI_FREE)

            ' An empty PARA1 is treated as "連携しない", so a record that was never set shows linkage
            ' as off.
            If M_SYSF_TB(113).PARA1 = "" Then
                cmbSIWAKE.Text = "連携しない"
            Else
                cmbSIWAKE.Text = M_SYSF_TB(113).PARA1
            End If

            ' Panel6, which holds the three extra text fields, is shown only when a linkage target
            ' is chosen. The check is by text here and by index 0 in
            ' cmbSIWAKE_SelectedIndexChanged, and both refer to the same first item.
            If cmbSIWAKE.Text = "連携しない" Then
                Panel6.Visible = False
            Else
                Panel6.Visible = True
            End If
            ' PARA2 to PARA4 of record 113 are loaded even when Panel6 is hidden, and
            ' btnUPDATE_Click writes them back unchanged in that case.
            txtSHIWAKE2.Text = M_SYSF_TB(113).PARA2
            txtSHIWAKE3.Text = M_SYSF_TB(113).PARA3
            txtSHIWAKE4.Text = M_SYSF_TB(113).PARA4

        Catch ex As Exception

        End Try
    End Sub


    Private Sub ME_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Both btnCANCEL_Click and btnUPDATE_Click end in Close, so this handler runs on either
        ' path, and on any other close as well.
        TraceOut("【" & Me.Name & "】終了", 0)
        SYS_FORM_NAME = SYS_FORM_NAME_SAV2
    End Sub

    Private Sub frm41ARIDAKA_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' The key event is routed to the button handlers with the key arguments passed as the
        ' sender and event arguments, which those handlers do not inspect.
        Select Case e.KeyData
            ' The keypad plus key and F12 both save and close, exactly as pressing btnUPDATE does.
            Case Keys.Add, Keys.F12
                btnUPDATE_Click(sender, e)
            ' Escape closes the form without writing anything back to M_SYSF_TB.
            Case Keys.Escape
                btnCANCEL_Click(sender, e)
            Case Else
        End Select
    End Sub

    Private Sub btnCANCEL_Click(sender As Object, e As EventArgs) Handles btnCANCEL.Click
        ' Discards all edits, because the controls are only copied into M_SYSF_TB by
        ' btnUPDATE_Click.
        Me.Close()
    End Sub

    Private Sub btnUPDATE_Click(sender As Object, e As EventArgs) Handles btnUPDATE.Click

        ' The save path performs no validation. It clears the message area and then writes every
        ' control straight back into M_SYSF_TB.
        lblERRMSG.Text = ""

        '##### 精算データ ###################################################
        ''# 精算レポート(1)###################################################################################

        If chkREPO1.Checked = True Then
            M_SYSF_TB(140).PARA1 = "1"
        Else
            M_SYSF_TB(140).PARA1 = "0"
        End If
        M_SYSF_TB(140).PARA3 = cmbREPO1T.SelectedIndex

        If chkREPO1TKBN1.Checked = True Then
            M_SYSF_TB(139).PARA1 = "1"
        Else
            M_SYSF_TB(139).PARA1 = "0"
        End If

        If chkREPO1TKBN2.Checked = True Then
            M_SYSF_TB(139).PARA2 = "1"
        Else
            M_SYSF_TB(139).PARA2 = "0"
        End If

        If chkREPO1TKBN3.Checked = True Then
            M_SYSF_TB(139).PARA3 = "1"
        Else
            M_SYSF_TB(139).PARA3 = "0"
        End If

        If chkREPO1TKBN4.Checked = True Then
            M_SYSF_TB(139).PARA4 = "1"
        Else
            M_SYSF_TB(139).PARA4 = "0"
        End If

        M_SYSF_TB(140).PARA4 = cmbREPO1H.SelectedIndex


        ''# 精算レポート(2)###################################################################################
        If chkREPO2.Checked = True Then
            M_SYSF_TB(142).PARA1 = "1"
        Else
            M_SYSF_TB(142).PARA1 = "0"
        End If
        If chkREPO2Z.Checked = True Then
            M_SYSF_TB(142).PARA2 = "1"
        Else
            M_SYSF_TB(142).PARA2 = "0"
        End If

        If chkREPO2B.Checked = True Then
            M_SYSF_TB(142).PARA3 = "1"
        Else
            M_SYSF_TB(142).PARA3 = "0"
        End If

        If chkREPO2K.Checked = True Then
            M_SYSF_TB(142).PARA4 = "1"
        Else
            M_SYSF_TB(142).PARA4 = "0"
        End If

        ''# 精算レポート(3)###################################################################################
        If chkREPO3.Checked = True Then
            M_SYSF_TB(143).PARA1 = "1"
        Else
            M_SYSF_TB(143).PARA1 = "0"
        End If
        If chkREPO3Z.Checked = True Then
            M_SYSF_TB(143).PARA2 = "1"
        Else
            M_SYSF_TB(143).PARA2 = "0"
        End If
        ''# 精算レポート(4)###################################################################################
        If chkREPO4.Checked = True Then
            M_SYSF_TB(144).PARA1 = "1"
        Else
            M_SYSF_TB(144).PARA1 = "0"
        End If
        ''# 精算レポート(5)###################################################################################
        If chkREPO5.Checked = True Then
            M_SYSF_TB(145).PARA1 = "1"
        Else
            M_SYSF_TB(145).PARA1 = "0"
        End If
        ''# 精算レポート(6)###################################################################################
        If chkREPO6.Checked = True Then
            M_SYSF_TB(146).PARA1 = "1"
        Else
            M_SYSF_TB(146).PARA1 = "0"
        End If
        ''# 精算レポート(7)###################################################################################
        If chkREPO7.Checked = True Then
            M_SYSF_TB(147).PARA1 = "1"
        Else
            M_SYSF_TB(147).PARA1 = "0"
        End If
        ''# 精算レポート(8)###################################################################################
        If chkREPO8.Checked = True Then
            M_SYSF_TB(148).PARA1 = "1"
        Else
            M_SYSF_TB(148).PARA1 = "0"
        End If


        'TG対応（単品欄を判断へ）2020/01/01 ------------------start
        If chkREPO8TANPIN.Checked = True Then
            M_SYSF_TB(148).PARA2 = "1"
        Else
            M_SYSF_TB(148).PARA2 = "0"
        End If


        ' Folds the pair into one code: both checked gives "1", only the first checked gives "2",
        ' and every other combination gives "0".
        If chkREPO8ARIDAKA.Checked = True And chkREPO8ARIDAKA2.Checked = True Then
            M_SYSF_TB(148).PARA3 = "1"
        ElseIf chkREPO8ARIDAKA.Checked = True And chkREPO8ARIDAKA2.Checked = False Then
            M_SYSF_TB(148).PARA3 = "2"
        Else
            ' Having only the second box checked also lands here as "0", and the load turns that
            ' back into both boxes unchecked.
            M_SYSF_TB(148).PARA3 = "0"
        End If


        If chkREPO8NYUSYUTSU.Checked = True Then
            M_SYSF_TB(148).PARA4 = "1"
        Else
            M_SYSF_TB(148).PARA4 = "0"
        End If
        '-------------------------------------------------------end


        ''# 精算レポート(8)売掛金集計###################################################################################
        If chkREPO8URIKAKE.Checked = True Then
            M_SYSF_TB(141).PARA1 = "1"
        Else
            M_SYSF_TB(141).PARA1 = "0"
        End If


        ''# 精算レポート(9)###################################################################################
        If chkREPO9.Checked = True Then
            M_SYSF_TB(149).PARA1 = "1"
        Else
            M_SYSF_TB(149).PARA1 = "0"
        End If

        M_SYSF_TB(113).PARA1 = cmbSIWAKE.Text
        M_SYSF_TB(113).PARA2 = txtSHIWAKE2.Text
        M_SYSF_TB(113).PARA3 = txtSHIWAKE3.Text
        M_SYSF_TB(113).PARA4 = txtSHIWAKE4.Text

        ' s starts at -1 and is incremented before each copy, so the twelve records land in
        ' W_SYSF_TB slots 0 to 11. To add a record, add another increment and copy before
        ' W_SYSF_CNT is set.
        Dim s As Integer = -1

        s += 1
        ' The copies are taken only after every PARA field above has been written, so each
        ' W_SYSF_TB entry carries the values just edited.
        W_SYSF_TB(s) = M_SYSF_TB(113)                                ' 仕訳　連携

        s += 1
        W_SYSF_TB(s) = M_SYSF_TB(139)                               ' 精算データ
        s += 1
        W_SYSF_TB(s) = M_SYSF_TB(140)                               ' 精算データ
        s += 1
        W_SYSF_TB(s) = M_SYSF_TB(141)                               ' 精算データ
        s += 1
        W_SYSF_TB(s) = M_SYSF_TB(142)                               ' 精算データ
        s += 1
        W_SYSF_TB(s) = M_SYSF_TB(143)                               ' 精算データ
        s += 1
        W_SYSF_TB(s) = M_SYSF_TB(144)                               ' 精算データ
        s += 1
        W_SYSF_TB(s) = M_SYSF_TB(145)                               ' 精算データ
        s += 1
        W_SYSF_TB(s) = M_SYSF_TB(146)                               ' 精算データ

        s += 1
        W_SYSF_TB(s) = M_SYSF_TB(147)                               ' 精算データ

        s += 1
        W_SYSF_TB(s) = M_SYSF_TB(148)                               ' 精算データ

        s += 1
        W_SYSF_TB(s) = M_SYSF_TB(149)                               ' 精算データ

        ' With twelve copies s ends at 11, so the count becomes 12. It is set before M_SYSF_UPD is
        ' called.
        W_SYSF_CNT = s + 1
        ' Called only after W_SYSF_TB and W_SYSF_CNT are filled for this batch.
        M_SYSF_UPD()

        ' Runs after M_SYSF_UPD, with the fixed key "updsysf".
        Call M_MSTUPD_UPD("updsysf")

        ' Closing here runs ME_FormClosing, which restores SYS_FORM_NAME.
        Me.Close()

    End Sub

    '//2019/10/07-------------------------------START
    Private Sub chkREPO1_CheckedChanged(sender As Object, e As EventArgs) Handles chkREPO1.CheckedChanged
        ' Captions on chkREPO1 and the other plain on/off boxes read "する" when checked and "しない"
        ' when unchecked, matching the captions set at load.
        If chkREPO1.Checked = True Then
            chkREPO1.Text = "する"
        Else
            chkREPO1.Text = "しない"
        End If
    End Sub

    Private Sub chkREPO2_CheckedChanged(sender As Object, e As EventArgs) Handles chkREPO2.CheckedChanged
        If chkREPO2.Checked = True Then
            chkREPO2.Text = "する"
        Else
            chkREPO2.Text = "しない"
        End If
    End Sub

    Private Sub chkREPO2Z_CheckedChanged(sender As Object, e As EventArgs) Handles chkREPO2Z.CheckedChanged
        If chkREPO2Z.Checked = True Then
            chkREPO2Z.Text = "含む"
        Else
            chkREPO2Z.Text = "含まない"
        End If
    End Sub

    Private Sub chkREPO2B_CheckedChanged(sender As Object, e As EventArgs) Handles chkREPO2B.CheckedChanged
        ' The caption logic for chkREPO2B is the reverse of the TKBN boxes: checked shows "分けない"
        ' and unchecked shows "分ける". The stored flag is still "1" when checked.
        If chkREPO2B.Checked = True Then
            chkREPO2B.Text = "分けない"
        Else
            chkREPO2B.Text = "分ける"
        End If
    End Sub
    Private Sub chkREPO2K_CheckedChanged(sender As Object, e As EventArgs) Handles chkREPO2K.CheckedChanged
        ' The caption names what gets counted: "調剤件数を集計" when checked and "売上件数を集計" when
        ' unchecked. The value saved to record 142 PARA4 is still "1" or "0".
        If chkREPO2K.Checked = True Then
            chkREPO2K.Text = "調剤件数を集計"
        Else
            chkREPO2K.Text = "売上件数を集計"
        End If
    End Sub
    Private Sub chkREPO3_CheckedChanged(sender As Object, e As EventArgs) Handles chkREPO3.CheckedChanged
        If chkREPO3.Checked = True Then
            chkREPO3.Text = "する"
        Else
            chkREPO3.Text = "しない"
        End If
    End Sub

    Private Sub chkREPO3Z_CheckedChanged(sender As Object, e As EventArgs) Handles chkREPO3Z.CheckedChanged
        If chkREPO3Z.Checked = True Then
            chkREPO3Z.Text = "含む"
        Else
            chkREPO3Z.Text = "含まない"
        End If
    End Sub

    Private Sub chkREPO4_CheckedChanged(sender As Object, e As EventArgs) Handles chkREPO4.CheckedChanged
        If chkREPO4.Checked = True Then
            chkREPO4.Text = "する"
        Else
            chkREPO4.Text = "しない"
        End If
    End Sub

    Private Sub chkREPO5_CheckedChanged(sender As Object, e As EventArgs) Handles chkREPO5.CheckedChanged
        If chkREPO5.Checked = True Then
            chkREPO5.Text = "する"
        Else
            chkREPO5.Text = "しない"
        End If
    End Sub

    Private Sub chkREPO6_CheckedChanged(sender As Object, e As EventArgs) Handles chkREPO6.CheckedChanged
        If chkREPO6.Checked = True Then
            chkREPO6.Text = "する"
        Else
            chkREPO6.Text = "しない"
        End If
    End Sub

    Private Sub chkREPO7_CheckedChanged(sender As Object, e As EventArgs) Handles chkREPO7.CheckedChanged
        If chkREPO7.Checked = True Then
            chkREPO7.Text = "する"
        Else
            chkREPO7.Text = "しない"
        End If
    End Sub

    Private Sub chkREPO8_CheckedChanged(sender As Object, e As EventArgs) Handles chkREPO8.CheckedChanged
        If chkREPO8.Checked = True Then
            chkREPO8.Text = "する"
        Else
            chkREPO8.Text = "しない"
        End If
    End Sub

    Private Sub chkREPO9_CheckedChanged(sender As Object, e As EventArgs) Handles chkREPO9.CheckedChanged
        If chkREPO9.Checked = True Then
            chkREPO9.Text = "する"
        Else
            chkREPO9.Text = "しない"
        End If
    End Sub

    Private Sub chkEPO1TKBN1_CheckedChanged(sender As Object, e As EventArgs) Handles chkREPO1TKBN1.CheckedChanged
        ' The Handles clause, not the method name, ties this method to chkREPO1TKBN1. The same
        ' holds for the next three handlers, each of which is tied to the TKBN box with the same
        ' number.
        If chkREPO1TKBN1.Checked = True Then
            chkREPO1TKBN1.Text = "分ける"
        Else
            chkREPO1TKBN1.Text = "分けない"
        End If
    End Sub

    Private Sub chkEPO1TKBN2_CheckedChanged(sender As Object, e As EventArgs) Handles chkREPO1TKBN2.CheckedChanged
        If chkREPO1TKBN2.Checked = True Then
            chkREPO1TKBN2.Text = "分ける"
        Else
            chkREPO1TKBN2.Text = "分けない"
        End If
    End Sub

    Private Sub chkEPO1TKBN3_CheckedChanged(sender As Object, e As EventArgs) Handles chkREPO1TKBN3.CheckedChanged
        If chkREPO1TKBN3.Checked = True Then
            chkREPO1TKBN3.Text = "分ける"
        Else
            chkREPO1TKBN3.Text = "分けない"
        End If
    End Sub

    Private Sub chkEPO1TKBN4_CheckedChanged(sender As Object, e As EventArgs) Handles chkREPO1TKBN4.CheckedChanged
        If chkREPO1TKBN4.Checked = True Then
            chkREPO1TKBN4.Text = "分ける"
        Else
            chkREPO1TKBN4.Text = "分けない"
        End If
    End Sub
    Private Sub chkREPO8TANPIN_CheckedChanged(sender As Object, e As EventArgs) Handles chkREPO8TANPIN.CheckedChanged
        If chkREPO8TANPIN.Checked = True Then
            chkREPO8TANPIN.Text = "する"
        Else
            chkREPO8TANPIN.Text = "しない"
        End If
    End Sub

    Private Sub chkREPO8ZAIDAKA_CheckedChanged(sender As Object, e As EventArgs) Handles chkREPO8ARIDAKA.CheckedChanged
        ' This method is bound by its Handles clause to chkREPO8ARIDAKA. It updates only that
        ' box's caption and does not touch chkREPO8ARIDAKA2.
        If chkREPO8ARIDAKA.Checked = True Then
            chkREPO8ARIDAKA.Text = "する"
        Else
            chkREPO8ARIDAKA.Text = "しない"
        End If
    End Sub
    Private Sub chkREPO8NYUSYUTSU_CheckedChanged(sender As Object, e As EventArgs) Handles chkREPO8NYUSYUTSU.CheckedChanged
        If chkREPO8NYUSYUTSU.Checked = True Then
            chkREPO8NYUSYUTSU.Text = "する"
        Else
            chkREPO8NYUSYUTSU.Text = "しない"
        End If
    End Sub

    Private Sub chkREPO8URIKAKE_CheckedChanged(sender As Object, e As EventArgs) Handles chkREPO8URIKAKE.CheckedChanged
        If chkREPO8URIKAKE.Checked = True Then
            chkREPO8URIKAKE.Text = "する"
        Else
            chkREPO8URIKAKE.Text = "しない"
        End If
    End Sub

    Private Sub chkREPO8ARIDAKA2_CheckedChanged(sender As Object, e As EventArgs) Handles chkREPO8ARIDAKA2.CheckedChanged
        ' Updates the caption of the second box in the pair. The two boxes can be toggled
        ' independently, and btnUPDATE_Click combines them into record 148 PARA3.
        If chkREPO8ARIDAKA2.Checked = True Then
            chkREPO8ARIDAKA2.Text = "する"
        Else
            chkREPO8ARIDAKA2.Text = "しない"
        End If
    End Sub

    Private Sub cmbSIWAKE_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSIWAKE.SelectedIndexChanged
        ' Index 0 is "連携しない", so choosing it hides Panel6 and any other choice shows it. The
        ' panel's text values stay in the text boxes either way.
        If cmbSIWAKE.SelectedIndex = 0 Then
            Panel6.Visible = False
        Else
            Panel6.Visible = True
        End If
    End Sub
    '//2019/10/07-------------------------------END

End Class
