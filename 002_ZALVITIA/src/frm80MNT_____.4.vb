' Writes the edited rows of a paged grid back through update routines chosen by mode, and redraws
' that grid twenty rows at a time. SAVE_DATA walks DSP_DATA_TB up to DSP_DATA_CNT and, depending
' on SEL_MODE, fills M_BUMP, M_BUMN, M_TORI, M_RIYU or slots of M_SYSF_TB before calling the
' matching update routine, then calls M_MSTUPD_UPD("updswak") in every case. DISP_DATA reads
' NOW_PAGE and MAX_PAGE, shows or enables the up/down buttons, copies each row into the label and
' text box arrays, and tints cells LightSalmon where they differ from that mode's default. The
' paging buttons change NOW_PAGE and redraw, and the reset button reloads through SET_DATA using
' the combo box text.
Partial Public Class frm80MNT_仕訳基本
    Inherits System.Windows.Forms.Form

    '画面の項目

    '画面デフォルト値

    'DBデータ


    Private Sub SAVE_DATA()

        ' SEL_MODE decides which record is built from each row. A value matching none of these
        ' cases writes nothing here but still reaches the M_MSTUPD_UPD call at the end.
        Select Case SEL_MODE
            Case "売上"

                For I = 0 To DSP_DATA_CNT - 1

                    ' Rows whose D0010 starts with "1-" are split into two one-character keys for
                    ' M_BUMP. For example, "1-5" gives D0010 "1" and D0020 "5". Mid is 1-based and
                    ' reads only the third character, so "1-12" would also give "1".
                    If Mid(DSP_DATA_TB(I).D0010, 1, 2) = "1-" Then

                        M_BUMP.D0010 = Mid(DSP_DATA_TB(I).D0010, 1, 1)
                        M_BUMP.D0020 = Mid(DSP_DATA_TB(I).D0010, 3, 1)

                        ' A row that matches the default (C empty, D "売上", E empty, F equal to the
                        ' row's D0020) is stored as four empty strings, so a blank stored value
                        ' stands for the default. This is the same test DISP_DATA uses to decide
                        ' which cells get no tint in this mode.
                        If DSP_DATA_TB(I).D0030 = "" And _
                            DSP_DATA_TB(I).D0040 = "売上" And _
                            DSP_DATA_TB(I).D0050 = "" And _
                            DSP_DATA_TB(I).D0060 = DSP_DATA_TB(I).D0020 Then
                            'デフォルト値
                            M_BUMP.D0110 = ""
                            M_BUMP.D0120 = ""
                            M_BUMP.D0130 = ""
                            M_BUMP.D0140 = ""
                        Else
                            M_BUMP.D0110 = DSP_DATA_TB(I).D0030
                            M_BUMP.D0120 = DSP_DATA_TB(I).D0040
                            M_BUMP.D0130 = DSP_DATA_TB(I).D0050
                            M_BUMP.D0140 = DSP_DATA_TB(I).D0060
                        End If

                        If M_BUMP_UPD() = False Then
                        End If

                    Else

                        ' All other rows use the full D0010 as the M_BUMN key. Unlike the 支払/入金/出金
                        ' branches, every row is written, whether it is default or not.
                        M_BUMN.D0010 = DSP_DATA_TB(I).D0010

                        If DSP_DATA_TB(I).D0030 = "" And _
                               DSP_DATA_TB(I).D0040 = "売上" And _
                               DSP_DATA_TB(I).D0050 = "" And _
                               DSP_DATA_TB(I).D0060 = DSP_DATA_TB(I).D0020 Then
                            'デフォルト値
                            M_BUMN.D0110 = ""
                            M_BUMN.D0120 = ""
                            M_BUMN.D0130 = ""
                            M_BUMN.D0140 = ""
                        Else
                            M_BUMN.D0110 = DSP_DATA_TB(I).D0030
                            M_BUMN.D0120 = DSP_DATA_TB(I).D0040
                            M_BUMN.D0130 = DSP_DATA_TB(I).D0050
                            M_BUMN.D0140 = DSP_DATA_TB(I).D0060
                        End If

                        ' M_BUMN is refilled and M_BUMN_UPD2 is called once per row inside the
                        ' loop, so the fields must be set before each call.
                        Call M_BUMN_UPD2()

                    End If
                Next

            Case "支払"

                For I = 0 To DSP_DATA_CNT - 1

                    ' Because D0030 must be "" and D0040 must equal it, this test is true only
                    ' when C, D, E and F are all empty. Such rows are skipped, and no update call
                    ' is made for them.
                    If DSP_DATA_TB(I).D0030 = "" And _
                        DSP_DATA_TB(I).D0040 = DSP_DATA_TB(I).D0030 And _
                        DSP_DATA_TB(I).D0050 = "" And _
                        DSP_DATA_TB(I).D0060 = "" Then
                    Else
                        M_TORI.D0010 = DSP_DATA_TB(I).D0010
                        M_TORI.D0110 = DSP_DATA_TB(I).D0030
                        ' A D value equal to the row's D0020 is saved as empty, so re-entering the
                        ' shown default stores blank. DISP_DATA's Case Else compares against the
                        ' same D0020.
                        If DSP_DATA_TB(I).D0020 = DSP_DATA_TB(I).D0040 Then
                            M_TORI.D0120 = ""
                        Else
                            M_TORI.D0120 = DSP_DATA_TB(I).D0040
                        End If
                        M_TORI.D0130 = DSP_DATA_TB(I).D0050
                        M_TORI.D0140 = DSP_DATA_TB(I).D0060

                        Call M_TORI_UP2()
                    End If

                Next

            Case "入金"

                For I = 0 To DSP_DATA_CNT - 1

                    If DSP_DATA_TB(I).D0030 = "" And _
                        DSP_DATA_TB(I).D0040 = DSP_DATA_TB(I).D0030 And _
                        DSP_DATA_TB(I).D0050 = "" And _
                        DSP_DATA_TB(I).D0060 = "" Then
                    Else
                        ' 入金 rows go into M_RIYU with D0010 fixed to "3" and the row key in D0020.
                        ' The 出金 branch uses the same layout with "4", so the two modes share
                        ' M_RIYU and are told apart only by that first field.
                        M_RIYU.D0010 = "3"
                        M_RIYU.D0020 = DSP_DATA_TB(I).D0010
                        M_RIYU.D0070 = DSP_DATA_TB(I).D0030
                        If DSP_DATA_TB(I).D0020 = DSP_DATA_TB(I).D0040 Then
                            M_RIYU.D0080 = ""
                        Else
                            M_RIYU.D0080 = DSP_DATA_TB(I).D0040
                        End If
                        M_RIYU.D0090 = DSP_DATA_TB(I).D0050
                        M_RIYU.D0100 = DSP_DATA_TB(I).D0060

                        Call M_RIYU_UP2()
                    End If

                Next

            Case "出金"

                For I = 0 To DSP_DATA_CNT - 1

                    If DSP_DATA_TB(I).D0030 = "" And _
                        DSP_DATA_TB(I).D0040 = DSP_DATA_TB(I).D0030 And _
                        DSP_DATA_TB(I).D0050 = "" And _
                        DSP_DATA_TB(I).D0060 = "" Then
                    Else
                        ' This branch matches the 入金 branch above except for the fixed D0010
                        ' value.
                        M_RIYU.D0010 = "4"
                        M_RIYU.D0020 = DSP_DATA_TB(I).D0010
                        M_RIYU.D0070 = DSP_DATA_TB(I).D0030
                        If DSP_DATA_TB(I).D0020 = DSP_DATA_TB(I).D0040 Then
                            M_RIYU.D0080 = ""
                        Else
                            M_RIYU.D0080 = DSP_DATA_TB(I).D0040
                        End If
                        M_RIYU.D0090 = DSP_DATA_TB(I).D0050
                        M_RIYU.D0100 = DSP_DATA_TB(I).D0060

                        Call M_RIYU_UP2()
                    End If
                Next

            ' Only rows 0, 6, 7 and 8 are saved, in that order, into M_SYSF_TB slots 191 to 194.
            ' DSP_DATA_TB must therefore hold at least nine rows. These are the same row indices
            ' that DISP_DATA checks for an expected D value.
            Case "現金在高"

                M_SYSF_TB(191).PARA1 = DSP_DATA_TB(0).D0030
                M_SYSF_TB(191).PARA2 = DSP_DATA_TB(0).D0040
                M_SYSF_TB(191).PARA3 = DSP_DATA_TB(0).D0050
                M_SYSF_TB(191).PARA4 = DSP_DATA_TB(0).D0060
                M_SYSF_TB(192).PARA1 = DSP_DATA_TB(6).D0030
                M_SYSF_TB(192).PARA2 = DSP_DATA_TB(6).D0040
                M_SYSF_TB(192).PARA3 = DSP_DATA_TB(6).D0050
                M_SYSF_TB(192).PARA4 = DSP_DATA_TB(6).D0060
                M_SYSF_TB(193).PARA1 = DSP_DATA_TB(7).D0030
                M_SYSF_TB(193).PARA2 = DSP_DATA_TB(7).D0040
                M_SYSF_TB(193).PARA3 = DSP_DATA_TB(7).D0050
                M_SYSF_TB(193).PARA4 = DSP_DATA_TB(7).D0060
                M_SYSF_TB(194).PARA1 = DSP_DATA_TB(8).D0030
                M_SYSF_TB(194).PARA2 = DSP_DATA_TB(8).D0040
                M_SYSF_TB(194).PARA3 = DSP_DATA_TB(8).D0050
                M_SYSF_TB(194).PARA4 = DSP_DATA_TB(8).D0060

                ' The four updated slots are handed over in W_SYSF_TB positions 0 to 3, with
                ' W_SYSF_CNT set to 4, before M_SYSF_UPD is called.
                W_SYSF_TB(0) = M_SYSF_TB(191)
                W_SYSF_TB(1) = M_SYSF_TB(192)
                W_SYSF_TB(2) = M_SYSF_TB(193)
                W_SYSF_TB(3) = M_SYSF_TB(194)
                W_SYSF_CNT = 4
                Call M_SYSF_UPD()

        End Select

        ' This runs after whichever branch ran, including when SEL_MODE matched no case.
        Call M_MSTUPD_UPD("updswak")

    End Sub

    ''' <summary>
    ''' Redraws the current page. Call it after any change to NOW_PAGE, DSP_DATA_TB or SEL_MODE.
    ''' </summary>
    Private Sub DISP_DATA()

        ' NOW_PAGE is 1-based. With a single page both buttons are hidden. Otherwise the up button
        ' is disabled on the first page and the down button on the last, which keeps the click
        ' handlers from stepping outside 1..MAX_PAGE.
        If MAX_PAGE = 1 Then
            btnUP.Visible = False
            btnDOWN.Visible = False
        Else
            btnUP.Visible = True
            btnDOWN.Visible = True

            If NOW_PAGE = 1 Then
                btnUP.Enabled = False
                btnDOWN.Enabled = True
            ElseIf NOW_PAGE = MAX_PAGE Then
                btnUP.Enabled = True
                btnDOWN.Enabled = False
            Else
                btnUP.Enabled = True
                btnDOWN.Enabled = True
            End If
        End If

        Dim WK_DSP_CNT As Integer

        For CNT = 0 To 19

            ' Maps a screen row to a data row. For example, on page 3 the sixth row (CNT 5) shows
            ' DSP_DATA_TB(45).
            WK_DSP_CNT = ((NOW_PAGE - 1) * 20) + CNT

            ' Screen rows past DSP_DATA_CNT are hidden. With 45 rows, page 3 shows 5 rows and
            ' hides the other 15.
            If WK_DSP_CNT < DSP_DATA_CNT Then

                lblFLD_A(CNT).Visible = True
                lblFLD_B(CNT).Visible = True
                txtFLD_C(CNT).Visible = True
                txtFLD_D(CNT).Visible = True
                txtFLD_E(CNT).Visible = True
                txtFLD_F(CNT).Visible = True
                lblFLD_A(CNT).Text = DSP_DATA_TB(WK_DSP_CNT).D0010
                lblFLD_B(CNT).Text = DSP_DATA_TB(WK_DSP_CNT).D0020
                txtFLD_C(CNT).Text = DSP_DATA_TB(WK_DSP_CNT).D0030
                txtFLD_D(CNT).Text = DSP_DATA_TB(WK_DSP_CNT).D0040
                txtFLD_E(CNT).Text = DSP_DATA_TB(WK_DSP_CNT).D0050
                txtFLD_F(CNT).Text = DSP_DATA_TB(WK_DSP_CNT).D0060

                ' Each visible row is reset to editable and white first, because the same controls
                ' are reused across pages. Without this, a grey read-only state from another page
                ' would carry over.
                txtFLD_C(CNT).ReadOnly = False
                txtFLD_D(CNT).ReadOnly = False
                txtFLD_E(CNT).ReadOnly = False
                txtFLD_F(CNT).ReadOnly = False
                txtFLD_C(CNT).BackColor = Color.White
                txtFLD_D(CNT).BackColor = Color.White
                txtFLD_E(CNT).BackColor = Color.White
                txtFLD_F(CNT).BackColor = Color.White

                Select Case SEL_MODE

                    ' LightSalmon marks cells that differ from the values SAVE_DATA treats as
                    ' default (C empty, D "売上", E empty, F equal to D0020).
                    Case "売上"

                        If DSP_DATA_TB(WK_DSP_CNT).D0030 <> "" Then
                            txtFLD_C(CNT).BackColor = Color.LightSalmon
                        End If

                        If DSP_DATA_TB(WK_DSP_CNT).D0040 <> "売上" Then
                            txtFLD_D(CNT).BackColor = Color.LightSalmon
                        End If

                        If DSP_DATA_TB(WK_DSP_CNT).D0050 <> "" Then
                            txtFLD_E(CNT).BackColor = Color.LightSalmon
                        End If

                        If DSP_DATA_TB(WK_DSP_CNT).D0060 <> DSP_DATA_TB(WK_DSP_CNT).D0020 Then
                            txtFLD_F(CNT).BackColor = Color.LightSalmon
                        End If

                    Case "現金在高"

                        ' Only rows with INKBN "1" are editable and checked. All other rows are
                        ' locked read-only and shown in LightGray.
                        If DSP_DATA_TB(WK_DSP_CNT).INKBN = "1" Then
                            If DSP_DATA_TB(WK_DSP_CNT).D0030 <> "" Then
                                txtFLD_C(CNT).BackColor = Color.LightSalmon
                            End If

                            ' The expected D depends on the absolute row index WK_DSP_CNT, not on
                            ' the screen position: rows 0 and 8 expect "小口現金", row 6 "現金過不足" and
                            ' row 7 "普通預金". Other indices get no D check.
                            Select Case WK_DSP_CNT
                                Case 0
                                    If DSP_DATA_TB(WK_DSP_CNT).D0040 <> "小口現金" Then
                                        txtFLD_D(CNT).BackColor = Color.LightSalmon
                                    End If
                                Case 6
                                    If DSP_DATA_TB(WK_DSP_CNT).D0040 <> "現金過不足" Then
                                        txtFLD_D(CNT).BackColor = Color.LightSalmon
                                    End If
                                Case 7
                                    If DSP_DATA_TB(WK_DSP_CNT).D0040 <> "普通預金" Then
                                        txtFLD_D(CNT).BackColor = Color.LightSalmon
                                    End If
                                Case 8
                                    If DSP_DATA_TB(WK_DSP_CNT).D0040 <> "小口現金" Then
                                        txtFLD_D(CNT).BackColor = Color.LightSalmon
                                    End If
                            End Select

                            If DSP_DATA_TB(WK_DSP_CNT).D0050 <> "" Then
                                txtFLD_E(CNT).BackColor = Color.LightSalmon
                            End If

                            If DSP_DATA_TB(WK_DSP_CNT).D0060 <> "" Then
                                txtFLD_F(CNT).BackColor = Color.LightSalmon
                            End If
                        Else
                            txtFLD_C(CNT).ReadOnly = True
                            txtFLD_D(CNT).ReadOnly = True
                            txtFLD_E(CNT).ReadOnly = True
                            txtFLD_F(CNT).ReadOnly = True
                            txtFLD_C(CNT).BackColor = Color.LightGray
                            txtFLD_D(CNT).BackColor = Color.LightGray
                            txtFLD_E(CNT).BackColor = Color.LightGray
                            txtFLD_F(CNT).BackColor = Color.LightGray
                        End If
                    ' For the remaining modes, the default is C, E and F empty and D equal to
                    ' D0020. This matches the skip and blanking rules in SAVE_DATA's 支払, 入金 and 出金
                    ' branches.
                    Case Else
                        txtFLD_C(CNT).ReadOnly = False
                        txtFLD_D(CNT).ReadOnly = False
                        txtFLD_E(CNT).ReadOnly = False
                        txtFLD_F(CNT).ReadOnly = False
                        txtFLD_C(CNT).BackColor = Color.White
                        txtFLD_D(CNT).BackColor = Color.White
                        txtFLD_E(CNT).BackColor = Color.White
                        txtFLD_F(CNT).BackColor = Color.White
                        If DSP_DATA_TB(WK_DSP_CNT).D0030 <> "" Then
                            txtFLD_C(CNT).BackColor = Color.LightSalmon
                        End If

                        If DSP_DATA_TB(WK_DSP_CNT).D0040 <> DSP_DATA_TB(WK_DSP_CNT).D0020 Then
                            txtFLD_D(CNT).BackColor = Color.LightSalmon
                        End If

                        If DSP_DATA_TB(WK_DSP_CNT).D0050 <> "" Then
                            txtFLD_E(CNT).BackColor = Color.LightSalmon
                        End If

                        If DSP_DATA_TB(WK_DSP_CNT).D0060 <> "" Then
                            txtFLD_F(CNT).BackColor = Color.LightSalmon
                        End If
                End Select


            Else

                ' All six controls of an unused screen row are hidden, so stale text from a
                ' previous page is never shown.
                lblFLD_A(CNT).Visible = False
                lblFLD_B(CNT).Visible = False
                txtFLD_C(CNT).Visible = False
                txtFLD_D(CNT).Visible = False
                txtFLD_E(CNT).Visible = False
                txtFLD_F(CNT).Visible = False

            End If

        Next


    End Sub

    ''' <summary>
    ''' NOW_PAGE is changed without a range check. This depends on DISP_DATA disabling the button on
    ''' the last page.
    ''' </summary>
    Private Sub btnDOWN_Click(sender As Object, e As EventArgs) Handles btnDOWN.Click

        NOW_PAGE = NOW_PAGE + 1
        Call DISP_DATA()

    End Sub

    ''' <summary>
    ''' As with the down button, the lower bound depends on DISP_DATA disabling this button on page
    ''' 1.
    ''' </summary>
    Private Sub btnUP_Click(sender As Object, e As EventArgs) Handles btnUP.Click

        NOW_PAGE = NOW_PAGE - 1
        Call DISP_DATA()

    End Sub

    ''' <summary>
    ''' Reloads the grid for the selected category, passing "RESET" as the second argument to
    ''' SET_DATA.
    ''' </summary>
    Private Sub btnRESET_Click(sender As Object, e As EventArgs) Handles btnRESET.Click
        Call SET_DATA(cmbKUBUN.Text, "RESET")
    End Sub

    ''' <summary>
    ''' Opens help with the form title and the fixed topic key "H10_13".
    ''' </summary>
    Private Sub picHELP_Click(sender As Object, e As EventArgs) Handles picHELP.Click
        Call HELP_GAMEN(lblTITLE.Text, "H10_13")
    End Sub
End Class
