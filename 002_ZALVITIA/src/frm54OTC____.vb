''' <summary>
''' Shows stock rows for the entry picked in cmbTENPO and lets the user filter them by supplier,
''' department, JAN code and a date range, then print them in one of three layouts. Picking a
''' cmbTENPO entry fills the month list from system entry 83 and sets the current-term range. The
''' term buttons and cmbNENGETSU write strSDATE and strEDATE, and ZAIKO_HYOUJI reloads D_TZAI_TB
''' through GENZAI_ZAIKO_GET using those dates together with intSIIRE and intBUMON. ZAIKO_HYOUJI
''' also stores each row's HATEN and HACHU in D_TZAI_TB, and the row colouring and all three print
''' routines read those values back. Setting intSTART to 1 stops the supplier and department
''' handlers from reloading while code changes their combos.
''' </summary>
Public Class frm54OTC在庫一覧
    ''' <summary>
    ''' Set to 1 while code fills or resets the filter combos, so cmbSHIIRE and cmbBUMON change
    ''' events return without reloading, and 0 otherwise.
    ''' </summary>
    Dim intSTART As Integer
    ''' <summary>
    ''' Range start as a yyyyMMdd string. It is set by the term buttons and cmbNENGETSU, passed to
    ''' GENZAI_ZAIKO_GET, and turned back into yyyy/MM/dd for the history query.
    ''' </summary>
    Dim strSDATE As String
    ''' <summary>
    ''' Range end as a yyyyMMdd string. btnREPORT1_Click also prints it as the tally date.
    ''' </summary>
    Dim strEDATE As String
    Dim strTDATE As String
    ''' <summary>
    ''' Supplier code used as the filter, where 0 stands for the all entry at combo index 0.
    ''' </summary>
    Dim intSIIRE As Integer
    ''' <summary>
    ''' Department code used as the filter, where 0 stands for the all entry at combo index 0.
    ''' </summary>
    Dim intBUMON As Integer
    ''' <summary>
    ''' Index of the list row currently shown in pink, or -1 when no row is selected. ZAIKO_HYOUJI
    ''' resets it because it rebuilds every row.
    ''' </summary>
    Dim intSELGOU As Integer = -1
    ''' <summary>
    ''' Number of month-end entries in cmbNENGETSU. picSEL3_OFF_Click uses it to select the latest
    ''' one.
    ''' </summary>
    Dim NENIDX As Integer

    ''' <summary>
    ''' Fills the three combos while intSTART is 1, so setting their SelectedIndex does not reload
    ''' anything. No data loads until the user picks a cmbTENPO entry.
    ''' </summary>
    Private Sub frm54OTC在庫一覧_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        intSTART = 1
        cmbTENPO.Items.Clear()
        If (M_TENP_GETALL(0)) Then
            For intWK As Integer = 0 To M_TENP_CNT - 1
                cmbTENPO.Items.Add(M_TENP_TB(intWK).D0010 & " " & M_TENP_TB(intWK).D0020)
            Next intWK
        End If
        ' Leaves cmbTENPO unselected, so cmbTENPO_SelectedIndexChanged runs only when the user
        ' chooses an entry.
        cmbTENPO.SelectedIndex = -1

        cmbSHIIRE.Items.Clear()
        ' The all entry sits at index 0, and the change handler turns index 0 into code 0.
        cmbSHIIRE.Items.Add("全て")
        If (M_SIRE_GETALL()) Then
            For intWK As Integer = 0 To M_SIRE_CNT - 1
                ' Supplier codes 888 and 999 are left out of the filter list. The change handler
                ' reads the code from the start of the selected entry's text.
                If M_SIRE_TB(intWK).D0010 <> 888 And M_SIRE_TB(intWK).D0010 <> 999 Then
                    cmbSHIIRE.Items.Add(M_SIRE_TB(intWK).D0010 & " " & M_SIRE_TB(intWK).D0020)
                End If
            Next intWK
        End If
        cmbSHIIRE.SelectedIndex = 0
        intSIIRE = 0

        cmbBUMON.Items.Clear()
        cmbBUMON.Items.Add("全て")
        If M_BUMN_GETALL("OTC") Then
            For intWK As Integer = 0 To M_BUMN_CNT - 1
                ' Department code 999 is left out of the filter list. The change handler reads the
                ' code from the start of the selected entry's text.
                If M_BUMN_TB(intWK).D0010 <> 999 Then
                    cmbBUMON.Items.Add(M_BUMN_TB(intWK).D0010 & " " & M_BUMN_TB(intWK).D0030)
                End If
            Next intWK
        End If
        cmbBUMON.SelectedIndex = 0
        intBUMON = 0

        ' From here on, changes to the supplier and department combos reload the list.
        intSTART = 0
        txtJANCD.Text = ""
        lblERRMSG.Text = ""
        lblSYUKEI.Visible = False
        pnlRIREKI.Visible = False

    End Sub

    ''' <summary>
    ''' Sets the term labels, rebuilds the month-end list and loads the current-term range.
    ''' btnREPORT1 becomes visible only on this path, which also enables F4.
    ''' </summary>
    Private Sub cmbTENPO_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTENPO.SelectedIndexChanged
        Dim NEN As Date
        Dim SDATE As Date
        Dim EDATE As Date
        Me.ActiveControl = txtJANCD
        ' SYSINI 在庫開始日 00330
        Select Case M_SYSF_TB(83).PARA4
            ' Only PARA4 values "1" and "2" continue. Any other value starts timSTART and returns
            ' without setting a range or loading rows.
            Case "1", "2"
                lblGEN_KISYU.Text = "期首 " & M_SYSF_TB(83).PARA1
                ' Compares the dates as strings. This orders them correctly because both are
                ' zero-padded yyyy/MM/dd, so PARA1 has to be in that format. A start date later
                ' than today is shown as the current date.
                If Now.ToString("yyyy/MM/dd") < M_SYSF_TB(83).PARA1 Then
                    lblGEN_KIMATSU.Text = "現在 " & M_SYSF_TB(83).PARA1
                Else
                    lblGEN_KIMATSU.Text = "現在 " & Now.ToString("yyyy/MM/dd")
                End If
                ' Entry 82 holds the previous term's start in PARA1 and its end in PARA2. A PARA1
                ' that is not a date means no previous term, and picSEL2_OFF_Click checks the same
                ' condition.
                If Not IsDate(M_SYSF_TB(82).PARA1) Then
                    lblZEN_KISYU.Text = "前期データ無し"
                    lblZEN_KIMATSU.Text = ""
                Else
                    lblZEN_KISYU.Text = "期首 " & M_SYSF_TB(82).PARA1
                    lblZEN_KIMATSU.Text = "期末 " & M_SYSF_TB(82).PARA2
                End If

                cmbNENGETSU.Items.Clear()
                NEN = CDate(M_SYSF_TB(83).PARA1)
                NENIDX = 0
                ' Each pass moves NEN on one month and adds the last day of the month before it.
                ' For a start of 2021/04/01 and today 2021/06/15, the list gets 04/30, 05/31 and
                ' 06/30, so the current month's end is included, and NENIDX becomes 3.
                Do While NEN <= Now
                    NEN = DateAdd(DateInterval.Month, 1, NEN)
                    SDATE = CDate(NEN.ToString("yyyy/MM") & "/" & "01")
                    ' The day before the first of NEN's month is the previous month's last day.
                    ' Going through the yyyy/MM/dd string drops any time part, so the value can be
                    ' compared with the start date.
                    EDATE = CDate(DateAdd(DateInterval.Day, -1, SDATE).ToString("yyyy/MM/dd"))
                    ' A start date that is itself a month end, such as 2021/04/30, is not listed
                    ' as a month end of its own.
                    If EDATE = CDate(M_SYSF_TB(83).PARA1) Then
                    Else
                        cmbNENGETSU.Items.Add(EDATE)
                        NENIDX = NENIDX + 1
                    End If
                Loop
            Case Else
                timSTART.Enabled = True
                Exit Sub
        End Select
        btnREPORT1.Visible = True
        ' Clears the suppress flag before the range is set and the list reloads.
        intSTART = 0
        ' Sets the current-term range. picSEL1_OFF_Click reloads only for its own button, so
        ' ZAIKO_HYOUJI follows.
        picSEL1_OFF_Click(sender, e)
        Call ZAIKO_HYOUJI()
    End Sub

    Private Sub cmbSHIIRE_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSHIIRE.SelectedIndexChanged
        ' Skipped while intSTART is 1, which covers Load and btnKENSAKU_Click clearing this combo.
        If intSTART = 1 Then Exit Sub
        If cmbSHIIRE.SelectedIndex = 0 Then
            intSIIRE = 0
        Else
            ' Takes the text before the first space as the code, so an entry of "12 name" gives
            ' 12.
            intSIIRE = CInt(Split(CStr(cmbSHIIRE.SelectedItem), " ")(0))
        End If
        ' Clearing the JAN text means the reload passes an empty JAN code instead of one typed
        ' earlier.
        txtJANCD.Text = ""
        Call ZAIKO_HYOUJI()
    End Sub

    Private Sub cmbBUMON_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbBUMON.SelectedIndexChanged
        ' Skipped while intSTART is 1, as in cmbSHIIRE_SelectedIndexChanged.
        If intSTART = 1 Then Exit Sub
        If cmbBUMON.SelectedIndex = 0 Then
            intBUMON = 0
        Else
            ' Takes the number before the first space of the entry text, for example 5 from "5
            ' name".
            intBUMON = CInt(Split(CStr(cmbBUMON.SelectedItem), " ")(0))
        End If
        txtJANCD.Text = ""
        Call ZAIKO_HYOUJI()
    End Sub
    ''' <summary>
    ''' Reloads D_TZAI_TB through GENZAI_ZAIKO_GET and rebuilds lvwZaikoList from it. intNARABI is
    ''' the sort argument: 0 by default and from lblSORT1, 1 from lblSORT2. HATEN and HACHU are
    ''' written back into D_TZAI_TB, so the prints and the colour restores use values from the last
    ''' reload.
    ''' </summary>
    Private Sub ZAIKO_HYOUJI(Optional ByVal intNARABI As Integer = 0)
        Dim intHACH As Integer
        Dim New_Item As ListViewItem
        Dim strWK As String
        Try
            lblSYUKEI.Visible = True
            pnlRIREKI.Visible = False
            lvwZaikoList.Items.Clear()
            pnlRIREKI.Visible = False
            ' Old row indexes no longer match once the rows are rebuilt.
            intSELGOU = -1
            '1/28在庫条件（期間）で取り込む
            If GENZAI_ZAIKO_GET(strSDATE, strEDATE, intSIIRE, txtJANCD.Text, "", intBUMON, intNARABI, "") Then
                For intWK As Integer = 0 To D_TZAI_CNT - 1
                    strWK = D_TZAI_TB(intWK).M0150

                    ' Shows the supplier code followed by the master name when M_SIRE_GET finds
                    ' it, and the bare code otherwise. A blank code stays blank.
                    If strWK <> "" Then
                        If M_SIRE_GET(D_TZAI_TB(intWK).M0150) Then
                            strWK = strWK & "　" & M_SIRE.D0020
                        End If
                    End If
                    ' HATEN comes from the M0180 string, and an empty string gives 0. A
                    ' non-numeric value throws, the Catch reports it, and the list keeps only the
                    ' rows added up to that point.
                    If D_TZAI_TB(intWK).M0180 = "" Then
                        D_TZAI_TB(intWK).HATEN = 0
                    Else
                        D_TZAI_TB(intWK).HATEN = CInt(D_TZAI_TB(intWK).M0180)
                    End If
                    D_TZAI_TB(intWK).HACHU = 0
                    ' Entry 90 picks the rule. For HATEN 10 and ZAIKO 7, "1" gives HACHU 3 and any
                    ' other value gives 4. For ZAIKO 10, "1" gives 0 and any other value gives 1,
                    ' because the second rule also triggers at equality and adds one.
                    If M_SYSF_TB(90).PARA1 = "1" Then
                        If D_TZAI_TB(intWK).ZAIKO < D_TZAI_TB(intWK).HATEN Then
                            D_TZAI_TB(intWK).HACHU = D_TZAI_TB(intWK).HATEN - D_TZAI_TB(intWK).ZAIKO
                            ' An empty or "0" M0190 is replaced by "1" so that the division below
                            ' never divides by zero. For HACHU 3 and M0190 "2", intHACH is
                            ' Ceiling(1.5) = 2.
                            If D_TZAI_TB(intWK).M0190 = "" Or D_TZAI_TB(intWK).M0190 = "0" Then
                                D_TZAI_TB(intWK).M0190 = "1"
                            End If
                            intHACH = Math.Ceiling(D_TZAI_TB(intWK).HACHU / CInt(D_TZAI_TB(intWK).M0190))
                        End If
                    Else
                        If D_TZAI_TB(intWK).ZAIKO <= D_TZAI_TB(intWK).HATEN Then
                            D_TZAI_TB(intWK).HACHU = D_TZAI_TB(intWK).HATEN - D_TZAI_TB(intWK).ZAIKO + 1
                            If D_TZAI_TB(intWK).M0190 = "" Or D_TZAI_TB(intWK).M0190 = "0" Then
                                D_TZAI_TB(intWK).M0190 = "1"
                            End If
                            intHACH = Math.Ceiling(D_TZAI_TB(intWK).HACHU / CInt(D_TZAI_TB(intWK).M0190))
                        End If
                    End If
                    ' Columns in order: blank, 1-based number, supplier, JAN, M0020, M0070, M0060,
                    ' ZAIKO, HATEN, HACHU. HATEN and HACHU use the "#,#" format, so a zero shows
                    ' as an empty cell instead of 0.
                    New_Item = lvwZaikoList.Items.Add(New ListViewItem({New String(CType("", Char())), New String(CType(CStr(intWK + 1), Char())),
                                                   New String(CType(strWK, Char())),
                                                   New String(CType(D_TZAI_TB(intWK).JANCD, Char())),
                                                   New String(CType(D_TZAI_TB(intWK).M0020, Char())),
                                                   New String(CType((D_TZAI_TB(intWK).M0070).ToString, Char())),
                                                   New String(CType((D_TZAI_TB(intWK).M0060).ToString("#,0"), Char())),
                                                   New String(CType((D_TZAI_TB(intWK).ZAIKO).ToString("#,0"), Char())),
                                                   New String(CType((D_TZAI_TB(intWK).HATEN).ToString("#,#"), Char())),
                                                   New String(CType((D_TZAI_TB(intWK).HACHU).ToString("#,#"), Char()))}))
                    ' The item index equals intWK because the list was cleared and rows are added
                    ' in order. lvwZaikoList_Click and picRIREKI_OFF_Click depend on this match to
                    ' reach D_TZAI_TB.
                    If D_TZAI_TB(intWK).HACHU > 0 Then
                        lvwZaikoList.Items(intWK).BackColor = Color.LawnGreen
                    End If
                Next intWK
            End If
            lblSYUKEI.Visible = False
        Catch ex As Exception
            ' Hides the busy label on failure too, so it does not stay visible.
            lblSYUKEI.Visible = False
            ERROR_MESSAGE(Me.Name, "ZAIKO_HYOUJI", ex.Message)
            Exit Sub
        End Try
    End Sub
    Private Sub frm72MNT_部門_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyData
            Case Keys.Escape    '終了　Escキー
                '2022/02/04　スタート時の処理にて終了不能にするため
                If btnCLOSE.Visible = False Then
                    Exit Sub
                End If
                Call btnCLOSE_Click(sender, e)
            ' F4 works only while btnREPORT1 is visible, which happens after
            ' cmbTENPO_SelectedIndexChanged has loaded data.
            Case Keys.F4    '印刷　F4
                If btnREPORT1.Visible = True Then
                    Call btnREPORT1_Click(sender, e)
                End If
            ' btnREPORT2_Click has no Handles clause, and this key is how it is reached here.
            Case Keys.F5    '発注勧告表　F5
                Call btnREPORT2_Click(sender, e)
        End Select
    End Sub

    ''' <summary>
    ''' Sets the current-term range, from entry 83 PARA1 to today. cmbTENPO_SelectedIndexChanged and
    ''' btnSTART_Click call it with their own sender, and in that case it only sets the range
    ''' without reloading.
    ''' </summary>
    Private Sub picSEL1_OFF_Click(sender As Object, e As EventArgs) Handles picSEL1_OFF.Click
        Try
            lblERRMSG.Text = ""
            picSEL1_ON.Visible = True
            picSEL2_ON.Visible = False
            picSEL3_ON.Visible = False
            cmbNENGETSU.Visible = False
            ' A PARA1 that is not a date throws here, and the Catch below reports it.
            strSDATE = CDate(M_SYSF_TB(83).PARA1).ToString("yyyyMMdd")
            strEDATE = Now.ToString("yyyyMMdd")
            '2021/05/01　前期末から出力するようにした際　2020年4月1日スタートで集計　出力のエラーになるため
            If strEDATE < strSDATE Then
                strEDATE = strSDATE
            End If
            txtJANCD.Text = ""
            pnlRIREKI.Visible = False
            lblSYUKEI.Visible = False
            ' Compares the sender by reference, so only a real click on this picture reloads from
            ' here.
            If sender Is picSEL1_OFF Then Call ZAIKO_HYOUJI()
        Catch ex As Exception
            ERROR_MESSAGE("", "", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Selects the previous term's range from entry 82 and reloads. When there is no previous term,
    ''' it only shows a message and leaves the current range and list unchanged.
    ''' </summary>
    Private Sub picSEL2_OFF_Click(sender As Object, e As EventArgs) Handles picSEL2_OFF.Click
        lblERRMSG.Text = ""
        'SYSINI　仮締め日時対応 00330  1:1日始まり　2:仮締め日翌日始まり
        If Not IsDate(M_SYSF_TB(82).PARA1) Then
            lblERRMSG.Text = "前期データはありません。"
            Exit Sub
        End If
        picSEL1_ON.Visible = False
        picSEL2_ON.Visible = True
        picSEL3_ON.Visible = False
        cmbNENGETSU.Visible = False
        ' Both PARA1 and PARA2 must be dates, or CDate throws. This handler has no Try block.
        strSDATE = CDate(M_SYSF_TB(82).PARA1).ToString("yyyyMMdd")
        strEDATE = CDate(M_SYSF_TB(82).PARA2).ToString("yyyyMMdd")
        txtJANCD.Text = ""
        pnlRIREKI.Visible = False
        Call ZAIKO_HYOUJI()
    End Sub

    ''' <summary>
    ''' Shows cmbNENGETSU and selects its latest month end.
    ''' </summary>
    Private Sub picSEL3_OFF_Click(sender As Object, e As EventArgs) Handles picSEL3_OFF.Click
        lblERRMSG.Text = ""
        picSEL1_ON.Visible = False
        picSEL2_ON.Visible = False
        picSEL3_ON.Visible = True
        cmbNENGETSU.Visible = True
        ' Setting SelectedIndex to the value it already has raises no change event, so the handler
        ' is called directly to force the reload. When NENIDX is 0, the index goes to -1 and
        ' nothing reloads.
        If NENIDX > 0 And cmbNENGETSU.SelectedIndex = NENIDX - 1 Then
            Call cmbNENGETSU_SelectedIndexChanged(sender, e)
        Else
            cmbNENGETSU.SelectedIndex = NENIDX - 1
        End If
        txtJANCD.Focus()
    End Sub

    ''' <summary>
    ''' Range runs from the term start in entry 83 to the month end shown in the combo text.
    ''' </summary>
    Private Sub cmbNENGETSU_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbNENGETSU.SelectedIndexChanged
        strSDATE = CDate(M_SYSF_TB(83).PARA1).ToString("yyyyMMdd")
        strEDATE = CDate(cmbNENGETSU.Text).ToString("yyyyMMdd")
        txtJANCD.Text = ""
        Call ZAIKO_HYOUJI()
    End Sub

    Private Sub btnCLOSE_Click(sender As Object, e As EventArgs) Handles btnCLOSE.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Highlights the clicked row in pink, returns the previously selected row to green or white
    ''' according to its HACHU, copies the row to D_TZAI and opens pnlRIREKI with lvwRIREKI cleared.
    ''' </summary>
    Private Sub lvwZaikoList_Click(sender As Object, e As EventArgs) Handles lvwZaikoList.Click
        Dim strSQLWK As String
        Try
            txtJANCD.Focus()

            If lvwZaikoList.SelectedItems.Count = 0 Then
                Exit Sub
            End If
            '行選択色戻し
            If intSELGOU > -1 Then
                lvwZaikoList.Items(intSELGOU).BackColor = Color.White
                If D_TZAI_TB(intSELGOU).HACHU > 0 Then
                    lvwZaikoList.Items(intSELGOU).BackColor = Color.LawnGreen
                End If
            End If
            ' The list index is also the D_TZAI_TB index, as ZAIKO_HYOUJI builds them one-for-one.
            intSELGOU = lvwZaikoList.SelectedItems(0).Index
            D_TZAI = D_TZAI_TB(intSELGOU)
            lvwZaikoList.Items(intSELGOU).BackColor = Color.LightPink
            Try
                Dim SDATE As String
                Dim EDATE As String
                ' Turns the yyyyMMdd range into yyyy/MM/dd, for example 20210501 into 2021/05/01,
                ' which is the form the query text compares D0010 and D0030 against.
                SDATE = Mid(strSDATE, 1, 4) & "/" & Mid(strSDATE, 5, 2) & "/" & Mid(strSDATE, 7, 2)
                EDATE = Mid(strEDATE, 1, 4) & "/" & Mid(strEDATE, 5, 2) & "/" & Mid(strEDATE, 7, 2)
                strSQLWK = ""
                strSQLWK = strSQLWK & "SELECT D0030,D0040,D0050,D0060 FROM D_ZMEI"
                strSQLWK = strSQLWK & " WHERE D0020 =  '" & D_TZAI.JANCD & "'"
                strSQLWK = strSQLWK & "   AND D0010 =  '" & SDATE & "'"
                strSQLWK = strSQLWK & "   AND D0030 <= '" & EDATE & "'"
                strSQLWK = strSQLWK & " ORDER BY D0030,D0040,D0050"
                lvwRIREKI.Items.Clear()
            Catch ex As Exception
                ERROR_MESSAGE("", "D_TZAI_GET", ex.Message)
            End Try
            pnlRIREKI.Visible = True
            pnlRIREKI.Height = 560
        Catch ex As Exception
            ERROR_MESSAGE(Me.Name, "lvwZaikoList_Click", ex.Message)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Closes the history panel and restores the row colour. It relies on intSELGOU still holding
    ''' the row opened by lvwZaikoList_Click.
    ''' </summary>
    Private Sub picRIREKI_OFF_Click(sender As Object, e As EventArgs) Handles picRIREKI_OFF.Click
        '行選択色戻し
        lvwZaikoList.Items(intSELGOU).BackColor = Color.White
        If D_TZAI_TB(intSELGOU).HACHU > 0 Then
            lvwZaikoList.Items(intSELGOU).BackColor = Color.LawnGreen
        End If
        pnlRIREKI.Visible = False
        ' With no row marked as selected, the next list click does not recolour this row.
        intSELGOU = -1
    End Sub

    ''' <summary>
    ''' Fills the shared SYS_PRINT_* settings and row table from D_TZAI_TB as last loaded, then
    ''' shows frm01BACKFORM modally after setting SYS_BLACKBACK_FORM to the print form's name. The
    ''' printout therefore matches the filters of the last reload.
    ''' </summary>
    Private Sub btnREPORT1_Click(sender As Object, e As EventArgs) Handles btnREPORT1.Click
        Dim Kin As Integer
        Dim Gkin As Integer
        Dim intWK As Integer
        Try
            txtJANCD.Focus()
            SYS_PRINT_TITLE = "在庫一覧表"

            SYS_PRINT_JOKEN = SYS_PRINT_TENMEI & "集計日：" & Mid(strEDATE, 1, 4) & "/" & Mid(strEDATE, 5, 2) & "/" & Mid(strEDATE, 7, 2)
            If cmbSHIIRE.Text <> "全て" Then
                SYS_PRINT_JOKEN = SYS_PRINT_JOKEN & "　　　仕入先：" & cmbSHIIRE.Text
            End If

            SYS_PRINT_PAPER_SIZE = "A4"
            ' When entry 81 PARA2 is "1", the layout is landscape with tax columns. PARA3 "1" then
            ' adds two price columns, giving 12 columns instead of 10. Any other value gives
            ' portrait with a column count of 9.
            If M_SYSF_TB(81).PARA2 = "1" Then
                SYS_PRINT_PAPER_MUKI = "横"
                SYS_PRINT_HEADER = 1
                If M_SYSF_TB(81).PARA3 = "1" Then
                    SYS_PRINT_KOUSU = 12
                Else
                    SYS_PRINT_KOUSU = 10
                End If
                SYS_PRINT_GYOHABA = 5
                SYS_PRINT_GYOMAX = 25
            Else
                SYS_PRINT_PAPER_MUKI = "縦"
                SYS_PRINT_HEADER = 1
                SYS_PRINT_KOUSU = 9
                SYS_PRINT_GYOHABA = 5
                SYS_PRINT_GYOMAX = 40
            End If

            ' ReDim takes upper bounds, so the tables have D_TZAI_CNT + 2 row slots: one for each
            ' item plus the total row.
            ReDim SYS_PRINT_KOUTB(SYS_PRINT_KOUSU)
            ReDim SYS_PRINT_SEIGYO(D_TZAI_CNT + 1)
            ReDim SYS_PRINT_GYOTB(D_TZAI_CNT + 1, SYS_PRINT_KOUSU)
            SYS_PRINT_KOUTB(0).KNAME = "No."
            SYS_PRINT_KOUTB(0).KSIZE = 30
            SYS_PRINT_KOUTB(0).KTYPE = 1
            '2022/01/21
            SYS_PRINT_KOUTB(1).KNAME = "ＪＡＮコード"
            SYS_PRINT_KOUTB(1).KSIZE = 95
            SYS_PRINT_KOUTB(1).KTYPE = 0
            SYS_PRINT_KOUTB(2).KNAME = "商品名"
            SYS_PRINT_KOUTB(2).KSIZE = 250
            SYS_PRINT_KOUTB(2).KTYPE = 0
            SYS_PRINT_KOUTB(3).KNAME = "部門"
            SYS_PRINT_KOUTB(3).KSIZE = 40
            SYS_PRINT_KOUTB(3).KTYPE = 1
            SYS_PRINT_KOUTB(4).KNAME = "在庫数量"
            SYS_PRINT_KOUTB(4).KSIZE = 40
            SYS_PRINT_KOUTB(4).KTYPE = 1
            SYS_PRINT_KOUTB(5).KNAME = "原価単価"
            SYS_PRINT_KOUTB(5).KSIZE = 60
            SYS_PRINT_KOUTB(5).KTYPE = 1
            SYS_PRINT_KOUTB(6).KNAME = "金額"
            SYS_PRINT_KOUTB(6).KSIZE = 60
            SYS_PRINT_KOUTB(6).KTYPE = 1
            If M_SYSF_TB(81).PARA2 = "1" Then
                SYS_PRINT_KOUTB(7).KNAME = "税率"
                SYS_PRINT_KOUTB(7).KSIZE = 30
                SYS_PRINT_KOUTB(7).KTYPE = 1
                SYS_PRINT_KOUTB(8).KNAME = "税額"
                SYS_PRINT_KOUTB(8).KSIZE = 60
                SYS_PRINT_KOUTB(8).KTYPE = 1
                SYS_PRINT_KOUTB(9).KNAME = "税込金額"
                SYS_PRINT_KOUTB(9).KSIZE = 60
                SYS_PRINT_KOUTB(9).KTYPE = 1
                If M_SYSF_TB(81).PARA3 = "1" Then
                    SYS_PRINT_KOUTB(10).KNAME = "売価金額"
                    SYS_PRINT_KOUTB(10).KSIZE = 60
                    SYS_PRINT_KOUTB(10).KTYPE = 1
                    SYS_PRINT_KOUTB(11).KNAME = "定価金額"
                    SYS_PRINT_KOUTB(11).KSIZE = 60
                    SYS_PRINT_KOUTB(11).KTYPE = 1
                End If
            End If
            Dim intIDX As Integer
            ' intIDX starts at 0 by default and advances once per item, so item rows fill slots 0
            ' to D_TZAI_CNT - 1.
            Kin = 0
            Gkin = 0
            For intWK = 0 To D_TZAI_CNT - 1
                Dim strWK As String
                strWK = D_TZAI_TB(intWK).M0150

                If strWK <> "" Then
                    If M_SIRE_GET(D_TZAI_TB(intWK).M0150) Then
                        strWK = strWK & "　" & M_SIRE.D0020
                    End If
                End If
                'ReDim SYS_PRINT_SEIGYO(D_TZAI_CNT) は0行目から印字されるため
                SYS_PRINT_SEIGYO(intIDX) = "L"
                SYS_PRINT_GYOTB(intIDX, 0) = CStr(intWK + 1)
                SYS_PRINT_GYOTB(intIDX, 1) = D_TZAI_TB(intWK).JANCD
                '1/26コメント抑止
                SYS_PRINT_GYOTB(intIDX, 2) = D_TZAI_TB(intWK).M0020
                SYS_PRINT_GYOTB(intIDX, 3) = (D_TZAI_TB(intWK).M0070).ToString
                SYS_PRINT_GYOTB(intIDX, 4) = (D_TZAI_TB(intWK).ZAIKO).ToString("#,0")
                SYS_PRINT_GYOTB(intIDX, 5) = (D_TZAI_TB(intWK).M0060).ToString("#,0")
                ' The line amount is cost times stock, rounded by CInt with banker's rounding. For
                ' example, 150 × 3 = 450.
                Gkin = CInt(D_TZAI_TB(intWK).M0060 * D_TZAI_TB(intWK).ZAIKO)
                SYS_PRINT_GYOTB(intIDX, 6) = (Gkin).ToString("#,0")
                Kin = Kin + Gkin
                If (M_SYSF_TB(81).PARA2 = "1") Then
                    ' Tax is added only when the department is found. With Gkin 450 and a rate of
                    ' 10, tax is 45 and the taxed amount 495, and Kin grows by 495. Kin is an
                    ' Integer, so each addition is rounded.
                    If M_BUMN_GET(D_TZAI_TB(intWK).M0070) Then
                        SYS_PRINT_GYOTB(intIDX, 7) = M_BUMN.D0070 & "%"
                        Dim dblWK As Double = Gkin * M_BUMN.D0070 / 100
                        SYS_PRINT_GYOTB(intIDX, 8) = (dblWK).ToString("#,0")
                        SYS_PRINT_GYOTB(intIDX, 9) = (Gkin + dblWK).ToString("#,0")
                        Kin = Kin + dblWK
                        If (M_SYSF_TB(81).PARA3 = "1") Then
                            SYS_PRINT_GYOTB(intIDX, 10) = (D_TZAI_TB(intWK).M0050).ToString("#,0")
                            SYS_PRINT_GYOTB(intIDX, 11) = (D_TZAI_TB(intWK).M0240).ToString("#,0")
                        End If
                    End If
                End If
                intIDX = intIDX + 1
            Next intWK
            ' The total goes in the slot after the last item, under the amount column of the
            ' active layout: columns 8 and 9 in landscape, 5 and 6 in portrait. In landscape it
            ' includes tax.
            If M_SYSF_TB(81).PARA2 = "1" Then
                SYS_PRINT_GYOTB(intIDX, 8) = "残高合計"
                SYS_PRINT_GYOTB(intIDX, 9) = Kin.ToString("#,0")
            Else
                SYS_PRINT_GYOTB(intIDX, 5) = "残高合計"
                SYS_PRINT_GYOTB(intIDX, 6) = Kin.ToString("#,0")
            End If
            ' The row count is the items plus the total row.
            SYS_PRINT_GYOSU = intIDX + 1

            SYS_BLACKBACK_FORM = "frm59帳票印刷"
            Dim frmFRM_BACK As New frm01BACKFORM
            frmFRM_BACK.ShowDialog()

            Exit Sub
        Catch ex As Exception
            ERROR_MESSAGE(Me.Name, "btnREPORT1_Click", ex.Message)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Prints only rows with HACHU &gt; 0. A supplier header row, marked "H", is inserted whenever
    ''' the supplier code differs from the previous printed row, so grouping follows the order of
    ''' D_TZAI_TB. The header date comes from SYS_EDATE, not from the form's range.
    ''' </summary>
    Private Sub btnREPORT2_Click(sender As Object, e As EventArgs)
        Dim intIDX As Integer
        Dim intWK As Integer
        Dim strSIRE As String
        Try
            txtJANCD.Focus()
            lblERRMSG.Text = ""
            SYS_PRINT_TITLE = "発注勧告表"

            SYS_PRINT_JOKEN = SYS_PRINT_TENMEI & "作成日：" & Mid(SYS_EDATE, 1, 4) & "/" & Mid(SYS_EDATE, 5, 2) & "/" & Mid(SYS_EDATE, 7, 2)
            If cmbSHIIRE.Text <> "全て" Then
                SYS_PRINT_JOKEN = SYS_PRINT_JOKEN & "　　　仕入先：" & cmbSHIIRE.Text
            End If

            SYS_PRINT_PAPER_SIZE = "A4"
            SYS_PRINT_PAPER_MUKI = "縦"
            SYS_PRINT_HEADER = 1
            SYS_PRINT_KOUSU = 8
            SYS_PRINT_GYOHABA = 10
            SYS_PRINT_GYOMAX = 28

            ReDim SYS_PRINT_KOUTB(SYS_PRINT_KOUSU)
            ' An upper bound of D_TZAI_CNT * 2 allows 2n+1 rows, enough even if every item needs
            ' its own header.
            ReDim SYS_PRINT_SEIGYO(D_TZAI_CNT * 2)
            ReDim SYS_PRINT_GYOTB(D_TZAI_CNT * 2, SYS_PRINT_KOUSU)
            SYS_PRINT_KOUTB(0).KNAME = "仕入先"
            SYS_PRINT_KOUTB(0).KSIZE = 35
            SYS_PRINT_KOUTB(0).KTYPE = 1
            SYS_PRINT_KOUTB(1).KNAME = "ＪＡＮコード"
            SYS_PRINT_KOUTB(1).KSIZE = 95
            SYS_PRINT_KOUTB(1).KTYPE = 0
            SYS_PRINT_KOUTB(2).KNAME = "商品名"
            SYS_PRINT_KOUTB(2).KSIZE = 250
            SYS_PRINT_KOUTB(2).KTYPE = 0
            SYS_PRINT_KOUTB(3).KNAME = "部門"
            SYS_PRINT_KOUTB(3).KSIZE = 40
            SYS_PRINT_KOUTB(3).KTYPE = 1
            SYS_PRINT_KOUTB(4).KNAME = "原価単価"
            SYS_PRINT_KOUTB(4).KSIZE = 40
            SYS_PRINT_KOUTB(4).KTYPE = 1
            SYS_PRINT_KOUTB(5).KNAME = "在庫数量"
            SYS_PRINT_KOUTB(5).KSIZE = 40
            SYS_PRINT_KOUTB(5).KTYPE = 1
            SYS_PRINT_KOUTB(6).KNAME = "発注点"
            SYS_PRINT_KOUTB(6).KSIZE = 40
            SYS_PRINT_KOUTB(6).KTYPE = 1
            SYS_PRINT_KOUTB(7).KNAME = "発注数"
            SYS_PRINT_KOUTB(7).KSIZE = 40
            SYS_PRINT_KOUTB(7).KTYPE = 1

            intIDX = 0
            ' This starting value differs from a blank code, so a first row with no supplier still
            ' gets a header.
            strSIRE = "000"
            For intWK = 0 To D_TZAI_CNT - 1
                If D_TZAI_TB(intWK).HACHU > 0 Then
                    If strSIRE <> D_TZAI_TB(intWK).M0150 Then
                        SYS_PRINT_SEIGYO(intIDX) = "H"
                        SYS_PRINT_GYOTB(intIDX, 0) = D_TZAI_TB(intWK).M0150
                        ' A blank code and a code missing from the supplier master each get their
                        ' own header text.
                        If D_TZAI_TB(intWK).M0150 = "" Then
                            SYS_PRINT_GYOTB(intIDX, 1) = "****商品マスタに仕入先設定なし****"
                        Else
                            If M_SIRE_GET(D_TZAI_TB(intWK).M0150) Then
                                SYS_PRINT_GYOTB(intIDX, 1) = M_SIRE.D0020
                            Else
                                SYS_PRINT_GYOTB(intIDX, 1) = "****仕入先マスタ未登録****"
                            End If
                        End If
                        SYS_PRINT_GYOTB(intIDX, 2) = ""
                        SYS_PRINT_GYOTB(intIDX, 3) = ""
                        SYS_PRINT_GYOTB(intIDX, 4) = ""
                        SYS_PRINT_GYOTB(intIDX, 5) = ""
                        SYS_PRINT_GYOTB(intIDX, 6) = ""
                        SYS_PRINT_GYOTB(intIDX, 7) = ""
                        intIDX = intIDX + 1
                        strSIRE = D_TZAI_TB(intWK).M0150
                    End If
                    SYS_PRINT_GYOTB(intIDX, 0) = ""
                    SYS_PRINT_GYOTB(intIDX, 1) = D_TZAI_TB(intWK).JANCD
                    ' The name is always followed by a line break, and a note is appended only
                    ' when M0230 is not empty.
                    If D_TZAI_TB(intWK).M0230 = "" Then
                        SYS_PRINT_GYOTB(intIDX, 2) = D_TZAI_TB(intWK).M0020 & vbNewLine
                    Else
                        SYS_PRINT_GYOTB(intIDX, 2) = D_TZAI_TB(intWK).M0020 & vbNewLine & "【備考】" & D_TZAI_TB(intWK).M0230
                    End If
                    SYS_PRINT_GYOTB(intIDX, 3) = (D_TZAI_TB(intWK).M0070).ToString
                    SYS_PRINT_GYOTB(intIDX, 4) = (D_TZAI_TB(intWK).M0060).ToString("#,0")
                    SYS_PRINT_GYOTB(intIDX, 5) = (D_TZAI_TB(intWK).ZAIKO).ToString("#,0")
                    SYS_PRINT_GYOTB(intIDX, 6) = (D_TZAI_TB(intWK).HATEN).ToString("#,0")
                    SYS_PRINT_GYOTB(intIDX, 7) = (D_TZAI_TB(intWK).HACHU).ToString("#,0")
                    intIDX = intIDX + 1
                End If
            Next intWK
            ' Counts header and detail rows together. When nothing needs ordering, the count is 0
            ' and only a message is shown.
            SYS_PRINT_GYOSU = intIDX
            If SYS_PRINT_GYOSU = 0 Then
                lblERRMSG.Text = "印刷データがありません"
                Exit Sub
            End If

            SYS_BLACKBACK_FORM = "frm59帳票印刷"
            Dim frmFRM_BACK As New frm01BACKFORM
            frmFRM_BACK.ShowDialog()

            Exit Sub
        Catch ex As Exception
            ERROR_MESSAGE(Me.Name, "btnREPORT2_Click", ex.Message)
            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' Prints one line marked "L" for each row with HACHU &gt; 0, giving department, JAN, name,
    ''' note and order quantity, with no supplier headers. The header joins the order date, the
    ''' cmbSHIIRE text padded with 60 spaces and passed through MidB(…, 1, 60), and SYS_PRINT_TENMEI
    ''' from its sixth character on.
    ''' </summary>
    Private Sub btnREPORT3_Click(sender As Object, e As EventArgs)
        Dim intIDX As Integer
        Dim intWK As Integer
        Dim strSIRE As String
        Try
            txtJANCD.Focus()
            lblERRMSG.Text = ""
            SYS_PRINT_TITLE = "商品発注書"

            SYS_PRINT_JOKEN = "発注日：" & Mid(SYS_EDATE, 1, 4) & "/" & Mid(SYS_EDATE, 5, 2) & "/" & Mid(SYS_EDATE, 7, 2)
            '発注先印刷追加
            SYS_PRINT_JOKEN = SYS_PRINT_JOKEN & MidB("　　　発注先：" & cmbSHIIRE.Text & Space(60), 1, 60) & Mid(SYS_PRINT_TENMEI, 6)

            SYS_PRINT_PAPER_SIZE = "A4"
            SYS_PRINT_PAPER_MUKI = "縦"
            SYS_PRINT_HEADER = 1
            SYS_PRINT_KOUSU = 6
            SYS_PRINT_GYOHABA = 10
            SYS_PRINT_GYOMAX = 28

            ReDim SYS_PRINT_KOUTB(SYS_PRINT_KOUSU)
            ReDim SYS_PRINT_SEIGYO(D_TZAI_CNT * 2)
            ' An upper bound of D_TZAI_CNT * 2 gives more than one slot per item, since this
            ' layout uses only one row per item.
            ReDim SYS_PRINT_GYOTB(D_TZAI_CNT * 2, SYS_PRINT_KOUSU)
            SYS_PRINT_KOUTB(0).KNAME = "部門"
            SYS_PRINT_KOUTB(0).KSIZE = 40
            SYS_PRINT_KOUTB(0).KTYPE = 1
            SYS_PRINT_KOUTB(1).KNAME = "ＪＡＮコード"
            SYS_PRINT_KOUTB(1).KSIZE = 95
            SYS_PRINT_KOUTB(1).KTYPE = 0
            SYS_PRINT_KOUTB(2).KNAME = "商品名"
            SYS_PRINT_KOUTB(2).KSIZE = 230
            SYS_PRINT_KOUTB(2).KTYPE = 0
            SYS_PRINT_KOUTB(3).KNAME = "備考"
            SYS_PRINT_KOUTB(3).KSIZE = 230
            SYS_PRINT_KOUTB(3).KTYPE = 0
            SYS_PRINT_KOUTB(4).KNAME = "発注数量"
            SYS_PRINT_KOUTB(4).KSIZE = 40
            SYS_PRINT_KOUTB(4).KTYPE = 1

            intIDX = 0
            strSIRE = "000"
            For intWK = 0 To D_TZAI_CNT - 1
                If D_TZAI_TB(intWK).HACHU > 0 Then
                    If strSIRE <> D_TZAI_TB(intWK).M0150 Then
                        strSIRE = D_TZAI_TB(intWK).M0150
                    End If
                    SYS_PRINT_GYOTB(intIDX, 0) = (D_TZAI_TB(intWK).M0070).ToString
                    SYS_PRINT_GYOTB(intIDX, 1) = D_TZAI_TB(intWK).JANCD
                    SYS_PRINT_GYOTB(intIDX, 2) = D_TZAI_TB(intWK).M0020
                    SYS_PRINT_GYOTB(intIDX, 3) = D_TZAI_TB(intWK).M0230
                    SYS_PRINT_GYOTB(intIDX, 4) = (D_TZAI_TB(intWK).HACHU).ToString("#,0")
                    SYS_PRINT_SEIGYO(intIDX) = "L"
                    intIDX = intIDX + 1
                End If
            Next intWK
            ' Counts printed lines only. When no row has HACHU > 0 it is 0, and only a message is
            ' shown.
            SYS_PRINT_GYOSU = intIDX
            If SYS_PRINT_GYOSU = 0 Then
                lblERRMSG.Text = "印刷データがありません"
                Exit Sub
            End If

            SYS_BLACKBACK_FORM = "frm59帳票印刷"
            Dim frmFRM_BACK As New frm01BACKFORM
            frmFRM_BACK.ShowDialog()

            Exit Sub
        Catch ex As Exception
            ERROR_MESSAGE(Me.Name, "btnREPORT2_Click", ex.Message)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Enter runs the JAN search and marks the key handled, then leaves the text selected so the
    ''' next code can be typed over it. Comma and double quote are handled here, so they never reach
    ''' the text.
    ''' </summary>
    Private Sub txtJANCD_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtJANCD.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
            Call btnKENSAKU_Click(sender, e)
            txtJANCD.Focus()
            txtJANCD.SelectAll()
        ElseIf e.KeyChar = "," Or e.KeyChar = """" Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Searches with the typed JAN text over the current range and department, with supplier reset
    ''' to all. intSTART = 1 stops the SelectedIndex change from running cmbSHIIRE's handler, which
    ''' would clear txtJANCD and reload without the code. The combo is left blank rather than on the
    ''' all entry.
    ''' </summary>
    Private Sub btnKENSAKU_Click(sender As Object, e As EventArgs) Handles btnKENSAKU.Click
        intSTART = 1
        cmbSHIIRE.SelectedIndex = -1
        intSIIRE = 0
        Call ZAIKO_HYOUJI()
        intSTART = 0
        Exit Sub
    End Sub

    ''' <summary>
    ''' Runs ZAIKO_MEISAI_SAKUSEI with the busy label shown, then resets the range to the current
    ''' term. Because btnSTART is the sender, picSEL1_OFF_Click does not reload the list.
    ''' </summary>
    Private Sub btnSTART_Click(sender As Object, e As EventArgs) Handles btnSTART.Click
        lblSYUKEI.Visible = True
        Call ZAIKO_MEISAI_SAKUSEI()
        pnlRIREKI.Visible = False
        Call picSEL1_OFF_Click(sender, e)
        lblSYUKEI.Visible = False
    End Sub

    Private Sub picHELP_Click(sender As Object, e As EventArgs) Handles picHELP.Click

    End Sub

    Private Sub lblSORT1_Click(sender As Object, e As EventArgs) Handles lblSORT1.Click
        ' Reloads with sort argument 0, the same as the default.
        Call ZAIKO_HYOUJI()
    End Sub

    Private Sub lblSORT2_Click(sender As Object, e As EventArgs) Handles lblSORT2.Click
        ' Reloads with sort argument 1, passed to GENZAI_ZAIKO_GET as intNARABI.
        Call ZAIKO_HYOUJI(1)
    End Sub
End Class
