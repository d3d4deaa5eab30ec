' Fills the form's display table DSP_DATA_TB for one of five setting categories chosen by
' strKUBUN, sets the paging counters, and then calls DISP_DATA. Each category loads its source
' with a master fetch (M_BUMN/M_BUMP, M_TORI, M_RIYU) or reads entries of M_SYSF_TB. It copies a
' code and a name into D0010/D0020 and four setting values into D0030–D0060. Stored settings are
' shown only when present and when strRESET is not "RESET"; otherwise per-category defaults are
' filled in. SEL_MODE, DSP_DATA_TB, DSP_DATA_CNT, MAX_PAGE and NOW_PAGE are form-level state, and
' all are set before DISP_DATA is called in every branch.
Option Strict Off
Option Explicit On



Partial Public Class frm80MNT_仕訳基本
    Inherits System.Windows.Forms.Form

    '画面表示用データ

    ''' <summary>
    ''' データセット
    ''' </summary>
    Private Sub SET_DATA(ByVal strKUBUN As String, ByVal strRESET As String)

        '選択モード設定
        SEL_MODE = strKUBUN

        ' Only the five exact labels below are handled. Any other strKUBUN still overwrites
        ' SEL_MODE, but it leaves DSP_DATA_TB and the page counters untouched and does not call
        ' DISP_DATA.
        Select Case SEL_MODE

            ' Sales departments. This is the only category whose row count can exceed one page, so
            ' its page count is computed from the number of rows instead of being fixed.
            Case "売上"

                '売上部門の場合

                Me.lblTBLNAME.Text = "売上部門"

                ' iCNT is the next free slot in DSP_DATA_TB and is shared by the split-row loop
                ' and the department loop, so split rows always come first.
                Dim iCNT As Integer
                iCNT = 0


                'マスタ取込
                If M_BUMN_GETALL("") = True Then

                    ' i is reused by both loops, while j holds the starting index for the
                    ' department loop.
                    Dim i As Integer
                    Dim j As Integer

                    ' j starts at 0, so that without splitting every department from index 0 is
                    ' listed.
                    j = 0

                    ' With this setting at "1", only the first department is split into one row
                    ' per M_BUMP entry. The main loop then starts at 1 so that department is not
                    ' listed again. j becomes 1 only when at least one split row was added.
                    If M_SYSF_TB(113).PARA2 = "1" Then

                        ' The split rows come from the M_BUMP entries of the first department's
                        ' code only. If that fetch fails, iCNT stays 0 and the department loop
                        ' below starts at 0.
                        If M_BUMP_GETALL(M_BUMN_TB(0).D0010) = True Then

                            ' Each M_BUMP entry produces one row, and iCNT grows by one per entry.
                            For i = 0 To M_BUMP_CNT - 1

                                'データ退避
                                ReDim Preserve DSP_DATA_TB(iCNT)

                                '表示データセット
                                DSP_DATA_TB(iCNT).D0010 = M_BUMN_TB(0).D0010 & "-" & M_BUMP_TB(i).D0020
                                ' The row name is the department name with the trimmed 保険種別 text
                                ' of the split code in full-width parentheses. For example,
                                ' department "001" and split code "2" give code "001-2".
                                DSP_DATA_TB(iCNT).D0020 = M_BUMN_TB(0).D0030 & "（" & Trim(保険種別(M_BUMP_TB(i).D0020)) & "）"
                                ' Defaults apply only when all four stored fields are blank. If
                                ' any one of them is filled, all four stored values are used as
                                ' they are, including the blank ones.
                                If M_BUMP_TB(i).D0110 = "" And M_BUMP_TB(i).D0120 = "" And M_BUMP_TB(i).D0130 = "" And M_BUMP_TB(i).D0140 = "" Then
                                    ' Default settings: D0040 is "売上" and D0060 repeats the row
                                    ' name, while D0030 and D0050 are blank.
                                    DSP_DATA_TB(iCNT).D0030 = ""
                                    DSP_DATA_TB(iCNT).D0040 = "売上"
                                    DSP_DATA_TB(iCNT).D0050 = ""
                                    DSP_DATA_TB(iCNT).D0060 = DSP_DATA_TB(iCNT).D0020
                                Else
                                    ' "RESET" discards stored settings and gives exactly the same
                                    ' defaults as the all-blank case. The comparison is an exact,
                                    ' case-sensitive match.
                                    If strRESET = "RESET" Then
                                        DSP_DATA_TB(iCNT).D0030 = ""
                                        DSP_DATA_TB(iCNT).D0040 = "売上"
                                        DSP_DATA_TB(iCNT).D0050 = ""
                                        DSP_DATA_TB(iCNT).D0060 = DSP_DATA_TB(iCNT).D0020
                                    Else
                                        DSP_DATA_TB(iCNT).D0030 = M_BUMP_TB(i).D0110
                                        DSP_DATA_TB(iCNT).D0040 = M_BUMP_TB(i).D0120
                                        DSP_DATA_TB(iCNT).D0050 = M_BUMP_TB(i).D0130
                                        DSP_DATA_TB(iCNT).D0060 = M_BUMP_TB(i).D0140
                                    End If

                                End If
                                ' "1" marks a row that carries settings. The cash case below uses
                                ' "0" for its total rows, which have blank settings.
                                DSP_DATA_TB(iCNT).INKBN = "1"

                                ' Advancing iCNT after each row keeps the next ReDim Preserve one
                                ' element larger, so the upper bound always equals iCNT before the
                                ' increment.
                                iCNT = iCNT + 1

                            Next

                        End If

                        ' iCNT > 0 here means at least one split row was added.
                        If iCNT > 0 Then j = 1

                    End If

                    ' When j is 1, the first department is skipped because its split rows already
                    ' stand in for it. When j is 0, every department is listed.
                    For i = j To M_BUMN_CNT - 1

                        'データ退避
                        ReDim Preserve DSP_DATA_TB(iCNT)

                        '表示データセット
                        DSP_DATA_TB(iCNT).D0010 = M_BUMN_TB(i).D0010
                        ' The name comes from D0030, while D0010 stays as the code.
                        DSP_DATA_TB(iCNT).D0020 = M_BUMN_TB(i).D0030
                        ' This is the same rule as for the split rows: stored values are used only
                        ' when at least one of D0110–D0140 is filled and strRESET is not "RESET".
                        If M_BUMN_TB(i).D0110 = "" And M_BUMN_TB(i).D0120 = "" And M_BUMN_TB(i).D0130 = "" And M_BUMN_TB(i).D0140 = "" Then
                            DSP_DATA_TB(iCNT).D0030 = ""
                            DSP_DATA_TB(iCNT).D0040 = "売上"
                            DSP_DATA_TB(iCNT).D0050 = ""
                            DSP_DATA_TB(iCNT).D0060 = DSP_DATA_TB(iCNT).D0020
                        Else
                            If strRESET = "RESET" Then
                                DSP_DATA_TB(iCNT).D0030 = ""
                                DSP_DATA_TB(iCNT).D0040 = "売上"
                                DSP_DATA_TB(iCNT).D0050 = ""
                                DSP_DATA_TB(iCNT).D0060 = DSP_DATA_TB(iCNT).D0020
                            Else
                                DSP_DATA_TB(iCNT).D0030 = M_BUMN_TB(i).D0110
                                DSP_DATA_TB(iCNT).D0040 = M_BUMN_TB(i).D0120
                                DSP_DATA_TB(iCNT).D0050 = M_BUMN_TB(i).D0130
                                DSP_DATA_TB(iCNT).D0060 = M_BUMN_TB(i).D0140
                            End If

                        End If
                        DSP_DATA_TB(iCNT).INKBN = "1"

                        iCNT = iCNT + 1

                    Next

                End If

                ' If M_BUMN_GETALL fails, iCNT is still 0 here, so the count becomes 0.
                DSP_DATA_CNT = iCNT

                ' Pages hold 20 rows. For example, 45 rows give Ceiling(2.25) = 3 pages, and 0
                ' rows give 0 pages.
                MAX_PAGE = Math.Ceiling(DSP_DATA_CNT / 20)
                NOW_PAGE = 1

                Call DISP_DATA()


            ' Payment methods. Unlike sales, the default D0040 is the method's own name and the
            ' default D0060 is blank.
            Case "支払"

                '支払方法の場合

                Me.lblTBLNAME.Text = "支払方法"

                'マスタ取込
                If M_TORI_GETALL = True Then

                    ' DSP_DATA_CNT is set only when the fetch succeeds. On failure it keeps
                    ' whatever value it held before.
                    DSP_DATA_CNT = M_TORI_CNT
                    ' ReDim allocates M_TORI_CNT+1 elements, but the first ReDim Preserve in the
                    ' loop trims the array to one element, which is then grown by one per row. The
                    ' final upper bound is M_TORI_CNT−1. When the count is 0, the one element from
                    ' this ReDim remains.
                    ReDim DSP_DATA_TB(M_TORI_CNT)

                    Dim i As Integer

                    For i = 0 To M_TORI_CNT - 1
                        'データ退避
                        ReDim Preserve DSP_DATA_TB(i)

                        '表示データセット
                        DSP_DATA_TB(i).D0010 = M_TORI_TB(i).D0010
                        ' Code and name both come straight from M_TORI_TB, D0010 and D0020.
                        DSP_DATA_TB(i).D0020 = M_TORI_TB(i).D0020
                        ' Defaults apply only when all of D0110–D0140 are blank.
                        If M_TORI_TB(i).D0110 = "" And M_TORI_TB(i).D0120 = "" And M_TORI_TB(i).D0130 = "" And M_TORI_TB(i).D0140 = "" Then
                            DSP_DATA_TB(i).D0030 = ""
                            DSP_DATA_TB(i).D0040 = M_TORI_TB(i).D0020
                            DSP_DATA_TB(i).D0050 = ""
                            DSP_DATA_TB(i).D0060 = ""
                        Else
                            ' "RESET" gives the same defaults as the all-blank case.
                            If strRESET = "RESET" Then
                                DSP_DATA_TB(i).D0030 = ""
                                DSP_DATA_TB(i).D0040 = M_TORI_TB(i).D0020
                                DSP_DATA_TB(i).D0050 = ""
                                DSP_DATA_TB(i).D0060 = ""
                            Else
                                DSP_DATA_TB(i).D0030 = M_TORI_TB(i).D0110
                                ' Within stored settings, a blank D0120 still falls back to the
                                ' method name, so D0040 is never left blank by this branch. The
                                ' other three fields are copied even when blank.
                                If M_TORI_TB(i).D0120 = "" Then
                                    DSP_DATA_TB(i).D0040 = M_TORI_TB(i).D0020
                                Else
                                    DSP_DATA_TB(i).D0040 = M_TORI_TB(i).D0120
                                End If
                                DSP_DATA_TB(i).D0050 = M_TORI_TB(i).D0130
                                DSP_DATA_TB(i).D0060 = M_TORI_TB(i).D0140
                            End If

                        End If
                        ' Every payment row carries settings.
                        DSP_DATA_TB(i).INKBN = "1"

                    Next

                End If

                ' The page count is fixed at 1 whatever M_TORI_CNT is.
                MAX_PAGE = 1
                NOW_PAGE = 1

                Call DISP_DATA()

            ' Deposit reasons. The first argument "3" selects which reason set M_RIYU_GETALL loads
            ' into M_RIYU_TB.
            Case "入金"

                '入金理由の場合

                Me.lblTBLNAME.Text = "入金理由"

                'マスタ取込
                If M_RIYU_GETALL("3", "") = True Then

                    ' As with payments, the count is updated only when the fetch succeeds.
                    DSP_DATA_CNT = M_RIYU_CNT
                    ReDim DSP_DATA_TB(M_RIYU_CNT)

                    Dim i As Integer

                    For i = 0 To M_RIYU_CNT - 1
                        'データ退避
                        ReDim Preserve DSP_DATA_TB(i)

                        '表示データセット
                        DSP_DATA_TB(i).D0010 = M_RIYU_TB(i).D0020
                        ' The code comes from D0020 and the name from D0030. The four settings
                        ' come from D0070–D0100 rather than D0110–D0140.
                        DSP_DATA_TB(i).D0020 = M_RIYU_TB(i).D0030
                        ' Defaults apply only when all four of D0070–D0100 are blank. The default
                        ' D0040 is the reason name.
                        If M_RIYU_TB(i).D0070 = "" And M_RIYU_TB(i).D0080 = "" And M_RIYU_TB(i).D0090 = "" And M_RIYU_TB(i).D0100 = "" Then
                            DSP_DATA_TB(i).D0030 = ""
                            DSP_DATA_TB(i).D0040 = M_RIYU_TB(i).D0030
                            DSP_DATA_TB(i).D0050 = ""
                            DSP_DATA_TB(i).D0060 = ""
                        Else
                            If strRESET = "RESET" Then
                                DSP_DATA_TB(i).D0030 = ""
                                DSP_DATA_TB(i).D0040 = M_RIYU_TB(i).D0030
                                DSP_DATA_TB(i).D0050 = ""
                                DSP_DATA_TB(i).D0060 = ""
                            Else
                                DSP_DATA_TB(i).D0030 = M_RIYU_TB(i).D0070
                                ' A blank stored D0080 falls back to the reason name, as with
                                ' payment methods.
                                If M_RIYU_TB(i).D0080 = "" Then
                                    DSP_DATA_TB(i).D0040 = M_RIYU_TB(i).D0030
                                Else
                                    DSP_DATA_TB(i).D0040 = M_RIYU_TB(i).D0080
                                End If
                                DSP_DATA_TB(i).D0050 = M_RIYU_TB(i).D0090
                                DSP_DATA_TB(i).D0060 = M_RIYU_TB(i).D0100
                            End If

                        End If
                        DSP_DATA_TB(i).INKBN = "1"

                    Next
                    ' This assigns the same value already set before the loop.
                    DSP_DATA_CNT = M_RIYU_CNT
                End If

                ' The page count is fixed at 1 regardless of how many reasons were loaded.
                MAX_PAGE = 1
                NOW_PAGE = 1

                Call DISP_DATA()

            ' Withdrawal reasons. The selector is "4", and the mapping is otherwise identical to
            ' the deposit case.
            Case "出金"

                '出金理由の場合

                Me.lblTBLNAME.Text = "出金理由"

                'マスタ取込
                If M_RIYU_GETALL("4", "") = True Then

                    ' The count is updated only on a successful fetch.
                    DSP_DATA_CNT = M_RIYU_CNT
                    ReDim DSP_DATA_TB(M_RIYU_CNT)

                    Dim i As Integer

                    For i = 0 To M_RIYU_CNT - 1
                        'データ退避
                        ReDim Preserve DSP_DATA_TB(i)

                        '表示データセット
                        DSP_DATA_TB(i).D0010 = M_RIYU_TB(i).D0020
                        ' The code and name come from D0020 and D0030, and the settings from
                        ' D0070–D0100.
                        DSP_DATA_TB(i).D0020 = M_RIYU_TB(i).D0030
                        If M_RIYU_TB(i).D0070 = "" And M_RIYU_TB(i).D0080 = "" And M_RIYU_TB(i).D0090 = "" And M_RIYU_TB(i).D0100 = "" Then
                            DSP_DATA_TB(i).D0030 = ""
                            DSP_DATA_TB(i).D0040 = M_RIYU_TB(i).D0030
                            DSP_DATA_TB(i).D0050 = ""
                            DSP_DATA_TB(i).D0060 = ""
                        Else
                            If strRESET = "RESET" Then
                                DSP_DATA_TB(i).D0030 = ""
                                DSP_DATA_TB(i).D0040 = M_RIYU_TB(i).D0030
                                DSP_DATA_TB(i).D0050 = ""
                                DSP_DATA_TB(i).D0060 = ""
                            Else
                                DSP_DATA_TB(i).D0030 = M_RIYU_TB(i).D0070
                                ' A blank stored D0080 falls back to the reason name.
                                If M_RIYU_TB(i).D0080 = "" Then
                                    DSP_DATA_TB(i).D0040 = M_RIYU_TB(i).D0030
                                Else
                                    DSP_DATA_TB(i).D0040 = M_RIYU_TB(i).D0080
                                End If
                                DSP_DATA_TB(i).D0050 = M_RIYU_TB(i).D0090
                                DSP_DATA_TB(i).D0060 = M_RIYU_TB(i).D0100
                            End If

                        End If
                        DSP_DATA_TB(i).INKBN = "1"

                    Next

                    ' This repeats the assignment made before the loop.
                    DSP_DATA_CNT = M_RIYU_CNT
                End If

                ' The page count is fixed at 2 here, independent of M_RIYU_CNT, while the other
                ' fixed-size categories use 1.
                MAX_PAGE = 2
                NOW_PAGE = 1

                Call DISP_DATA()

            ' Cash on hand. There is no master fetch; the nine rows are built in code, and four of
            ' them take their settings from M_SYSF_TB entries 191 to 194.
            Case "現金在高"

                '現金在高の場合

                Me.lblTBLNAME.Text = "日　報　表　示　項　目"

                ' The count is 9, but ReDim(9) allocates indices 0 to 9, so the last element is
                ' not filled.
                DSP_DATA_CNT = 9
                ReDim DSP_DATA_TB(9)

                DSP_DATA_TB(0).D0010 = 1
                DSP_DATA_TB(0).D0020 = "つり銭準備金"
                ' Only PARA2 is tested for blank, unlike the master-based cases, which test all
                ' four fields. A filled PARA2 brings in PARA1, PARA3 and PARA4 as they are.
                If M_SYSF_TB(191).PARA2 = "" Then
                    DSP_DATA_TB(0).D0030 = ""
                    DSP_DATA_TB(0).D0040 = "小口現金"
                    DSP_DATA_TB(0).D0050 = ""
                    DSP_DATA_TB(0).D0060 = ""
                Else
                    If strRESET = "RESET" Then
                        DSP_DATA_TB(0).D0030 = ""
                        DSP_DATA_TB(0).D0040 = "小口現金"
                        DSP_DATA_TB(0).D0050 = ""
                        DSP_DATA_TB(0).D0060 = ""
                    Else
                        DSP_DATA_TB(0).D0030 = M_SYSF_TB(191).PARA1
                        DSP_DATA_TB(0).D0040 = M_SYSF_TB(191).PARA2
                        DSP_DATA_TB(0).D0050 = M_SYSF_TB(191).PARA3
                        DSP_DATA_TB(0).D0060 = M_SYSF_TB(191).PARA4
                    End If

                End If
                DSP_DATA_TB(0).INKBN = "1"

                ' Rows 2 to 6 are fixed labels with blank settings and INKBN "0", so only rows 1,
                ' 7, 8 and 9 take values from M_SYSF_TB.
                DSP_DATA_TB(1).D0010 = 2
                DSP_DATA_TB(1).D0020 = "現金売上合計"
                DSP_DATA_TB(1).D0030 = ""
                DSP_DATA_TB(1).D0040 = ""
                DSP_DATA_TB(1).D0050 = ""
                DSP_DATA_TB(1).D0060 = ""
                DSP_DATA_TB(1).INKBN = "0"

                DSP_DATA_TB(2).D0010 = 3
                DSP_DATA_TB(2).D0020 = "現金入金合計"
                DSP_DATA_TB(2).D0030 = ""
                DSP_DATA_TB(2).D0040 = ""
                DSP_DATA_TB(2).D0050 = ""
                DSP_DATA_TB(2).D0060 = ""
                DSP_DATA_TB(2).INKBN = "0"

                DSP_DATA_TB(3).D0010 = 4
                DSP_DATA_TB(3).D0020 = "現金出金合計"
                DSP_DATA_TB(3).D0030 = ""
                DSP_DATA_TB(3).D0040 = ""
                DSP_DATA_TB(3).D0050 = ""
                DSP_DATA_TB(3).D0060 = ""
                DSP_DATA_TB(3).INKBN = "0"

                DSP_DATA_TB(4).D0010 = 5
                DSP_DATA_TB(4).D0020 = "理論在高"
                DSP_DATA_TB(4).D0030 = ""
                DSP_DATA_TB(4).D0040 = ""
                DSP_DATA_TB(4).D0050 = ""
                DSP_DATA_TB(4).D0060 = ""
                DSP_DATA_TB(4).INKBN = "0"

                DSP_DATA_TB(5).D0010 = 6
                DSP_DATA_TB(5).D0020 = "現金在高"
                DSP_DATA_TB(5).D0030 = ""
                DSP_DATA_TB(5).D0040 = ""
                DSP_DATA_TB(5).D0050 = ""
                DSP_DATA_TB(5).D0060 = ""
                DSP_DATA_TB(5).INKBN = "0"

                DSP_DATA_TB(6).D0010 = 7
                DSP_DATA_TB(6).D0020 = "現金過不足"
                ' Row 7 reads entry 192 with the same PARA2 test. Its default D0040 repeats the
                ' row's own label.
                If M_SYSF_TB(192).PARA2 = "" Then
                    DSP_DATA_TB(6).D0030 = ""
                    DSP_DATA_TB(6).D0040 = "現金過不足"
                    DSP_DATA_TB(6).D0050 = ""
                    DSP_DATA_TB(6).D0060 = ""
                Else
                    If strRESET = "RESET" Then
                        DSP_DATA_TB(6).D0030 = ""
                        DSP_DATA_TB(6).D0040 = "現金過不足"
                        DSP_DATA_TB(6).D0050 = ""
                        DSP_DATA_TB(6).D0060 = ""
                    Else
                        DSP_DATA_TB(6).D0030 = M_SYSF_TB(192).PARA1
                        DSP_DATA_TB(6).D0040 = M_SYSF_TB(192).PARA2
                        DSP_DATA_TB(6).D0050 = M_SYSF_TB(192).PARA3
                        DSP_DATA_TB(6).D0060 = M_SYSF_TB(192).PARA4
                    End If
                End If
                DSP_DATA_TB(6).INKBN = "1"

                DSP_DATA_TB(7).D0010 = 8
                DSP_DATA_TB(7).D0020 = "銀行入金"
                ' Row 8 reads entry 193 and defaults D0040 to "普通預金".
                If M_SYSF_TB(193).PARA2 = "" Then
                    DSP_DATA_TB(7).D0030 = ""
                    DSP_DATA_TB(7).D0040 = "普通預金"
                    DSP_DATA_TB(7).D0050 = ""
                    DSP_DATA_TB(7).D0060 = ""
                Else
                    If strRESET = "RESET" Then
                        DSP_DATA_TB(7).D0030 = ""
                        DSP_DATA_TB(7).D0040 = "普通預金"
                        DSP_DATA_TB(7).D0050 = ""
                        DSP_DATA_TB(7).D0060 = ""
                    Else
                        DSP_DATA_TB(7).D0030 = M_SYSF_TB(193).PARA1
                        DSP_DATA_TB(7).D0040 = M_SYSF_TB(193).PARA2
                        DSP_DATA_TB(7).D0050 = M_SYSF_TB(193).PARA3
                        DSP_DATA_TB(7).D0060 = M_SYSF_TB(193).PARA4
                    End If

                End If
                DSP_DATA_TB(7).INKBN = "1"

                DSP_DATA_TB(8).D0010 = 9
                DSP_DATA_TB(8).D0020 = "翌日繰越"
                ' Row 9 reads entry 194 and defaults to "小口現金", the same default as row 1.
                If M_SYSF_TB(194).PARA2 = "" Then
                    DSP_DATA_TB(8).D0030 = ""
                    DSP_DATA_TB(8).D0040 = "小口現金"
                    DSP_DATA_TB(8).D0050 = ""
                    DSP_DATA_TB(8).D0060 = ""
                Else
                    If strRESET = "RESET" Then
                        DSP_DATA_TB(8).D0030 = ""
                        DSP_DATA_TB(8).D0040 = "小口現金"
                        DSP_DATA_TB(8).D0050 = ""
                        DSP_DATA_TB(8).D0060 = ""
                    Else
                        DSP_DATA_TB(8).D0030 = M_SYSF_TB(194).PARA1
                        DSP_DATA_TB(8).D0040 = M_SYSF_TB(194).PARA2
                        DSP_DATA_TB(8).D0050 = M_SYSF_TB(194).PARA3
                        DSP_DATA_TB(8).D0060 = M_SYSF_TB(194).PARA4
                    End If

                End If
                DSP_DATA_TB(8).INKBN = "1"

                ' Nine rows fit on one page.
                MAX_PAGE = 1
                NOW_PAGE = 1

                Call DISP_DATA()

        End Select

    End Sub

End Class
