' Builds and prints monthly performance reports: a subtotal step for a sales and purchases
' summary, a paged dispensing-fee report, and an hourly tally with a one-page chart. Input comes
' from module-level data (M_YSAN, HOUSYU_SYUKEI, JIKANTAI_SYUKEI). The print routines are
' PrintPage handlers that also take header text from SYS_REPORT_* values and the cmbYYMM1/cmbYYMM2
' combo boxes. Paging state is shared through m_Page, m_Pmax and m_PrintCount; the printers
' advance these between pages and reset them to 1 and 0 after the last page. 時間帯別実績_集計 must run
' before 時間帯別受付状況_印刷, because it clears and refills the day-by-hour grid that the printer reads.
Partial Public Class frm20月間実績帳票
    Inherits System.Windows.Forms.Form

    '***************************************************************************
    '*                      月間売上・仕入集計
    '***************************************************************************
    Public Sub 売上仕入月報_小計計算(BGRP As Integer)

        ' Fills the comparison columns of PRT_URISHI_KEI from one of two M_YSAN field sets,
        ' derives the percentage columns, then adds the row into PRT_URISHI_ZEN. BGRP 1 reads the
        ' 0040–0120 fields and 2 reads the 0050–0130 fields. Any other value skips the Select, so
        ' the ratios are then computed from whatever PRT_URISHI_KEI already held.
        Select Case BGRP
            Case 1
                PRT_URISHI_KEI.URI3 = M_YSAN.D0040
                PRT_URISHI_KEI.SHI3 = M_YSAN.D0060
                PRT_URISHI_KEI.ZAI2 = M_YSAN.D0080
                PRT_URISHI_KEI.ARA2 = M_YSAN.D0100
                PRT_URISHI_KEI.ZAI1 = M_YSAN.D0120
                ' GEN1 is the Z-field plus SHI1, less the same D-field just stored in ZAI1. For
                ' example, Z0120 500, SHI1 300 and D0120 400 give GEN1 400. URI1 and SHI1 must
                ' already be set by the caller, since the Select fills only the other columns.
                PRT_URISHI_KEI.GEN1 = M_YSAN.Z0120 + PRT_URISHI_KEI.SHI1 - M_YSAN.D0120
                ' Depends on GEN1 from the line above, so the order must stay; with URI1 1000 and
                ' GEN1 400, ARA1 is 600.
                PRT_URISHI_KEI.ARA1 = PRT_URISHI_KEI.URI1 - PRT_URISHI_KEI.GEN1
            Case 2
                PRT_URISHI_KEI.URI3 = M_YSAN.D0050
                PRT_URISHI_KEI.SHI3 = M_YSAN.D0070
                PRT_URISHI_KEI.ZAI2 = M_YSAN.D0090
                PRT_URISHI_KEI.ARA2 = M_YSAN.D0110
                PRT_URISHI_KEI.ZAI1 = M_YSAN.D0130
                ' Same derivation as case 1, using the 0130 fields.
                PRT_URISHI_KEI.GEN1 = M_YSAN.Z0130 + PRT_URISHI_KEI.SHI1 - M_YSAN.D0130
                PRT_URISHI_KEI.ARA1 = PRT_URISHI_KEI.URI1 - PRT_URISHI_KEI.GEN1
        End Select

        '*** 売上高

        If PRT_URISHI_KEI.URI2 = 0 Then
            ' A zero comparison value prints as a 0 ratio instead of the Infinity or NaN that the
            ' Double division would give.
            PRT_URISHI_KEI.RIT1 = 0
        Else
            ' Both sides are converted to Double before dividing, so the fraction is kept; URI1
            ' 1200 over URI2 1000 gives 120.
            PRT_URISHI_KEI.RIT1 = CDbl(PRT_URISHI_KEI.URI1) / CDbl(PRT_URISHI_KEI.URI2) * 100
        End If

        If PRT_URISHI_KEI.URI3 = 0 Then
            PRT_URISHI_KEI.RIT2 = 0
        Else
            ' RIT2 compares the same URI1 with URI3, the value just loaded from M_YSAN.
            PRT_URISHI_KEI.RIT2 = CDbl(PRT_URISHI_KEI.URI1) / CDbl(PRT_URISHI_KEI.URI3) * 100
        End If

        '*** 仕入高

        If PRT_URISHI_KEI.SHI2 = 0 Then
            PRT_URISHI_KEI.RIT3 = 0
        Else
            PRT_URISHI_KEI.RIT3 = CDbl(PRT_URISHI_KEI.SHI1) / CDbl(PRT_URISHI_KEI.SHI2) * 100
        End If

        If PRT_URISHI_KEI.SHI3 = 0 Then
            PRT_URISHI_KEI.RIT4 = 0
        Else
            PRT_URISHI_KEI.RIT4 = CDbl(PRT_URISHI_KEI.SHI1) / CDbl(PRT_URISHI_KEI.SHI3) * 100
        End If

        '*** 在庫額

        If PRT_URISHI_KEI.ZAI2 = 0 Then
            PRT_URISHI_KEI.RIT5 = 0
        Else
            PRT_URISHI_KEI.RIT5 = CDbl(PRT_URISHI_KEI.ZAI1) / CDbl(PRT_URISHI_KEI.ZAI2) * 100
        End If

        '*** 粗利額

        If PRT_URISHI_KEI.ARA2 = 0 Then
            PRT_URISHI_KEI.RIT6 = 0
        Else
            PRT_URISHI_KEI.RIT6 = CDbl(PRT_URISHI_KEI.ARA1) / CDbl(PRT_URISHI_KEI.ARA2) * 100
        End If

        '*** 累計項目

        PRT_URISHI_ZEN.URI1 += PRT_URISHI_KEI.URI1
        ' Only amount columns are carried into PRT_URISHI_ZEN; ZAI2, ARA2 and the RIT ratios are
        ' not, so total-row ratios must be worked out again from these sums. Each call adds once,
        ' so calling twice for the same row counts it twice.
        PRT_URISHI_ZEN.URI2 += PRT_URISHI_KEI.URI2
        PRT_URISHI_ZEN.URI3 += PRT_URISHI_KEI.URI3
        PRT_URISHI_ZEN.SHI1 += PRT_URISHI_KEI.SHI1
        PRT_URISHI_ZEN.SHI2 += PRT_URISHI_KEI.SHI2
        PRT_URISHI_ZEN.SHI3 += PRT_URISHI_KEI.SHI3
        PRT_URISHI_ZEN.ZAI1 += PRT_URISHI_KEI.ZAI1
        PRT_URISHI_ZEN.GEN1 += PRT_URISHI_KEI.GEN1
        PRT_URISHI_ZEN.ARA1 += PRT_URISHI_KEI.ARA1

    End Sub

    ''' <summary>
    ''' Draws one page of up to 35 rows from HOUSYU_SYUKEI, starting at m_PrintCount, and asks for
    ''' another page while rows remain. Slot 0 of PRT_RETSU is the name column; its text and width
    ''' are not set in this method.
    ''' </summary>
    Public Sub 調剤報酬レポート_印刷(ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Dim stf As StringFormat = Nothing

        Try

            stf = New StringFormat()
            stf.Alignment = StringAlignment.Far

            Dim J As Integer
            Dim cnt As Integer
            Dim x As Integer
            Dim y As Integer
            Dim yoko As Integer
            Dim i As Integer
            Dim p1 As Integer
            Dim p2 As Integer
            Dim ページサイズ As Integer
            Dim 行高さ As Integer

            Dim yy As Integer

            y = SYS_PRINT_TOP
            x = 50
            ページサイズ = 35
            p1 = 1120

            ' "/" yields a Double, so Ceiling counts a partial page; 71 rows over 35 is 2.03,
            ' giving 3 pages.
            m_Pmax = System.Math.Ceiling(HOUSYU_SYUKEI_CNT / ページサイズ)

            ' Slots 1 and 2 are set only for the titles below. The detail rows read slots 1 to
            ' 11 by fixed index, so these assignments must stay in the same order.
            J = 1
            If SYS_REPORT_TITLE = "日別調剤報酬" Then
                PRT_RETSU(J).RNAME = ""
                PRT_RETSU(J).RHABA = 50
                J += 1
                PRT_RETSU(J).RNAME = "レセ件数"
                PRT_RETSU(J).RHABA = 50
            ElseIf SYS_REPORT_TITLE = "保険種別別実績" OrElse SYS_REPORT_TITLE = "医療機関別実績" OrElse SYS_REPORT_TITLE = "薬剤師別実績" Then
                PRT_RETSU(J).RNAME = "構成比率"
                PRT_RETSU(J).RHABA = 50
                J += 1
                PRT_RETSU(J).RNAME = "レセ件数"
                PRT_RETSU(J).RHABA = 50
            End If

            ' With a matched title the nine fixed columns take slots 3 to 11 and PRT_RETSU_CNT
            ' ends at 12. With any other title they take slots 2 to 10 and the count is 11.
            J += 1
            PRT_RETSU(J).RNAME = "　調剤技術料"
            PRT_RETSU(J).RHABA = 80
            J += 1
            PRT_RETSU(J).RNAME = "　薬学管理料"
            PRT_RETSU(J).RHABA = 80
            J += 1
            PRT_RETSU(J).RNAME = "　薬　剤　料"
            PRT_RETSU(J).RHABA = 80
            J += 1
            PRT_RETSU(J).RNAME = "特保医療材料"
            PRT_RETSU(J).RHABA = 80
            J += 1
            PRT_RETSU(J).RNAME = "　 合計点数"
            PRT_RETSU(J).RHABA = 80
            J += 1
            PRT_RETSU(J).RNAME = "　 患者負担金"
            PRT_RETSU(J).RHABA = 90
            J += 1
            PRT_RETSU(J).RNAME = "　　請 求 額"
            PRT_RETSU(J).RHABA = 90
            J += 1
            PRT_RETSU(J).RNAME = "　 容 器 代"
            PRT_RETSU(J).RHABA = 70
            J += 1
            PRT_RETSU(J).RNAME = "　 そ の 他"
            PRT_RETSU(J).RHABA = 70

            ' PRT_RETSU_CNT is one past the last filled slot, which the heading loop's bound of
            ' PRT_RETSU_CNT - 1 relies on.
            J += 1
            PRT_RETSU_CNT = J

            yy = y
            e.Graphics.DrawString("■" & SYS_REPORT_TITLE, F(12, "", ""), Brushes.Black, x, yy)
            e.Graphics.DrawString(SYS_PRINT_JYOKEN, F(9, "", ""), Brushes.Black, 225, yy + 3)
            e.Graphics.DrawString(Format(Now, "yyyy/MM/dd HH:mm"), F(6, "", ""), Brushes.Black, p1, yy, stf)

            yy += 22
            Dim printedText3 As String = "店舗 ： " & SYS_REPORT_JOKEN_TENBAN.ToString("D3") & " " & SYS_REPORT_JOKEN_TENMEI
            printedText3 = printedText3 & Space(20)
            ' A single month shows once; a range shows both months joined by a tilde.
            If cmbYYMM1.Text = cmbYYMM2.Text Then
                printedText3 = printedText3 & "集計期間 ： " & cmbYYMM1.Text
            Else
                printedText3 = printedText3 & "集計期間 ： " & cmbYYMM1.Text & " ～ " & cmbYYMM2.Text
            End If
            e.Graphics.DrawString(printedText3, F(9, "", ""), Brushes.Black, x, yy)
            e.Graphics.DrawString("PAGE " & CStr(m_Page) & " / " & m_Pmax, F(7, "", ""), Brushes.Black, p1, yy, stf)
            yy += 18
            e.Graphics.DrawLine(P1B, x, yy, p1, yy)

            yy += 3
            yoko = x + 10
            e.Graphics.DrawString(PRT_RETSU(0).RNAME, F(8, "", ""), Brushes.Black, yoko, yy - 1)
            yoko += PRT_RETSU(0).RHABA

            ' Each heading is right-aligned at the running total of column widths, so its right
            ' edge falls where the detail values end. Empty names, such as slot 1 for 日別調剤報酬, add
            ' no width and draw nothing.
            For J = 1 To PRT_RETSU_CNT - 1
                If PRT_RETSU(J).RNAME <> "" Then
                    yoko += PRT_RETSU(J).RHABA
                    e.Graphics.DrawString(PRT_RETSU(J).RNAME, F(8, "", ""), Brushes.Black, yoko, yy - 1, stf)
                End If
            Next
            yy += 12
            e.Graphics.DrawLine(P1B, x, yy, p1, yy)
            yy += 2
            行高さ = 4
            i = HOUSYU_SYUKEI.Length
            ' m_PrintCount keeps its value between PrintPage calls, so each page resumes at the
            ' first unprinted row and stops early when the data runs out.
            For cnt = 0 To ページサイズ - 1
                If m_PrintCount > HOUSYU_SYUKEI_CNT - 1 Then
                    Exit For
                End If
                J = m_PrintCount

                yy += 4
                yoko = x + 10

                If SYS_REPORT_TITLE = "医療機関別実績" Then
                    ' Blank codes become six spaces, and this change is written back into
                    ' HOUSYU_SYUKEI, so the name that follows starts at a consistent offset. This
                    ' title cuts code plus name to 22 characters at 7 point; 薬剤師別実績 uses 16
                    ' characters at 8 point; other titles show only the trimmed M0030.
                    If HOUSYU_SYUKEI(J).M0030 = "" Then
                        HOUSYU_SYUKEI(J).M0030 = Space(6)
                    End If
                    e.Graphics.DrawString(Strings.Left(HOUSYU_SYUKEI(J).M0030 & " " & HOUSYU_SYUKEI(J).M0035, 22), F(7, "", ""), Brushes.Black, yoko, yy - 1)
                ElseIf SYS_REPORT_TITLE = "薬剤師別実績" Then
                    e.Graphics.DrawString(Strings.Left(HOUSYU_SYUKEI(J).M0030 & " " & HOUSYU_SYUKEI(J).M0035, 16), F(8, "", ""), Brushes.Black, yoko, yy - 1)
                Else
                    e.Graphics.DrawString(Strings.Left(HOUSYU_SYUKEI(J).M0030.Trim(), 16), F(8, "", ""), Brushes.Black, yoko, yy - 1)
                End If

                yoko = yoko + PRT_RETSU(0).RHABA
                ' The percentage column is drawn, and its width added, only when slot 1 has a
                ' name, matching the heading loop so 日別調剤報酬 rows stay aligned.
                If PRT_RETSU(1).RNAME <> "" Then
                    yoko = yoko + PRT_RETSU(1).RHABA
                    e.Graphics.DrawString(HOUSYU_SYUKEI(J).M0040.ToString("0.0") & "%", F(8, "", ""), Brushes.Black, yoko, yy - 1, stf)
                End If

                ' The remaining amounts use fixed slots 2 to 11 in "#,0" format, so zero prints as
                ' 0.
                yoko = yoko + PRT_RETSU(2).RHABA
                e.Graphics.DrawString(HOUSYU_SYUKEI(J).M0060.ToString("#,0"), F(8, "", ""), Brushes.Black, yoko, yy - 1, stf)
                yoko = yoko + PRT_RETSU(3).RHABA
                e.Graphics.DrawString(HOUSYU_SYUKEI(J).M0070.ToString("#,0"), F(8, "", ""), Brushes.Black, yoko, yy - 1, stf)
                yoko = yoko + PRT_RETSU(4).RHABA
                e.Graphics.DrawString(HOUSYU_SYUKEI(J).M0080.ToString("#,0"), F(8, "", ""), Brushes.Black, yoko, yy - 1, stf)
                yoko = yoko + PRT_RETSU(5).RHABA
                e.Graphics.DrawString(HOUSYU_SYUKEI(J).M0090.ToString("#,0"), F(8, "", ""), Brushes.Black, yoko, yy - 1, stf)
                yoko = yoko + PRT_RETSU(6).RHABA
                e.Graphics.DrawString(HOUSYU_SYUKEI(J).M0100.ToString("#,0"), F(8, "", ""), Brushes.Black, yoko, yy - 1, stf)
                yoko = yoko + PRT_RETSU(7).RHABA
                e.Graphics.DrawString(HOUSYU_SYUKEI(J).M0110.ToString("#,0"), F(8, "", ""), Brushes.Black, yoko, yy - 1, stf)
                yoko = yoko + PRT_RETSU(8).RHABA
                e.Graphics.DrawString(HOUSYU_SYUKEI(J).M0120.ToString("#,0"), F(8, "", ""), Brushes.Black, yoko, yy - 1, stf)
                yoko = yoko + PRT_RETSU(9).RHABA
                e.Graphics.DrawString(HOUSYU_SYUKEI(J).M0130.ToString("#,0"), F(8, "", ""), Brushes.Black, yoko, yy - 1, stf)
                yoko = yoko + PRT_RETSU(10).RHABA
                e.Graphics.DrawString(HOUSYU_SYUKEI(J).M0140.ToString("#,0"), F(8, "", ""), Brushes.Black, yoko, yy - 1, stf)
                yoko = yoko + PRT_RETSU(11).RHABA
                e.Graphics.DrawString(HOUSYU_SYUKEI(J).M0150.ToString("#,0"), F(8, "", ""), Brushes.Black, yoko, yy - 1, stf)

                yy += 14
                ' Rows are separated by gray lines, except the 35th, which gets a black line as
                ' the page's bottom border.
                If cnt < ページサイズ - 1 Then
                    e.Graphics.DrawLine(P1G, x, yy, p1, yy)
                Else
                    e.Graphics.DrawLine(P1B, x, yy, p1, yy)
                End If

                m_PrintCount += 1

            Next

            ' Closes the table with a black line under the last printed row, including on a short
            ' final page.
            e.Graphics.DrawLine(P1B, x, yy, p1, yy)

            ' Rows remain whenever m_PrintCount has not reached HOUSYU_SYUKEI_CNT, so the page
            ' number advances and printing continues.
            If HOUSYU_SYUKEI_CNT > m_PrintCount Then
                '次ページあり
                m_Page += 1
                e.HasMorePages = True
            Else
                '次ページなし
                e.HasMorePages = False
                ' Resetting here lets the next print job start again at page 1 and the first row.
                m_Page = 1
                m_PrintCount = 0
            End If

        Catch oExcept As Exception
            ' On an exception the message is shown, and m_Page and m_PrintCount are left as they
            ' were.
            ERROR_MESSAGE("", "調剤報酬レポート", oExcept.Message)
        Finally
            If stf IsNot Nothing Then stf.Dispose()
        End Try

    End Sub

    '***************************************************************************
    '*                   時間帯別来局数・売上集計
    '***************************************************************************
    Public Function 時間帯別実績_集計(ByRef strSELYM1 As String, ByRef strSELYM2 As String) As Integer
        ' Fills JIKANTAI_SYUKEI with counts by day of month and hour band for the chosen month or
        ' range. Returns 0 on success, or -1 after storing the exception message in
        ' SYS_PRINT_ERROR.
        Dim i As Integer
        Dim ii As Integer
        Dim kk As Integer
        Dim IDX As Integer

        Dim WW_MOJI1 As String
        Dim WW_MOJI2 As Integer
        Dim WW_HIZUKE As Integer
        Dim WW_JIKAN As Integer
        Dim WW_KENSU As Integer

        SYS_REPORT_ERROR = ""

        Try

            ' Clearing all 32 × 14 cells keeps counts from an earlier run out; row 0 stays zero
            ' because days run from 1 to 31.
            For i = 0 To 31
                For ii = 0 To 13
                    JIKANTAI_SYUKEI(i, ii) = 0
                Next ii
            Next i

            WW_MOJI1 = "SELECT d0060, d1010, COUNT(d1010) AS KENSU"
            WW_MOJI1 = WW_MOJI1 & " FROM  d_rezept"
            WW_MOJI1 = WW_MOJI1 & " WHERE userid         = " & SYS_REPORT_JOKEN_USERID
            If strSELYM1 = strSELYM2 Then
                ' The month text is cut to characters 1–4 and 6–7, dropping the separator at
                ' position 5, and compared with the first six characters of d0060. The clauses are
                ' joined with the %a% token as written.
                WW_MOJI1 = WW_MOJI1 & "   %a% LEFT(d0060, 6) = '" & Mid(strSELYM1, 1, 4) & Mid(strSELYM1, 6, 2) & "'"
            Else
                WW_MOJI1 = WW_MOJI1 & "   %a% LEFT(d0060, 6) >= '" & Mid(strSELYM1, 1, 4) & Mid(strSELYM1, 6, 2) & "'"
                WW_MOJI1 = WW_MOJI1 & "   %a% LEFT(d0060, 6) <= '" & Mid(strSELYM2, 1, 4) & Mid(strSELYM2, 6, 2) & "'"
            End If

            WW_MOJI1 = WW_MOJI1 & " GROUP BY d0060, d1010"
            WW_MOJI1 = WW_MOJI1 & " ORDER BY d0060, d1010"

            ' The query is handed over through MySQL_MODE and MySQL_SQL, and the dialog runs
            ' modally; results are read back from MySQL_REC and MySQL_CNT once it closes.
            MySQL_MODE = "select"
            MySQL_SQL = WW_MOJI1
            frm09OnRegiDB.ShowDialog()

            ' Only records 1 to MySQL_CNT - 2 are read, so the first and last entries are skipped.
            ' Each record holds date, hour and count separated by "<>".
            For i = 1 To MySQL_CNT - 2
                Dim ArrData1() As String = Split(MySQL_REC(i), "<>")
                ReDim Preserve HOUSYU_SYUKEI(i - 1)
                WW_MOJI1 = ArrData1(0)
                WW_MOJI2 = ArrData1(1)
                WW_KENSU = ArrData1(2)

                ' Characters 7 and 8 of d0060 give the day of month, used as the grid row;
                ' non-numeric text makes CInt throw, and the function returns -1.
                WW_HIZUKE = CInt(Mid(WW_MOJI1, 7, 2))
                ' Hours up to 8 share band 0, hours 9 to 19 map to bands 1 to 11, and anything
                ' else goes to band 12. For example, a count of 3 at hour 14 on day 05 adds 3 to
                ' cell (5, 6) and to the day total in column 13.
                Select Case WW_MOJI2
                    Case 0 To 8
                        WW_JIKAN = 0
                    Case 9
                        WW_JIKAN = 1
                    Case 10
                        WW_JIKAN = 2
                    Case 11
                        WW_JIKAN = 3
                    Case 12
                        WW_JIKAN = 4
                    Case 13
                        WW_JIKAN = 5
                    Case 14
                        WW_JIKAN = 6
                    Case 15
                        WW_JIKAN = 7
                    Case 16
                        WW_JIKAN = 8
                    Case 17
                        WW_JIKAN = 9
                    Case 18
                        WW_JIKAN = 10
                    Case 19
                        WW_JIKAN = 11
                    Case Else
                        WW_JIKAN = 12
                End Select
                ' Rows are keyed by day of month alone, so a multi-month range adds the same day
                ' of each month into one row.
                JIKANTAI_SYUKEI(WW_HIZUKE, WW_JIKAN) += WW_KENSU
                JIKANTAI_SYUKEI(WW_HIZUKE, 13) += WW_KENSU
            Next i

            ' The chart always fits one page.
            m_Pmax = 1

            Return 0

        Catch oExcept As Exception
            SYS_PRINT_ERROR = oExcept.Message
            Return -1
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Prints the hourly chart on a single page: a ruled frame, 14 hour columns, and one row per
    ''' date of the month in cmbYYMM1, with values taken from JIKANTAI_SYUKEI.
    ''' </summary>
    Public Sub 時間帯別受付状況_印刷(ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Try

            Dim stf As New StringFormat()
            stf.Alignment = StringAlignment.Far

            Dim i As Integer
            Dim S As String()
            Dim J As Integer

            Dim cnt As Integer
            Dim x As Integer
            Dim y As Integer
            Dim yoko As Integer
            Dim p1 As Integer
            Dim ページサイズ As Integer
            Dim 明細行高さ As Integer
            Dim 明細行幅 As Integer
            Dim 基準幅 As Integer
            Dim 枠上 As Short
            Dim 枠下 As Short
            Dim 枠左 As Integer
            Dim 枠右 As Short

            y = SYS_PRINT_TOP
            x = 50
            ページサイズ = 20

            明細行幅 = 36
            基準幅 = 58
            明細行高さ = 15

            枠下 = 26 + (ページサイズ * (明細行幅 + 1))
            枠右 = x + 60 + (基準幅 * 明細行高さ)
            枠左 = x

            ' The frame bottom is fixed at 26 + 20 × 37 = 766 and its right edge at 50 + 60 + 58 ×
            ' 15 = 980, however many dates print. The timestamp and page number are right-aligned
            ' at that edge.
            e.Graphics.DrawString("■" & SYS_REPORT_TITLE, F(12, "", ""), Brushes.Black, x, y)
            e.Graphics.DrawString(Format(Now, "yyyy/MM/dd HH:mm:ss"), F(6, "", ""), Brushes.Black, 枠右, y, stf)

            y += 22
            Dim printedText4 As String = "店舗 ： " & SYS_REPORT_JOKEN_TENBAN.ToString("D3") & " " & SYS_REPORT_JOKEN_TENMEI
            printedText4 = printedText4 & Space(20)
            printedText4 = printedText4 & "集計年月 ： " & cmbYYMM1.Text
            If cmbYYMM1.Text <> cmbYYMM2.Text Then
                printedText4 &= " ～ " & cmbYYMM2.Text
            End If
            e.Graphics.DrawString(printedText4, F(9, "", ""), Brushes.Black, x, y)
            e.Graphics.DrawString("PAGE " & CStr(m_Page) & " / " & m_Pmax, F(7, "", ""), Brushes.Black, 枠右, y, stf)

            y += 15
            枠上 = y
            e.Graphics.DrawLine(P1B, 枠左, 枠上, 枠左, 枠下)
            e.Graphics.DrawLine(P1B, x, y, 枠右, y)

            枠左 = 枠左 + 118
            ' The date column ends 118 right of x, at 168; the 14 hour cells of 58 each then end
            ' at 168 + 812 = 980, the frame's right edge.
            e.Graphics.DrawLine(P1B, 枠左, 枠上, 枠左, 枠下)

            ' A diagonal rule splits the corner cell between the 時間 and 日付 labels.
            e.Graphics.DrawLine(P1B, x, y, 枠左, y + 25)

            y += 4
            e.Graphics.DrawString("時間", F(7, "", ""), Brushes.Black, x + 80, y)

            S = " 8時以前,　 9時,　10時,　11時,　12時,　13時,　14時,　15時,　16時,　17時,　18時,　19時,20時以降,　合計".Split(","c)

            For i = 0 To S.Length - 1
                ' Each label is drawn at its cell's left edge before 枠左 moves 58 right and the
                ' cell's right border is drawn.
                e.Graphics.DrawString(S(i), F(9, "", ""), Brushes.Black, 枠左, y + 3)
                枠左 += 基準幅
                e.Graphics.DrawLine(P1B, 枠左, 枠上, 枠左, 枠下)
            Next

            y += 10
            e.Graphics.DrawString("日付", F(7, "", ""), Brushes.Black, x + 30, y)

            y += 11
            e.Graphics.DrawLine(P1B, x, y, 枠右, y)

            y += 6

            ' Tries days 1 to 31; IsDate rejects days the month lacks, and dates after today are
            ' skipped, so the current month prints only up to today.
            For i = 0 To 30

                Dim W_HIZUKE As String = cmbYYMM1.Text & (i + 1).ToString("D2") & "日"
                If IsDate(W_HIZUKE) = True Then
                    If CDate(W_HIZUKE) <= Today Then

                        ' Weekday returns 1 for Sunday by default, so Mid picks the matching
                        ' character of the seven-character string. The next line drops the first
                        ' five characters of the text.
                        W_HIZUKE = W_HIZUKE & "(" & Mid("日月火水木金土", Weekday(CDate(W_HIZUKE)), 1) & ")"
                        枠左 = x + 20
                        e.Graphics.DrawString(Mid(W_HIZUKE, 6), F(9, "", ""), Brushes.Black, 枠左, y)
                        枠左 += 95
                        ' Values start from x + 20 + 95 = 165 and each is right-aligned 58 further
                        ' on, so the first ends at 223, just inside the first hour cell. "#,#"
                        ' turns zero into an empty string, leaving those cells blank.
                        For J = 0 To S.Length - 1
                            枠左 += 基準幅
                            e.Graphics.DrawString(JIKANTAI_SYUKEI(i + 1, J).ToString("#,#"), F(9, "", ""), Brushes.Black, 枠左, y, stf)
                        Next

                        y += 15
                        e.Graphics.DrawLine(P1B, x, y, 枠右, y)
                        y += 5
                    End If
                End If

            Next

            e.Graphics.DrawLine(P1B, x, 枠下, 枠右, 枠下)

            ' No further page is requested, and the counters are reset just as the paged report
            ' resets them after its last page.
            e.HasMorePages = False
            m_Page = 1
            m_PrintCount = 0

        Catch oExcept As Exception
            ERROR_MESSAGE("", "JIKANTAI_URIAGE_REPORT", oExcept.Message)
        Finally
        End Try

    End Sub

End Class
