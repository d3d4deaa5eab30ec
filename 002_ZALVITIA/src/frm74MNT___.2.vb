' Drives an item maintenance screen: on load it registers itself as the active form, applies
' system-setting flags, resets the screen to its empty search state and fills the department,
' category and supplier drop-downs from the shared master tables. Closing undoes the form-name
' swap and reloads the department table. Keyboard shortcuts route to the same click handlers as
' the buttons. The list view is rebuilt from M_ITEM_TB, and SELIDX tracks the highlighted row
' between clears.
Partial Public Class frm74MNT_商品
    Inherits System.Windows.Forms.Form

    Private Sub frm72MNT_分類_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Call TraceOut("【" & Me.Name & "】開始", 0)
            ' The caller's name is kept so FormClosing can restore it, so Load and FormClosing
            ' must stay paired.
            SYS_FORM_NAME_SAV2 = SYS_FORM_NAME                      '呼出し時の表示名称を保存
            SYS_FORM_NAME = Me.Name                                 '表示名称を上書き
            If M_SYSF_TB(15).PARA1 = "1" Then
                Me.TopMost = True
            End If

            Call Gamen_Resize(Me)
            Call DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)
            ' KENSAKU is 1 while the controls are being filled and goes back to 0 at the end,
            ' marking the load phase.
            KENSAKU = 1

            ' Setting 86 picks which of the two sort labels is shown in white.
            If M_SYSF_TB(86).PARA1 = "1" Then
                lblSORT1.ForeColor = Color.White
                lblSORT2.ForeColor = Color.Black
            Else
                lblSORT1.ForeColor = Color.Black
                lblSORT2.ForeColor = Color.White
            End If

            Call GAMEN_CLEAR()
            ' Overrides the Top that GAMEN_CLEAR just copied from btnHYOJI.
            btnJAN_HENKO.Top = 67
            lblKENSU.Text = ""

            cmbBUMON.IntegralHeight = False
            cmbBUMON.MaxDropDownItems = 10
            cmbBUMON.Items.Clear()

            cmbBUMON2.IntegralHeight = False
            cmbBUMON2.MaxDropDownItems = 10
            cmbBUMON2.Items.Clear()
            ' cmbBUMON2 starts with an "all" entry, so its indexes run one ahead of cmbBUMON and
            ' M_BUMN_TB.
            cmbBUMON2.Items.Add("全て")

            If M_BUMN_GETALL("OTC") = True Then
                Dim NN As Integer
                For NN = 0 To M_BUMN_CNT - 1
                    cmbBUMON.Items.Add(M_BUMN_TB(NN).D0010 & " " & M_BUMN_TB(NN).D0030)
                    cmbBUMON2.Items.Add(M_BUMN_TB(NN).D0010 & " " & M_BUMN_TB(NN).D0030)
                Next
            End If

            cmbBUNRUI.IntegralHeight = False
            cmbBUNRUI.MaxDropDownItems = 10
            cmbBUNRUI.Items.Clear()
            ' Both category combos carry one leading entry, so their indexes run one ahead of
            ' M_BRUI_TB.
            cmbBUNRUI.Items.Add("設定しない")

            cmbBUNRUI20.Items.Clear()
            cmbBUNRUI20.Items.Add("全て")

            If M_BRUI_GETALL("") = True Then
                Dim NN As Integer
                For NN = 0 To M_BRUI_CNT - 1
                    cmbBUNRUI.Items.Add(M_BRUI_TB(NN).D0010 & " " & M_BRUI_TB(NN).D0020)
                    cmbBUNRUI20.Items.Add(M_BRUI_TB(NN).D0010 & " " & M_BRUI_TB(NN).D0020)
                Next
            End If

            cmbSHIIRE.Items.Clear()
            cmbSHIIRE.Items.Add("設定しない")

            If M_SIRE_GETALL() = True Then
                For I = 0 To M_SIRE_CNT - 1
                    ' Listing stops at the first supplier whose code is 888, and M_SIRE_CNT is cut
                    ' to that index, so later users of the shared count see only the earlier
                    ' suppliers; e.g. if entry 4 is 888, entries 0–3 are shown and the count
                    ' becomes 4.
                    If M_SIRE_TB(I).D0010 = 888 Then
                        M_SIRE_CNT = I
                        Exit For
                    Else
                        cmbSHIIRE.Items.Add(M_SIRE_TB(I).D0010 & " " & M_SIRE_TB(I).D0020)
                    End If
                Next
            End If

            Me.ActiveControl = txtCODE
            txtCODE.ContextMenu = New ContextMenu     '右クリックメニューを無効にする

            ToolTip1.SetToolTip(Me.txtNAME, "")

            KENSAKU = 0

            ' When a code was passed in through frm74MNT_JAN, the form widens, pre-fills the code
            ' and starts timDIRECT.
            If frm74MNT_JAN <> "" Then
                Me.Width = 780
                txtCODE.Text = frm74MNT_JAN
                timDIRECT.Enabled = True
            End If
        Catch ex As Exception
            Call ERROR_MESSAGE(Me.Name, "frm72MNT_BUMON_Load", ex.Message)
        End Try

    End Sub
    Private Sub ME_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Call TraceOut("【" & Me.Name & "】終了", 0)
        SYS_FORM_NAME = SYS_FORM_NAME_SAV2          '表示名称を戻す
        ' Load filled M_BUMN_TB with the "OTC" argument, and this reloads the shared table with an
        ' empty argument.
        M_BUMN_GETALL("")
    End Sub
    Private Sub frm41ARIDAKA_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' F4 and F9 act only when their buttons are visible, so the shortcuts follow the screen
        ' state, while F12 and keypad plus always call update.
        Select Case e.KeyData
            Case Keys.Escape
                If Panel1.Visible = True Then
                    Call btnCANCEL_Click(sender, e)
                Else
                    Call btnCLOSE_Click(sender, e)
                End If
            Case Keys.F4
                If btnPRINT.Visible = True Then
                    Call btnPRINT_Click(sender, e)
                End If
            Case Keys.F9
                If btnDELETE.Visible = True Then
                    Call btnDELETE_Click(sender, e)
                End If
            Case Keys.F12, Keys.Add
                Call btnUPDATE_Click(sender, e)
        End Select

    End Sub
    Private Sub GAMEN_CLEAR()
        txtCODE.ReadOnly = False
        btnHYOJI.Visible = True
        btnINST_ADD.Visible = True
        btnPRINT.Visible = True
        btnSELFMEDI.Visible = True
        btnCLOSE.Visible = True

        btnIMPORT.Visible = True
        btnEXPORT.Visible = True

        lblCD.Text = ""

        Try
            ' Removes the highlight from the previously selected row, and the Try absorbs an index
            ' that is out of range, e.g. after the list was cleared.
            If SELIDX <> -1 Then
                lvwICHIRAN.Items(SELIDX).BackColor = Color.White
                SELIDX = -1
            End If
        Catch ex As Exception

        End Try

        btnCLOSE.Visible = True                     'コピー登録完了時、btnCLOSEが非表小で登録ボタンも同時に非表示化している為対応

        txtCODE.Text = ""
        txtCODE.Focus()
        lblUPDKBN.Text = ""
        lblUPDKBN.Visible = False
        txtNAME.Text = ""
        btnDELETE.Visible = False
        Panel1.Visible = False
        ' btnJAN_HENKO is hidden and parked on btnHYOJI's position.
        btnJAN_HENKO.Visible = False
        btnJAN_HENKO.Left = btnHYOJI.Left
        btnJAN_HENKO.Top = btnHYOJI.Top

        Call DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)

    End Sub

    Private Sub ICHIRAN_HYOUJI()
        lvwICHIRAN.FullRowSelect = True             '行選択可
        lvwICHIRAN.Items.Clear()

        For I = 0 To M_ITEM_CNT - 1
            Dim CNT As String = ""
            Dim PASO As String = ""
            Dim JAN As String = M_ITEM_TB(I).D0010
            ' Dates are compared as fixed-width yyyyMMdd text, which sorts in date order. A past
            ' D0110 marks the code with "*", and otherwise a space keeps the widths equal.
            If M_ITEM_TB(I).D0110 < Now.ToString("yyyyMMdd") Then
                JAN = JAN & "*"
            Else
                JAN = JAN & " "
            End If
            ' D0090 holds flags by position: e.g. "131" gives the count column "3" and "〇" in the
            ' next column, while a "0" in position 2 leaves the count blank.
            If Mid(M_ITEM_TB(I).D0090, 2, 1) <> "0" Then
                CNT = Mid(M_ITEM_TB(I).D0090, 2, 1)
            End If
            If Mid(M_ITEM_TB(I).D0090, 3, 1) = "1" Then
                PASO = "〇"
            End If

            Dim lvwITM As New ListViewItem(New String() {New String(""), _
                                   New String(JAN), _
                                   New String(M_ITEM_TB(I).D0020), _
                                   New String(M_ITEM_TB(I).D0070.ToString), _
                                    New String(CNT), _
                                     New String(PASO), _
                                   New String("")})
            lvwICHIRAN.Items.Add(lvwITM)
        Next

        ' With "#,#" a count of 0 shows an empty label and 1234 shows 1,234.
        lblKENSU.Text = M_ITEM_CNT.ToString("#,#")

    End Sub


    ''' <summary>
    ''' The lookup goes through MEISAI_HYOJI_SYORI with argument 0.
    ''' </summary>
    Private Sub btnHYOJI_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHYOJI.Click

        '照会処理
        Call MEISAI_HYOJI_SYORI(0)

    End Sub
End Class
