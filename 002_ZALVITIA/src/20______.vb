' Draws one page of the monthly sales and purchase report onto a print event's graphics surface,
' using row data, column definitions and page counters held in shared state. The header shows the
' title, conditions, print time and page number, followed by column captions taken from the
' PRT_RETSU definitions. Detail rows are read from PRT_URISHI, starting at m_PrintCount and
' running for up to PRT_PRTDATA_GYOSU rows. A subtotal line is printed whenever the BGRP key
' changes and again at the end of the page, and a grand-total line follows. Each call advances
' m_PrintCount and m_Page, and sets HasMorePages so the print engine keeps calling it until every
' row is printed.
Option Strict Off
Option Explicit On

Partial Public Class frm20月間実績帳票
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Called once per page from a PrintPage handler. The caller must set m_PrintCount to the first
    ''' row to print, and m_Page and m_Pmax for the page caption, before the first page. Every
    ''' string uses STF with Far alignment, so px is the right edge of a number, while names drawn
    ''' without STF start at px.
    ''' </summary>
    Public Sub 売上仕入月報_印刷(ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Try

            Dim STF As New System.Drawing.StringFormat
            STF.Alignment = StringAlignment.Far
            ' tx is the left margin and yw the right margin, so every horizontal rule runs from tx
            ' to yw. ox is a fixed y position for the closing rule at the bottom of the page. oy
            ' starts at the shared top offset and moves down the page.
            Dim fs As Integer = SYS_PRINT_TOP
            Dim tx As Integer = 50
            Dim yw As Integer = 1120
            Dim ox As Integer = 755
            Dim oy As Integer
            Dim px As Integer

            oy = fs
            e.Graphics.DrawString("■" & SYS_REPORT_TITLE, f12, Brushes.Black, tx, oy)
            e.Graphics.DrawString(SYS_PRINT_JYOKEN, F(9, "", ""), Brushes.Black, 225, oy + 3)
            ' Because STF is right-aligned, the timestamp and the page caption end exactly at the
            ' right margin yw.
            e.Graphics.DrawString(Format(Now, "yyyy/MM/dd HH:mm"), F(6, "", ""), Brushes.Black, yw, oy, STF)

            oy = oy + 22
            px = tx
            e.Graphics.DrawString(SYS_PRINT_JYOKEN2, F(9, "", ""), Brushes.Black, px, oy)
            e.Graphics.DrawString("PAGE " & m_Page & " / " & m_Pmax, F(7, "", ""), Brushes.Black, yw, oy, STF)

            oy = oy + 18
            e.Graphics.DrawLine(p1b, tx, oy, yw, oy)
            oy = oy + 3
            ' The caption loop starts at index 1, so entry 0 of PRT_RETSU is never drawn. An entry
            ' with an empty RNAME is skipped without moving px. For an "R" column, px first moves
            ' by the width and the caption is drawn right-aligned at that edge, then a 5-unit gap
            ' is added. For an "L" column, the caption is drawn at px and then px moves by the
            ' width. Example: with px=60, an "R" column 40 wide ends at 100 and the next column
            ' starts at 105.
            px = tx + 10
            For i = 1 To mod43実績集計表.PRT_RETSU_CNT - 1
                If PRT_RETSU(i).RNAME <> "" Then
                    If PRT_RETSU(i).RALGN = "R" Then
                        px = px + PRT_RETSU(i).RHABA
                        e.Graphics.DrawString(PRT_RETSU(i).RNAME, F(8, "", ""), Brushes.Black, px, oy - 1, STF)
                        px = px + 5
                    End If
                    If PRT_RETSU(i).RALGN = "L" Then
                        e.Graphics.DrawString(PRT_RETSU(i).RNAME, F(8, "", ""), Brushes.Black, px, oy - 1)
                        px = px + PRT_RETSU(i).RHABA
                    End If
                End If
            Next

            oy = oy + 12
            e.Graphics.DrawLine(p1b, tx, oy, yw, oy)
            oy = oy + 4

            ' The BGRP of the first row on the page seeds the group key, so m_PrintCount must
            ' point to an existing row.
            OLDKEY = PRT_URISHI(m_PrintCount).BGRP
            ' The running subtotal (KEI) and the grand total (ZEN) are zeroed on every page. A
            ' subtotal therefore covers only the rows printed on the current page, even when a
            ' group carries over from the previous page.
            PRT_URISHI_KEI.URI1 = 0
            PRT_URISHI_KEI.URI2 = 0
            PRT_URISHI_KEI.URI3 = 0
            PRT_URISHI_KEI.SHI1 = 0
            PRT_URISHI_KEI.SHI2 = 0
            PRT_URISHI_KEI.SHI3 = 0
            PRT_URISHI_ZEN.URI1 = 0
            PRT_URISHI_ZEN.URI2 = 0
            PRT_URISHI_ZEN.URI3 = 0
            PRT_URISHI_ZEN.SHI1 = 0
            PRT_URISHI_ZEN.SHI2 = 0
            PRT_URISHI_ZEN.SHI3 = 0
            PRT_URISHI_ZEN.ZAI1 = 0
            PRT_URISHI_ZEN.GEN1 = 0
            PRT_URISHI_ZEN.ARA1 = 0

            OLDKEY = PRT_URISHI(m_PrintCount).BGRP

            Dim PCNT As Integer
            ' L counts rows on this page, and PCNT is the absolute row index. When PCNT reaches
            ' PRT_PRTDATA_CNT there is no such row. PCNT is moved back to the last row printed and
            ' the loop exits, so the later step m_PrintCount = PCNT + 1 equals PRT_PRTDATA_CNT and
            ' printing stops.
            For L = 0 To PRT_PRTDATA_GYOSU - 1
                PCNT = m_PrintCount + L
                If PCNT = PRT_PRTDATA_CNT Then
                    PCNT = PCNT - 1
                    Exit For
                End If
                ' When the row's group key differs from the previous one, the finished group's
                ' subtotal is drawn before the new row. 売上仕入月報_小計計算 is called first, and the ratio
                ' fields (RIT*) printed on this line come from KEI as it stands after that call.
                ' The column walk repeats the header widths plus the 5-unit gap, so each value
                ' lines up under its caption.
                If OLDKEY <> PRT_URISHI(PCNT).BGRP Then
                    売上仕入月報_小計計算(OLDKEY)
                    e.Graphics.DrawLine(p1b, tx, oy, yw, oy)
                    oy = oy + 4
                    px = tx + 10
                    px = px + PRT_RETSU(1).RHABA + 5
                    e.Graphics.DrawString("調剤合計", F(8, "", ""), Brushes.Black, px, oy)
                    px = px + PRT_RETSU(2).RHABA
                    px = px + PRT_RETSU(3).RHABA
                    e.Graphics.DrawString(PRT_URISHI_KEI.URI1.ToString("#,0"), F(8, "", ""), Brushes.Black, px, oy, STF)
                    px = px + PRT_RETSU(4).RHABA + 5
                    e.Graphics.DrawString(PRT_URISHI_KEI.URI2.ToString("#,0"), F(8, "", ""), Brushes.Black, px, oy, STF)
                    px = px + PRT_RETSU(5).RHABA + 5
                    e.Graphics.DrawString(PRT_URISHI_KEI.RIT1.ToString("0.0"), F(8, "", ""), Brushes.Black, px, oy, STF)
                    px = px + PRT_RETSU(6).RHABA + 5
                    e.Graphics.DrawString(PRT_URISHI_KEI.URI3.ToString("#,0"), F(8, "", ""), Brushes.Black, px, oy, STF)
                    px = px + PRT_RETSU(7).RHABA + 5
                    e.Graphics.DrawString(PRT_URISHI_KEI.RIT2.ToString("0.0"), F(8, "", ""), Brushes.Black, px, oy, STF)
                    px = px + PRT_RETSU(8).RHABA + 5
                    e.Graphics.DrawString(PRT_URISHI_KEI.SHI1.ToString("#,0"), F(8, "", ""), Brushes.Black, px, oy, STF)
                    px = px + PRT_RETSU(9).RHABA + 5
                    e.Graphics.DrawString(PRT_URISHI_KEI.SHI2.ToString("#,0"), F(8, "", ""), Brushes.Black, px, oy, STF)
                    px = px + PRT_RETSU(10).RHABA + 5
                    e.Graphics.DrawString(PRT_URISHI_KEI.RIT3.ToString("0.0"), F(8, "", ""), Brushes.Black, px, oy, STF)
                    px = px + PRT_RETSU(11).RHABA + 5
                    e.Graphics.DrawString(PRT_URISHI_KEI.SHI3.ToString("#,0"), F(8, "", ""), Brushes.Black, px, oy, STF)
                    px = px + PRT_RETSU(12).RHABA + 5
                    e.Graphics.DrawString(PRT_URISHI_KEI.RIT4.ToString("0.0"), F(8, "", ""), Brushes.Black, px, oy, STF)
                    px = px + PRT_RETSU(13).RHABA + 5
                    e.Graphics.DrawString(PRT_URISHI_KEI.ZAI1.ToString("#,0"), F(8, "", ""), Brushes.Black, px, oy, STF)
                    px = px + PRT_RETSU(14).RHABA + 5
                    e.Graphics.DrawString(PRT_URISHI_KEI.RIT5.ToString("0.0"), F(8, "", ""), Brushes.Black, px, oy, STF)
                    px = px + PRT_RETSU(15).RHABA + 5
                    e.Graphics.DrawString(PRT_URISHI_KEI.GEN1.ToString("#,0"), F(8, "", ""), Brushes.Black, px, oy, STF)
                    px = px + PRT_RETSU(16).RHABA + 5
                    e.Graphics.DrawString(PRT_URISHI_KEI.ARA1.ToString("#,0"), F(8, "", ""), Brushes.Black, px, oy, STF)
                    px = px + PRT_RETSU(17).RHABA + 5
                    e.Graphics.DrawString(PRT_URISHI_KEI.RIT6.ToString("0.0"), F(8, "", ""), Brushes.Black, px, oy, STF)

                    oy = oy + 14
                    e.Graphics.DrawLine(p1b, tx, oy, yw, oy)
                    ' The key is switched to the new group and the four accumulated amounts are
                    ' cleared, so the next subtotal starts from this row.
                    OLDKEY = PRT_URISHI(PCNT).BGRP
                    PRT_URISHI_KEI.URI1 = 0
                    PRT_URISHI_KEI.URI2 = 0
                    PRT_URISHI_KEI.SHI1 = 0
                    PRT_URISHI_KEI.SHI2 = 0
                End If

                ' The row ratios are percentages guarded against a zero divisor. For example,
                ' URI1=1500 and URI2=2000 give RIT1 = 75, printed as "75.0". URI2=0 gives 0
                ' instead of a division error.
                If PRT_URISHI(PCNT).URI2 = 0 Then
                    PRT_URISHI(PCNT).RIT1 = 0
                Else
                    PRT_URISHI(PCNT).RIT1 = PRT_URISHI(PCNT).URI1 / PRT_URISHI(PCNT).URI2 * 100
                End If
                If PRT_URISHI(PCNT).SHI2 = 0 Then
                    PRT_URISHI(PCNT).RIT3 = 0
                Else
                    PRT_URISHI(PCNT).RIT3 = PRT_URISHI(PCNT).SHI1 / PRT_URISHI(PCNT).SHI2 * 100
                End If

                oy = oy + 4
                ' BUMN is drawn right-aligned so that it ends at the first column's edge, and BNAM
                ' starts 5 units to the right of it.
                px = tx + 10
                px = px + PRT_RETSU(1).RHABA
                e.Graphics.DrawString(PRT_URISHI(PCNT).BUMN, F(8, "", ""), Brushes.Black, px, oy, STF)
                px = px + 5
                e.Graphics.DrawString(PRT_URISHI(PCNT).BNAM, F(8, "", ""), Brushes.Black, px, oy)
                px = px + PRT_RETSU(2).RHABA
                px = px + PRT_RETSU(3).RHABA
                e.Graphics.DrawString(PRT_URISHI(PCNT).URI1.ToString("#,0"), F(8, "", ""), Brushes.Black, px, oy, STF)
                px = px + PRT_RETSU(4).RHABA + 5
                e.Graphics.DrawString(PRT_URISHI(PCNT).URI2.ToString("#,0"), F(8, "", ""), Brushes.Black, px, oy, STF)
                px = px + PRT_RETSU(5).RHABA + 5
                e.Graphics.DrawString(PRT_URISHI(PCNT).RIT1.ToString("0.0"), F(8, "", ""), Brushes.Black, px, oy, STF)
                ' Columns 6–7, 11–12 and 14–15 have no value in a detail row, but their widths are
                ' still added so that later values stay under their captions.
                px = px + PRT_RETSU(6).RHABA + 5
                px = px + PRT_RETSU(7).RHABA + 5
                px = px + PRT_RETSU(8).RHABA + 5
                e.Graphics.DrawString(PRT_URISHI(PCNT).SHI1.ToString("#,0"), F(8, "", ""), Brushes.Black, px, oy, STF)
                px = px + PRT_RETSU(9).RHABA + 5
                e.Graphics.DrawString(PRT_URISHI(PCNT).SHI2.ToString("#,0"), F(8, "", ""), Brushes.Black, px, oy, STF)
                px = px + PRT_RETSU(10).RHABA + 5
                e.Graphics.DrawString(PRT_URISHI(PCNT).RIT3.ToString("0.0"), F(8, "", ""), Brushes.Black, px, oy, STF)
                px = px + PRT_RETSU(11).RHABA + 5
                px = px + PRT_RETSU(12).RHABA + 5
                px = px + PRT_RETSU(13).RHABA + 5
                ' The format "#,#" prints nothing when ZAI1 is zero. The other amounts use "#,0",
                ' which prints 0.
                e.Graphics.DrawString(PRT_URISHI(PCNT).ZAI1.ToString("#,#"), F(8, "", ""), Brushes.Black, px, oy, STF)
                px = px + PRT_RETSU(14).RHABA + 5
                px = px + PRT_RETSU(15).RHABA + 5
                oy = oy + 14
                ' Only URI1, URI2, SHI1 and SHI2 are added to the subtotal here. The other KEI
                ' fields printed on subtotal lines are left to 売上仕入月報_小計計算.
                PRT_URISHI_KEI.URI1 += PRT_URISHI(PCNT).URI1
                PRT_URISHI_KEI.URI2 += PRT_URISHI(PCNT).URI2
                PRT_URISHI_KEI.SHI1 += PRT_URISHI(PCNT).SHI1
                PRT_URISHI_KEI.SHI2 += PRT_URISHI(PCNT).SHI2
            Next

            売上仕入月報_小計計算(OLDKEY)
            e.Graphics.DrawLine(p1b, tx, oy, yw, oy)
            oy = oy + 4
            px = tx + 10
            px = px + PRT_RETSU(1).RHABA + 5
            e.Graphics.DrawString("ＯＴＣ合計", F(8, "", ""), Brushes.Black, px, oy)
            px = px + PRT_RETSU(2).RHABA
            px = px + PRT_RETSU(3).RHABA
            e.Graphics.DrawString(PRT_URISHI_KEI.URI1.ToString("#,0"), F(8, "", ""), Brushes.Black, px, oy, STF)
            px = px + PRT_RETSU(4).RHABA + 5
            e.Graphics.DrawString(PRT_URISHI_KEI.URI2.ToString("#,0"), F(8, "", ""), Brushes.Black, px, oy, STF)
            px = px + PRT_RETSU(5).RHABA + 5
            e.Graphics.DrawString(PRT_URISHI_KEI.RIT1.ToString("0.0"), F(8, "", ""), Brushes.Black, px, oy, STF)
            px = px + PRT_RETSU(6).RHABA + 5
            e.Graphics.DrawString(PRT_URISHI_KEI.URI3.ToString("#,0"), F(8, "", ""), Brushes.Black, px, oy, STF)
            px = px + PRT_RETSU(7).RHABA + 5
            e.Graphics.DrawString(PRT_URISHI_KEI.RIT2.ToString("0.0"), F(8, "", ""), Brushes.Black, px, oy, STF)
            px = px + PRT_RETSU(8).RHABA + 5
            e.Graphics.DrawString(PRT_URISHI_KEI.SHI1.ToString("#,0"), F(8, "", ""), Brushes.Black, px, oy, STF)
            px = px + PRT_RETSU(9).RHABA + 5
            e.Graphics.DrawString(PRT_URISHI_KEI.SHI2.ToString("#,0"), F(8, "", ""), Brushes.Black, px, oy, STF)
            px = px + PRT_RETSU(10).RHABA + 5
            e.Graphics.DrawString(PRT_URISHI_KEI.RIT3.ToString("0.0"), F(8, "", ""), Brushes.Black, px, oy, STF)
            px = px + PRT_RETSU(11).RHABA + 5
            e.Graphics.DrawString(PRT_URISHI_KEI.SHI3.ToString("#,0"), F(8, "", ""), Brushes.Black, px, oy, STF)
            px = px + PRT_RETSU(12).RHABA + 5
            e.Graphics.DrawString(PRT_URISHI_KEI.RIT4.ToString("0.0"), F(8, "", ""), Brushes.Black, px, oy, STF)
            px = px + PRT_RETSU(13).RHABA + 5
            e.Graphics.DrawString(PRT_URISHI_KEI.ZAI1.ToString("#,0"), F(8, "", ""), Brushes.Black, px, oy, STF)
            px = px + PRT_RETSU(14).RHABA + 5
            e.Graphics.DrawString(PRT_URISHI_KEI.RIT5.ToString("0.0"), F(8, "", ""), Brushes.Black, px, oy, STF)
            px = px + PRT_RETSU(15).RHABA + 5
            e.Graphics.DrawString(PRT_URISHI_KEI.GEN1.ToString("#,0"), F(8, "", ""), Brushes.Black, px, oy, STF)
            px = px + PRT_RETSU(16).RHABA + 5
            e.Graphics.DrawString(PRT_URISHI_KEI.ARA1.ToString("#,0"), F(8, "", ""), Brushes.Black, px, oy, STF)
            px = px + PRT_RETSU(17).RHABA + 5
            e.Graphics.DrawString(PRT_URISHI_KEI.RIT6.ToString("0.0"), F(8, "", ""), Brushes.Black, px, oy, STF)

            oy = oy + 14
            e.Graphics.DrawLine(p1b, tx, oy, yw, oy)
            oy = oy + 4

            ' The grand-total ratios are computed here from the ZEN fields as they stand after the
            ' subtotal calls. Each ratio is guarded the same way as the row ratios: a zero divisor
            ' yields 0, so a page with no amounts still prints "0.0".
            If PRT_URISHI_ZEN.URI2 = 0 Then
                PRT_URISHI_ZEN.RIT1 = 0
            Else
                PRT_URISHI_ZEN.RIT1 = PRT_URISHI_ZEN.URI1 / PRT_URISHI_ZEN.URI2 * 100
            End If
            If PRT_URISHI_ZEN.URI3 = 0 Then
                PRT_URISHI_ZEN.RIT2 = 0
            Else
                PRT_URISHI_ZEN.RIT2 = PRT_URISHI_ZEN.URI1 / PRT_URISHI_ZEN.URI3 * 100
            End If
            If PRT_URISHI_ZEN.SHI2 = 0 Then
                PRT_URISHI_ZEN.RIT3 = 0
            Else
                PRT_URISHI_ZEN.RIT3 = PRT_URISHI_ZEN.SHI1 / PRT_URISHI_ZEN.SHI2 * 100
            End If
            If PRT_URISHI_ZEN.SHI3 = 0 Then
                PRT_URISHI_ZEN.RIT4 = 0
            Else
                PRT_URISHI_ZEN.RIT4 = PRT_URISHI_ZEN.SHI1 / PRT_URISHI_ZEN.SHI3 * 100
            End If
            If PRT_URISHI_ZEN.ZAI2 = 0 Then
                PRT_URISHI_ZEN.RIT5 = 0
            Else
                PRT_URISHI_ZEN.RIT5 = PRT_URISHI_ZEN.ZAI1 / PRT_URISHI_ZEN.ZAI2 * 100
            End If
            If PRT_URISHI_ZEN.ARA2 = 0 Then
                PRT_URISHI_ZEN.RIT6 = 0
            Else
                PRT_URISHI_ZEN.RIT6 = PRT_URISHI_ZEN.ARA1 / PRT_URISHI_ZEN.ARA2 * 100
            End If

            ' The grand-total line uses the same column walk as the subtotal lines, so both are
            ' aligned.
            px = tx + 10
            px = px + PRT_RETSU(1).RHABA + 5
            e.Graphics.DrawString("合　　計", F(8, "", ""), Brushes.Black, px, oy)
            px = px + PRT_RETSU(2).RHABA
            px = px + PRT_RETSU(3).RHABA
            e.Graphics.DrawString(PRT_URISHI_ZEN.URI1.ToString("#,0"), F(8, "", ""), Brushes.Black, px, oy, STF)
            px = px + PRT_RETSU(4).RHABA + 5
            e.Graphics.DrawString(PRT_URISHI_ZEN.URI2.ToString("#,0"), F(8, "", ""), Brushes.Black, px, oy, STF)
            px = px + PRT_RETSU(5).RHABA + 5
            e.Graphics.DrawString(PRT_URISHI_ZEN.RIT1.ToString("0.0"), F(8, "", ""), Brushes.Black, px, oy, STF)
            px = px + PRT_RETSU(6).RHABA + 5
            e.Graphics.DrawString(PRT_URISHI_ZEN.URI3.ToString("#,0"), F(8, "", ""), Brushes.Black, px, oy, STF)
            px = px + PRT_RETSU(7).RHABA + 5
            e.Graphics.DrawString(PRT_URISHI_ZEN.RIT2.ToString("0.0"), F(8, "", ""), Brushes.Black, px, oy, STF)
            px = px + PRT_RETSU(8).RHABA + 5
            e.Graphics.DrawString(PRT_URISHI_ZEN.SHI1.ToString("#,0"), F(8, "", ""), Brushes.Black, px, oy, STF)
            px = px + PRT_RETSU(9).RHABA + 5
            e.Graphics.DrawString(PRT_URISHI_ZEN.SHI2.ToString("#,0"), F(8, "", ""), Brushes.Black, px, oy, STF)
            px = px + PRT_RETSU(10).RHABA + 5
            e.Graphics.DrawString(PRT_URISHI_ZEN.RIT3.ToString("0.0"), F(8, "", ""), Brushes.Black, px, oy, STF)
            px = px + PRT_RETSU(11).RHABA + 5
            e.Graphics.DrawString(PRT_URISHI_ZEN.SHI3.ToString("#,0"), F(8, "", ""), Brushes.Black, px, oy, STF)
            px = px + PRT_RETSU(12).RHABA + 5
            e.Graphics.DrawString(PRT_URISHI_ZEN.RIT4.ToString("0.0"), F(8, "", ""), Brushes.Black, px, oy, STF)
            px = px + PRT_RETSU(13).RHABA + 5
            e.Graphics.DrawString(PRT_URISHI_ZEN.ZAI1.ToString("#,0"), F(8, "", ""), Brushes.Black, px, oy, STF)
            px = px + PRT_RETSU(14).RHABA + 5
            e.Graphics.DrawString(PRT_URISHI_ZEN.RIT5.ToString("0.0"), F(8, "", ""), Brushes.Black, px, oy, STF)
            px = px + PRT_RETSU(15).RHABA + 5
            e.Graphics.DrawString(PRT_URISHI_ZEN.GEN1.ToString("#,0"), F(8, "", ""), Brushes.Black, px, oy, STF)
            px = px + PRT_RETSU(16).RHABA + 5
            e.Graphics.DrawString(PRT_URISHI_ZEN.ARA1.ToString("#,0"), F(8, "", ""), Brushes.Black, px, oy, STF)
            px = px + PRT_RETSU(17).RHABA + 5
            e.Graphics.DrawString(PRT_URISHI_ZEN.RIT6.ToString("0.0"), F(8, "", ""), Brushes.Black, px, oy, STF)

            ' PCNT is the last row drawn, whether the loop ended normally or stopped at the end of
            ' the data. The next page therefore starts at the row after it.
            m_PrintCount = PCNT + 1
            ' This closing rule is drawn at the fixed height ox, not at the current oy, so it sits
            ' at the same position on every page regardless of how many rows were printed.
            e.Graphics.DrawLine(p1b, tx, ox, yw, ox)

            ' Setting HasMorePages to True makes the print engine raise the page event again, and
            ' that call continues from the new m_PrintCount. On the last page m_Page is reset to
            ' 1, so the next print job numbers its pages from 1. m_PrintCount is not reset here.
            If PRT_PRTDATA_CNT > m_PrintCount Then
                m_Page = m_Page + 1
                e.HasMorePages = True
            Else
                'データの終わり
                e.HasMorePages = False
                m_Page = 1
            End If


        Catch ex As Exception
            ' Any exception during drawing is reported together with the method name. HasMorePages
            ' keeps its per-page default of False, so the print job ends after this page.
            ERROR_MESSAGE("", "売上仕入月報_印刷", ex.Message)

        End Try

    End Sub


End Class
