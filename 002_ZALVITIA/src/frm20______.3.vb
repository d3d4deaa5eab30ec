' Draws two monthly reports on print pages and exports report data to a Shift_JIS CSV file.
' 調剤実績一覧_印刷 and 仕入月報_印刷 handle one PrintPage call each. Each call refills the shared column table
' PRT_RETSU, draws the title, store and page header, draws one page and sets e.HasMorePages. Page
' state carries across calls in m_Page, m_Pmax and, for the dispensing list, m_PrintCount. The
' dispensing list pages by rows of HOUSYU_SYUKEI, while the purchase report repeats every supplier
' row and pages across the department columns of D_SIRE_SUM, which 仕入月報_集計 sizes and zeroes. The
' CSV button handler runs PrintDataSyukei first, then writes a title line, a condition line and a
' header chosen by SYS_REPORT_TITLE.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Text

Partial Public Class frm20月間実績帳票
    Inherits System.Windows.Forms.Form

    '実績一覧
    Public Sub 調剤実績一覧_印刷(e As PrintPageEventArgs)

        ' Each PrintPage call draws one page of at most 35 records from HOUSYU_SYUKEI, resuming at
        ' m_PrintCount. m_Page and m_PrintCount persist between calls, so the pages must be drawn
        ' in order within one print job.
        Try
            '改ページ設定
            Dim sf As New StringFormat()
            ' Far alignment right-aligns every DrawString that passes sf at its x position, so
            ' numeric columns line up on their right edge.
            sf.Alignment = StringAlignment.Far
            Dim TopMargin As Integer = SYS_PRINT_TOP
            Dim LeftMargin As Integer = 50
            Dim MaxLineCount As Integer = 35
            Dim PrtMaxWidth As Integer = 1120
            ' "/" is floating division in VB, so Ceiling rounds a partial page up: 80 records give
            ' 80/35 = 2.29, so m_Pmax is 3 and page 3 holds records 70 to 79. Zero records give
            ' m_Pmax 0, yet one page is still drawn, headed "PAGE 1 / 0".
            m_Pmax = CInt(Math.Ceiling(HOUSYU_SYUKEI_CNT / MaxLineCount))
            ' A zero page number is treated as page 1, so a job that begins before m_Page was ever
            ' set still numbers its first page 1.
            If m_Page = 0 Then m_Page = 1

            'ヘッダタイトル設定
            Dim LCnt As Integer = 0
            ' RNAME is the header text and RHABA the column width in page units. The row drawing
            ' below walks the same widths, so changing one width shifts the header and data of
            ' every later column. RALGN is set only for this column and is not read in this
            ' method.
            PRT_RETSU(LCnt).RNAME = "受付番号"
            PRT_RETSU(LCnt).RHABA = 50
            PRT_RETSU(LCnt).RALGN = "R"
            LCnt = LCnt + 1
            ' A single space is not an empty string, so the header loop still adds this column's
            ' width, leaving a 50-unit gap between reception number and patient ID.
            PRT_RETSU(LCnt).RNAME = " "
            PRT_RETSU(LCnt).RHABA = 50
            LCnt = LCnt + 1
            PRT_RETSU(LCnt).RNAME = "患者ＩＤ"
            PRT_RETSU(LCnt).RHABA = 50
            LCnt = LCnt + 1
            PRT_RETSU(LCnt).RNAME = "　調剤技術料"
            PRT_RETSU(LCnt).RHABA = 80
            LCnt = LCnt + 1
            PRT_RETSU(LCnt).RNAME = "　薬学管理料"
            PRT_RETSU(LCnt).RHABA = 80
            LCnt = LCnt + 1
            PRT_RETSU(LCnt).RNAME = "　薬　剤　料"
            PRT_RETSU(LCnt).RHABA = 80
            LCnt = LCnt + 1
            PRT_RETSU(LCnt).RNAME = "特保医療材料"
            PRT_RETSU(LCnt).RHABA = 80
            LCnt = LCnt + 1
            PRT_RETSU(LCnt).RNAME = "　 合計点数"
            PRT_RETSU(LCnt).RHABA = 80
            LCnt = LCnt + 1
            PRT_RETSU(LCnt).RNAME = "　 患者負担金"
            PRT_RETSU(LCnt).RHABA = 90
            LCnt = LCnt + 1
            PRT_RETSU(LCnt).RNAME = "　　請 求 額"
            PRT_RETSU(LCnt).RHABA = 90
            LCnt = LCnt + 1
            PRT_RETSU(LCnt).RNAME = "　 容 器 代"
            PRT_RETSU(LCnt).RHABA = 70
            LCnt = LCnt + 1
            PRT_RETSU(LCnt).RNAME = "　 そ の 他"
            PRT_RETSU(LCnt).RHABA = 70

            LCnt = LCnt + 1
            ' Twelve columns (indices 0 to 11) are defined, and PRT_RETSU_CNT bounds the header
            ' loop.
            PRT_RETSU_CNT = LCnt
            Dim Index As Integer
            Dim Scnt As Integer
            Dim WTop As Integer
            WTop = TopMargin

            e.Graphics.DrawString("■" & SYS_REPORT_TITLE, F(12, "", ""), Brushes.Black, LeftMargin, WTop)
            e.Graphics.DrawString(SYS_PRINT_JYOKEN, F(9, "", ""), Brushes.Black, 225, WTop + 3)
            ' The timestamp and, below it, the page number are right-aligned on PrtMaxWidth, the
            ' right end of the rule lines.
            e.Graphics.DrawString(Format(Now, "yyyy/MM/dd HH:mm"), F(6, "", ""), Brushes.Black, PrtMaxWidth, WTop, sf)

            WTop = WTop + 22
            Dim Prtjyoken As String = "店舗 ： "
            ' D3 pads the store number to three digits, so 7 prints as 007.
            Prtjyoken = Prtjyoken & SYS_REPORT_JOKEN_TENBAN.ToString("D3") & " " & SYS_REPORT_JOKEN_TENMEI
            Prtjyoken = Prtjyoken & Space(20)
            Prtjyoken = Prtjyoken & "印刷日付 ： " & dtpDATE1.Text

            e.Graphics.DrawString(Prtjyoken, F(9, "", ""), Brushes.Black, LeftMargin, WTop)
            e.Graphics.DrawString("PAGE " & m_Page & " / " & m_Pmax, F(7, "", ""), Brushes.Black, PrtMaxWidth, WTop, sf)

            WTop = WTop + 18

            e.Graphics.DrawLine(P1B, LeftMargin, WTop, PrtMaxWidth, WTop)

            WTop = WTop + 3

            ' The first header is left-aligned at x = 60. Each later header is right-aligned on
            ' the running sum of widths: the patient ID header ends at 60 + 50 + 50 + 50 = 210,
            ' and the last column ends at 60 + 870 = 930.
            Index = LeftMargin + 10
            e.Graphics.DrawString(PRT_RETSU(0).RNAME, F(8, "", ""), Brushes.Black, Index, WTop - 1)
            Index = Index + PRT_RETSU(0).RHABA
            For Scnt = 1 To PRT_RETSU_CNT - 1
                If PRT_RETSU(Scnt).RNAME <> "" Then
                    Index = Index + PRT_RETSU(Scnt).RHABA
                    e.Graphics.DrawString(PRT_RETSU(Scnt).RNAME, F(8, "", ""), Brushes.Black, Index, WTop - 1, sf)
                End If
            Next

            WTop = WTop + 12

            e.Graphics.DrawLine(P1B, LeftMargin, WTop, PrtMaxWidth, WTop)

            WTop = WTop + 2

            Dim MCnt As Integer = HOUSYU_SYUKEI.Length
            ' Lcnt is the same variable as LCnt because VB names are not case-sensitive; its
            ' header value is no longer needed here. The loop stops early once every record has
            ' been drawn.
            For Lcnt = 0 To MaxLineCount - 1
                If m_PrintCount > HOUSYU_SYUKEI_CNT - 1 Then Exit For

                Scnt = m_PrintCount

                WTop = WTop + 4
                Index = LeftMargin + 10
                ' Data positions repeat the header arithmetic. The reception number is trimmed,
                ' cut to 16 characters and right-aligned at 110, the end of column 0.
                Index = Index + PRT_RETSU(0).RHABA
                e.Graphics.DrawString(Strings.Left(HOUSYU_SYUKEI(Scnt).M0030.Trim, 16), F(8, "", ""), Brushes.Black, Index, WTop - 1, sf)
                Index = Index + PRT_RETSU(1).RHABA
                ' Columns 1 and 2 are both added so the patient ID lands on the right edge of its
                ' own header at 210; the gap column gets no value.
                Index = Index + PRT_RETSU(2).RHABA
                ' The "#" format prints nothing for a zero ID, whereas "#,0" on the amount columns
                ' prints 0 and groups thousands, so 12345 shows as 12,345.
                e.Graphics.DrawString(HOUSYU_SYUKEI(Scnt).M0060.ToString("#"), F(8, "", ""), Brushes.Black, Index, WTop - 1, sf)
                Index = Index + PRT_RETSU(3).RHABA
                e.Graphics.DrawString(HOUSYU_SYUKEI(Scnt).M0070.ToString("#,0"), F(8, "", ""), Brushes.Black, Index, WTop - 1, sf)
                Index = Index + PRT_RETSU(4).RHABA
                e.Graphics.DrawString(HOUSYU_SYUKEI(Scnt).M0080.ToString("#,0"), F(8, "", ""), Brushes.Black, Index, WTop - 1, sf)
                Index = Index + PRT_RETSU(5).RHABA
                e.Graphics.DrawString(HOUSYU_SYUKEI(Scnt).M0090.ToString("#,0"), F(8, "", ""), Brushes.Black, Index, WTop - 1, sf)
                Index = Index + PRT_RETSU(6).RHABA
                e.Graphics.DrawString(HOUSYU_SYUKEI(Scnt).M0100.ToString("#,0"), F(8, "", ""), Brushes.Black, Index, WTop - 1, sf)
                Index = Index + PRT_RETSU(7).RHABA
                e.Graphics.DrawString(HOUSYU_SYUKEI(Scnt).M0110.ToString("#,0"), F(8, "", ""), Brushes.Black, Index, WTop - 1, sf)
                Index = Index + PRT_RETSU(8).RHABA
                e.Graphics.DrawString(HOUSYU_SYUKEI(Scnt).M0120.ToString("#,0"), F(8, "", ""), Brushes.Black, Index, WTop - 1, sf)
                Index = Index + PRT_RETSU(9).RHABA
                e.Graphics.DrawString(HOUSYU_SYUKEI(Scnt).M0130.ToString("#,0"), F(8, "", ""), Brushes.Black, Index, WTop - 1, sf)
                Index = Index + PRT_RETSU(10).RHABA
                e.Graphics.DrawString(HOUSYU_SYUKEI(Scnt).M0140.ToString("#,0"), F(8, "", ""), Brushes.Black, Index, WTop - 1, sf)
                Index = Index + PRT_RETSU(11).RHABA
                e.Graphics.DrawString(HOUSYU_SYUKEI(Scnt).M0150.ToString("#,0"), F(8, "", ""), Brushes.Black, Index, WTop - 1, sf)

                ' Each row takes 4 + 14 = 18 units, so a full page of 35 rows uses 630 units below
                ' the header.
                WTop = WTop + 14

                ' Rows are separated by gray rules, and the 35th slot closes with a black rule.
                ' The black rule after the loop redraws the line under the last row of a shorter
                ' final page.
                If Lcnt < MaxLineCount - 1 Then
                    e.Graphics.DrawLine(P1G, LeftMargin, WTop, PrtMaxWidth, WTop)
                Else
                    e.Graphics.DrawLine(P1B, LeftMargin, WTop, PrtMaxWidth, WTop)
                End If

                ' m_PrintCount is the index of the next record across all pages, not a position
                ' within this page.
                m_PrintCount = m_PrintCount + 1

            Next


            e.Graphics.DrawLine(P1B, LeftMargin, WTop, PrtMaxWidth, WTop)

            ' More pages follow while records remain. After the final page, both counters are
            ' reset so a reprint or preview starts again from the first record.
            If HOUSYU_SYUKEI_CNT > m_PrintCount Then
                m_Page = m_Page + 1
                e.HasMorePages = True
            Else
                e.HasMorePages = False
                m_Page = 1
                m_PrintCount = 0
            End If

        Catch ex As Exception
            ' An exception is reported, and the page ends without setting HasMorePages or
            ' resetting m_Page and m_PrintCount.
            ERROR_MESSAGE("", "調剤実績一覧", ex.Message)
        End Try

    End Sub

    Private Sub btnCSVFILE_Click(sender As Object, e As EventArgs) Handles btnCSVFILE.Click

        Try
            Me.Cursor = Cursors.WaitCursor
            ' The three report conditions come from the M_TENP_TB entry at the combo's selected
            ' index, so that table must be in the same order as cmbTENPO's items.
            SYS_REPORT_JOKEN_USERID = M_TENP_TB(cmbTENPO.SelectedIndex).D0040
            SYS_REPORT_JOKEN_TENBAN = M_TENP_TB(cmbTENPO.SelectedIndex).D0010
            SYS_REPORT_JOKEN_TENMEI = M_TENP_TB(cmbTENPO.SelectedIndex).D0020
            ' PrintDataSyukei builds the data the CSV writer reads. When it returns False, the
            ' cursor is restored and no file dialog opens.
            If PrintDataSyukei(e) = False Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            Me.Cursor = Cursors.Default

            Dim Okey As Boolean = False
            Dim fd As New SaveFileDialog

            fd.FileName = SYS_REPORT_TITLE & ".csv"

            ' System setting 18 holds the export folder; an empty value falls back to the C drive
            ' root.
            If M_SYSF_TB(18).PARA1 = "" Then
                fd.InitialDirectory = "C:\"
            Else
                fd.InitialDirectory = M_SYSF_TB(18).PARA1
            End If

            fd.Filter = "csvファイル(*.csv)|*.csv"
            fd.Title = "保存するファイル名を入力してください"
            fd.RestoreDirectory = True

            If fd.ShowDialog() = DialogResult.OK Then
                ' The chosen folder is staged as a one-record copy of setting 18 in W_SYSF_TB(0)
                ' with W_SYSF_CNT = 1. This method does not write it back to M_SYSF_TB.
                W_SYSF_TB(0) = M_SYSF_TB(18)
                W_SYSF_TB(0).PARA1 = M_SYSF_TB(18).PARA1
                W_SYSF_CNT = 1
                W_SYSF_TB(0).PARA1 = Path.GetDirectoryName(fd.FileName)
                ' Passing False overwrites an existing file, and the text is encoded as Shift_JIS.
                Dim sw As New System.IO.StreamWriter(
                    fd.FileName, False,
                    System.Text.Encoding.GetEncoding("shift_jis"))
                Dim strWok As String
                Dim strINP As String
                strWok = SYS_REPORT_TITLE
                sw.WriteLine(strWok)
                ' The second line puts SYS_PRINT_JYOKEN in the first field and SYS_PRINT_JYOKEN2
                ' in the third, with an empty field between them.
                strWok = SYS_PRINT_JYOKEN & ",," & SYS_PRINT_JYOKEN2
                sw.WriteLine(strWok)

                ' The report title picks the header layout. Only the daily dispensing case also
                ' writes data rows, and an unmatched title leaves just the two opening lines.
                Select Case SYS_REPORT_TITLE
                    Case "仕入月報"
                        strWok = ""
                        ' This header takes two lines. The first line holds an empty field,
                        ' PRT_RETSU_TITLE, then each column's RCODE. The second holds the store
                        ' code and name headers, then each RNAME. Both read PRT_RETSU as last
                        ' filled by a print routine.
                        strWok = strWok & ","
                        strWok = strWok & PRT_RETSU_TITLE & ","
                        For Index = 0 To PRT_RETSU_CNT - 1
                            strWok = strWok & PRT_RETSU(Index).RCODE & ","
                        Next
                        sw.WriteLine(strWok)
                        strWok = ""
                        strWok = strWok & "店舗コード,"
                        strWok = strWok & "店舗名,"
                        For Index = 0 To PRT_RETSU_CNT - 1
                            strWok = strWok & PRT_RETSU(Index).RNAME & ","
                        Next
                        sw.WriteLine(strWok)

                    Case "月間実績集計"
                        strWok = ""
                        strWok = strWok & ",店 舗"
                        sw.WriteLine(strWok)

                    Case "売上仕入月報"
                        strWok = ""
                        strWok = strWok & "店コード,"
                        strWok = strWok & "店名,"
                        strWok = strWok & "区分,"
                        strWok = strWok & "調剤目標,"
                        strWok = strWok & "調剤実績,"
                        strWok = strWok & "調剤達成率,"
                        strWok = strWok & "ＯＴＣ目標,"
                        strWok = strWok & "ＯＴＣ実績,"
                        strWok = strWok & "ＯＴＣ達成率,"
                        strWok = strWok & "合計目標,"
                        strWok = strWok & "合計実績,"
                        strWok = strWok & "合計達成率,"
                        strWok = strWok & "売上－仕入,"
                        sw.WriteLine(strWok)

                    Case "日別調剤報酬"

                        Dim Index As Integer
                        Dim Scnt As Integer
                        Dim LCnt As Integer = 1

                        strWok = ""
                        strWok = strWok & "店名,"
                        strWok = strWok & "店コード,"
                        strWok = strWok & "日付（曜日）,"
                        strWok = strWok & "受付回数,"
                        strWok = strWok & "レセ件数,"
                        strWok = strWok & "調剤技術料,"
                        strWok = strWok & "薬学管理料,"
                        strWok = strWok & "薬剤料,"
                        strWok = strWok & "特保医療材料料,"
                        strWok = strWok & "合計点数,"
                        strWok = strWok & "患者負担金,"
                        strWok = strWok & "請求額"
                        sw.WriteLine(strWok)

                        For Scnt = 0 To HOUSYU_SYUKEI_CNT - 1

                            strWok = ""
                            strWok = strWok & CStr(HOUSYU_SYUKEI(Scnt).M0010) & ","
                            strWok = strWok & HOUSYU_SYUKEI(Scnt).M0020 & ","
                            strWok = strWok & HOUSYU_SYUKEI(Scnt).M0030 & ","

                            ' This test is false inside this case, so M0040 is left out and each
                            ' line has 12 fields matching the 12 headers.
                            If SYS_REPORT_TITLE <> "日別調剤報酬" Then
                                strWok = strWok & HOUSYU_SYUKEI(Scnt).M0040 & ","
                            End If

                            strWok = strWok & HOUSYU_SYUKEI(Scnt).M0050 & ","
                            strWok = strWok & HOUSYU_SYUKEI(Scnt).M0060 & ","
                            strWok = strWok & HOUSYU_SYUKEI(Scnt).M0070 & ","
                            strWok = strWok & HOUSYU_SYUKEI(Scnt).M0080 & ","
                            strWok = strWok & HOUSYU_SYUKEI(Scnt).M0090 & ","
                            strWok = strWok & HOUSYU_SYUKEI(Scnt).M0100 & ","
                            strWok = strWok & HOUSYU_SYUKEI(Scnt).M0110 & ","
                            strWok = strWok & HOUSYU_SYUKEI(Scnt).M0120 & ","
                            ' The claim amount is not a stored field but M0120 plus M0130, added
                            ' numerically before being appended: 3000 and 500 give 3500, written
                            ' without a thousands separator.
                            strWok = strWok & (HOUSYU_SYUKEI(Scnt).M0120 + HOUSYU_SYUKEI(Scnt).M0130)

                            sw.WriteLine(strWok)

                        Next

                    Case "保険種別別実績"
                        strWok = ""
                        strWok = strWok & "店コード,"
                        strWok = strWok & "店名,"
                        strWok = strWok & "保険種別,,,"
                        strWok = strWok & "受付回数,"
                        strWok = strWok & "レセ件数,"
                        strWok = strWok & "調剤技術料,"
                        strWok = strWok & "薬学管理料,"
                        strWok = strWok & "薬剤料,"
                        strWok = strWok & "特保医療材料料,"
                        strWok = strWok & "合計点数,"
                        strWok = strWok & "患者負担金,"
                        strWok = strWok & "調剤報酬額,"
                        sw.WriteLine(strWok)

                    Case "年齢・性別実績"

                        strWok = ""
                        strWok = strWok & "店コード"
                        strWok = strWok & ",店名"
                        strWok = strWok & ",区分"
                        strWok = strWok & ",10歳未満"
                        strWok = strWok & ",構成比"
                        strWok = strWok & ",10歳代"
                        strWok = strWok & ",構成比"
                        strWok = strWok & ",20歳代"
                        strWok = strWok & ",構成比"
                        strWok = strWok & ",30歳代"
                        strWok = strWok & ",構成比"
                        strWok = strWok & ",40歳代"
                        strWok = strWok & ",構成比"
                        strWok = strWok & ",50歳代"
                        strWok = strWok & ",構成比"
                        strWok = strWok & ",60～74歳"
                        strWok = strWok & ",構成比"
                        strWok = strWok & ",75歳以上"
                        strWok = strWok & ",構成比"
                        strWok = strWok & ",合計人数"
                        strWok = strWok & ",構成比"
                        sw.WriteLine(strWok)

                End Select

                ' The writer is closed before the confirmation dialog, so the file is complete
                ' when the user is told it was written.
                sw.Close()

                frm91KAKUNIN_MSG1 = SYS_REPORT_TITLE & ".csv を出力しました。"
                frm91KAKUNIN_MSG2 = ""
                frm91KAKUNIN_MSG3 = ""
                frm91確認.ShowDialog()

            End If

        Catch ex As Exception

            ' Errors from this handler are reported under the label "btnEXPORT_Click".
            ERROR_MESSAGE("frm20月間実績帳票", "btnEXPORT_Click", ex.Message)

        End Try

    End Sub

    Function NICHIJI_HOUKOKU_SYUKEI(ByRef iSDay As String, ByRef iEDay As String, ByRef iTKBN As String, ByRef iTGRP As Integer) As Integer


    End Function

    ''' <summary>
    ''' Returns 1 unless the Try block runs to its end, which sets 0. It sizes and zeroes D_SIRE_SUM
    ''' and composes the grouped purchase query in W.
    ''' </summary>
    Function 仕入月報_集計(ByRef iSDay As String, ByRef iEDay As String) As Integer

        仕入月報_集計 = 1
        Dim DEV As String
        Dim COL As String
        Try

            Dim SireIdx As Integer
            Dim BumnIdx As Integer
            Dim wSDay As String
            Dim wEDay As String
            Dim W As String

            ' ReDim takes upper bounds: rows 0 to M_SIRE_CNT + 1, columns 0 to M_BUMN_CNT + 2. Row
            ' M_SIRE_CNT is the total row read by 仕入月報_印刷. Columns 0 to M_BUMN_CNT - 1 are
            ' departments, M_BUMN_CNT is その他 and M_BUMN_CNT + 1 is the total, each matching the
            ' print column index minus 2.
            ReDim D_SIRE_SUM(M_SIRE_CNT + 1, M_BUMN_CNT + 2)

            For SireIdx = 0 To M_SIRE_CNT
                For BumnIdx = 0 To M_BUMN_CNT + 1
                    D_SIRE_SUM(SireIdx, BumnIdx) = 0
                Next
            Next

            ' Keeps the first four characters, a slash, then characters five and six, producing
            ' the year/month form that D0025 is compared against.
            wSDay = Mid(iSDay, 1, 4) & "/" & Mid(iSDay, 5, 2)
            wEDay = Mid(iEDay, 1, 4) & "/" & Mid(iEDay, 5, 2)

            W = ""
            W = W & "SELECT"
            W = W & "  D0040      AS M0040"
            W = W & ", D0060      AS M0060"
            W = W & ", SUM(D0090) AS M0090"

            W = W & "  FROM D_SIRE"

            ' Equal months use an equality test; otherwise the range bounds are inclusive. These
            ' compare correctly as strings because year and month have a fixed, zero-padded width.
            If wSDay = wEDay Then
                W = W & " WHERE D0025 =  '" & wSDay & "'"
            Else
                W = W & " WHERE D0025 >= '" & wSDay & "' AND D0025 <= '" & wEDay & "'"
            End If
            W = W & " AND (D0030 = 10 OR D0030 = 20 OR D0030 = 30)"
            W = W & " AND D0140 = '1'"
            W = W & " AND D0150 = '0'"

            ' D0090 is summed per distinct pair of D0040 and D0060 among rows passing the filters.
            W = W & " GROUP BY D0040"
            W = W & "        , D0060"

            仕入月報_集計 = 0


        Catch ex As Exception

            ERROR_MESSAGE("", "GEPPOU_SYUKEI", ex.Message)

        End Try

    End Function
    ''' <summary>
    ''' Draws page m_Page of the purchase report. m_Page must be at least 1 on entry, or the first
    ''' split column index goes negative. Unlike the dispensing list, m_Page is not reset after the
    ''' last page.
    ''' </summary>
    Sub 仕入月報_印刷(e As Printing.PrintPageEventArgs)

        Try

            'ヘッダタイトル設定

            Dim sf As New StringFormat()
            sf.Alignment = StringAlignment.Far
            Dim TopMargin As Integer = SYS_PRINT_TOP
            Dim LeftMargin As Integer = 50
            Dim PrtMaxWidth As Integer = 1120
            ' MaxLineCount counts department columns, not lines: each page shows MaxLineCount + 1
            ' = 13 of them.
            Dim MaxLineCount As Integer = 12
            Dim LCnt As Integer = 0
            Dim Index As Integer
            Dim WTop As Integer
            Dim STRWk As String
            Dim SCnt As Integer
            Dim ICnt As Integer
            Dim PageCnt As Integer


            ' PRT_RETSU is refilled on every page: code (30 wide), supplier name (110), one
            ' 70-wide column per department, then その他 and 合計, so PRT_RETSU_CNT = M_BUMN_CNT + 4.
            PRT_RETSU(LCnt).RNAME = "ｺｰﾄﾞ"
            PRT_RETSU(LCnt).RHABA = 30
            LCnt = LCnt + 1
            PRT_RETSU(LCnt).RNAME = "仕入先名"
            PRT_RETSU(LCnt).RHABA = 110
            LCnt = LCnt + 1
            For Scnt = 0 To M_BUMN_CNT - 1
                PRT_RETSU(LCnt).RNAME = MidB(M_BUMN_TB(Scnt).D0035, 1, 10)
                PRT_RETSU(LCnt).RHABA = 70
                LCnt = LCnt + 1
            Next
            PRT_RETSU(LCnt).RNAME = "　 そ の 他"
            PRT_RETSU(LCnt).RHABA = 70
            LCnt = LCnt + 1
            PRT_RETSU(LCnt).RNAME = "　 合　　計"
            PRT_RETSU(LCnt).RHABA = 70
            LCnt = LCnt + 1
            PRT_RETSU_CNT = LCnt

            ' The page count divides the columns after code and name by 13, the number each page
            ' draws. With 20 departments, PRT_RETSU_CNT is 2 + 20 + 2 = 24, so 22 columns give 2 pages.
            m_Pmax = CInt(Math.Ceiling((PRT_RETSU_CNT - 2) / (MaxLineCount + 1)))

            'タイトル


            WTop = TopMargin
            e.Graphics.DrawString("■" & SYS_REPORT_TITLE, f12, Brushes.Black, LeftMargin, WTop)
            e.Graphics.DrawString(SYS_PRINT_JYOKEN, F(9, "", ""), Brushes.Black, 225, WTop + 3)
            e.Graphics.DrawString(Format(Now, "yyyy/MM/dd HH:mm"), F(6, "", ""), Brushes.Black, PrtMaxWidth, WTop, sf)

            WTop = WTop + 22
            STRWk = "店舗 ： "
            ' The store shown comes from system settings 1 and 2, not from the combo selection
            ' used by the CSV export.
            STRWk = STRWk & M_SYSF_TB(1).PARA1 & " " & M_SYSF_TB(2).PARA1
            STRWk = STRWk & Space(20)
            ' A single month prints alone; a range prints both ends joined by ～.
            If cmbYYMM1.Text = cmbYYMM2.Text Then
                STRWk = STRWk & "集計期間 ： " & cmbYYMM1.Text
            Else
                STRWk = STRWk & "集計期間 ： " & cmbYYMM1.Text & " ～ " & cmbYYMM2.Text
            End If


            e.Graphics.DrawString(STRWk, F(9, "", ""), Brushes.Black, LeftMargin, WTop)

            e.Graphics.DrawString("PAGE " & m_Page & " / " & m_Pmax, F(7, "", ""), Brushes.Black, PrtMaxWidth, WTop, sf)

            WTop = WTop + 18

            e.Graphics.DrawLine(P1B, LeftMargin, WTop, PrtMaxWidth, WTop)

            WTop = WTop + 3

            ' Code and name headers are left-aligned at 60 and 90. The page's first split column
            ' then ends at 200 + 70 = 270, and the thirteenth at 1110, inside PrtMaxWidth.
            Index = LeftMargin + 10
            e.Graphics.DrawString(PRT_RETSU(0).RNAME, F(8, "", ""), Brushes.Black, Index, WTop - 1)
            Index = Index + PRT_RETSU(0).RHABA
            e.Graphics.DrawString(PRT_RETSU(1).RNAME, F(8, "", ""), Brushes.Black, Index, WTop - 1)
            Index = Index + PRT_RETSU(1).RHABA

            ' Only the department columns are split across pages. Code and name repeat on each
            ' page. Each page draws 13 columns: page 1 columns 2 to 14, page 2 columns 15 to 27,
            ' page 3 columns 28 to 40.
            ICnt = 2 + (MaxLineCount + 1) * (m_Page - 1)

            ' PageCnt is inclusive, so ICnt to ICnt + 12 is 13 columns. The Exit For trims the
            ' last page: with 24 columns, page 2 runs from index 15 to 23, which is 9 columns.
            PageCnt = ICnt + MaxLineCount

            For SCnt = ICnt To PageCnt

                If SCnt > PRT_RETSU_CNT - 1 Then Exit For

                If PRT_RETSU(SCnt).RNAME <> "" Then
                    Index = Index + PRT_RETSU(SCnt).RHABA
                    e.Graphics.DrawString(PRT_RETSU(SCnt).RNAME, F(8, "", ""), Brushes.Black, Index, WTop - 1, sf)
                End If
            Next

            WTop = WTop + 12

            e.Graphics.DrawLine(P1B, LeftMargin, WTop, PrtMaxWidth, WTop)

            WTop = WTop + 2



            ' Every supplier row appears on every page; only the columns differ. Rows step 18
            ' units, as in the dispensing list.
            For SireIdx = 0 To M_SIRE_CNT - 1

                WTop = WTop + 4
                Index = LeftMargin + 10
                e.Graphics.DrawString(CStr(M_SIRE_TB(SireIdx).D0010), F(8, "", ""), Brushes.Black, Index, WTop - 1)
                Index = Index + PRT_RETSU(0).RHABA
                e.Graphics.DrawString(M_SIRE_TB(SireIdx).D0020, F(8, "", ""), Brushes.Black, Index, WTop - 1)
                Index = Index + PRT_RETSU(1).RHABA

                For ColIdx = ICnt To PageCnt
                    If ColIdx > PRT_RETSU_CNT - 1 Then Exit For
                    Index = Index + PRT_RETSU(ColIdx).RHABA
                    ' ColIdx - 2 converts a print column to its D_SIRE_SUM column, so print column
                    ' 15 reads D_SIRE_SUM column 13.
                    e.Graphics.DrawString(D_SIRE_SUM(SireIdx, ColIdx - 2).ToString("#,0"), F(8, "", ""), Brushes.Black, Index, WTop - 1, sf)
                Next

                WTop = WTop + 14

            Next

            e.Graphics.DrawLine(P1B, LeftMargin, WTop, PrtMaxWidth, WTop)

            WTop = WTop + 6
            Index = LeftMargin + 10
            Index = Index + PRT_RETSU(0).RHABA
            e.Graphics.DrawString("合　　計", F(8, "", ""), Brushes.Black, Index, WTop - 1)
            Index = Index + PRT_RETSU(1).RHABA

            For ColIdx = ICnt To PageCnt
                If ColIdx > PRT_RETSU_CNT - 1 Then Exit For
                Index = Index + PRT_RETSU(ColIdx).RHABA
                ' The total row is D_SIRE_SUM row M_SIRE_CNT, one past the last supplier, inside
                ' the bounds set by 仕入月報_集計.
                e.Graphics.DrawString(D_SIRE_SUM(M_SIRE_CNT, ColIdx - 2).ToString("#,0"), F(8, "", ""), Brushes.Black, Index, WTop - 1, sf)
            Next

            ' Pages continue until m_Page reaches m_Pmax. With 5 departments, the 7 split columns
            ' give m_Pmax = 1 and a single page.
            If m_Page < m_Pmax Then
                e.HasMorePages = True
                m_Page += 1
            Else
                e.HasMorePages = False
            End If


        Catch ex As Exception
            ' An error ends the page without advancing m_Page.
            ERROR_MESSAGE("", "仕入月報_印刷", ex.Message)
        End Try


    End Sub

End Class
