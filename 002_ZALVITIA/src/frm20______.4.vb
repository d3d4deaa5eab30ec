' Sets up and prints a monthly sales-and-purchases report and supplies two label-formatting
' helpers. 月次実績_集計 must run first. It fills the column definitions (PRT_RETSU) and the row labels
' (KOMOKU) with their per-row codes (PRINT). It also links master entries to their report rows and
' records the subtotal row indices. 月次実績集計_印刷 then reads that shared state to draw the headings,
' one line per row with its amount from TENPO_KAIKEI(0, row), and the paging flags. 時間帯別実績_集計
' builds a per-store, per-day query with a weekday column, ordered by iMODE.
Imports System.Drawing.Printing

Partial Public Class frm20月間実績帳票
    Inherits System.Windows.Forms.Form

    '***************************************************************
    '月次実績  売上仕入月報
    '***************************************************************
    Public Function 月次実績_集計(ByRef iSDay As String, ByRef iEDay As String) As Integer
        ' Returns 0 on success; any exception is reported through ERROR_MESSAGE and the function
        ' returns -1.
        Try

            ' The same counter first numbers the columns and is later reset to number the report
            ' rows.
            Dim w_PRT_RETUCNT As Integer = 0


            '項目名
            PRT_RETSU(w_PRT_RETUCNT).RNAME = "集計項目"
            ' The print routine adds the two widths to find where amounts end: x1 + 10 + 150 + 100
            ' = 50 + 10 + 250 = 310.
            PRT_RETSU(w_PRT_RETUCNT).RHABA = 150
            PRT_RETSU(w_PRT_RETUCNT).RALGN = "L"
            PRT_RETSU(w_PRT_RETUCNT).RTEST = ""
            w_PRT_RETUCNT += 1

            '金額
            PRT_RETSU(w_PRT_RETUCNT).RNAME = "金額"
            PRT_RETSU(w_PRT_RETUCNT).RHABA = 100
            PRT_RETSU(w_PRT_RETUCNT).RALGN = "R"
            PRT_RETSU(w_PRT_RETUCNT).RTEST = "999,999,999"
            w_PRT_RETUCNT += 1

            ' Tells the print routine how many column headings to draw, two here.
            PRT_RETSU_CNT = w_PRT_RETUCNT


            '■データ取得
            Dim SQLSTRING1 As String = ""
            SQLSTRING1 = ""
            SQLSTRING1 &= "SELECT"
            SQLSTRING1 &= " M_BUMN.D0020 AS M0040"
            SQLSTRING1 &= ",M_SWAK.D0080 AS M0080"
            SQLSTRING1 &= ",M_SWAK.D0090 AS M0090"
            SQLSTRING1 &= ",M_SWAK.D0100 AS M0100"
            SQLSTRING1 &= ",M_SWAK.D0110 AS M0110"
            SQLSTRING1 &= ",M_SWAK.D0120 AS M0120"
            SQLSTRING1 &= " FROM M_SWAK INNER JOIN M_BUMN ON M_SWAK.D0030 = M_BUMN.D0010"
            SQLSTRING1 &= " WHERE M_SWAK.D0010 =  1"
            ' The grouping includes D0040 and D0050, which are not selected, so the ORDER BY on
            ' those columns stays valid under GROUP BY.
            SQLSTRING1 &= " GROUP BY"
            SQLSTRING1 &= " M_BUMN.D0020"
            SQLSTRING1 &= ",M_SWAK.D0040"
            SQLSTRING1 &= ",M_SWAK.D0050"
            SQLSTRING1 &= ",M_SWAK.D0080"
            SQLSTRING1 &= ",M_SWAK.D0090"
            SQLSTRING1 &= ",M_SWAK.D0100"
            SQLSTRING1 &= ",M_SWAK.D0110"
            SQLSTRING1 &= ",M_SWAK.D0120"
            SQLSTRING1 &= " ORDER BY"
            SQLSTRING1 &= " M_BUMN.D0020"
            SQLSTRING1 &= ",M_SWAK.D0040"
            SQLSTRING1 &= ",M_SWAK.D0050"




            Dim n As Integer


            ' Clears the first 100 label and code slots so rows from an earlier run do not linger;
            ' rows given no code below keep PRINT = 0.
            For n = 0 To 99
                KOMOKU(n) = ""
                PRINT(n) = 0
            Next

            w_PRT_RETUCNT = 0

            KOMOKU(w_PRT_RETUCNT) = "売上"
            ' PRINT holds a per-row code (1, 2 or 3 here, otherwise 0); the print routine in this
            ' file does not read it.
            PRINT(w_PRT_RETUCNT) = 2
            w_PRT_RETUCNT += 1


            ' Leading full-width spaces indent child rows; the print routine draws a rule only
            ' above rows that do not start with one, so only 売上, 仕入, 在庫 and 粗利益高 get a separator.
            KOMOKU(w_PRT_RETUCNT) = "　調剤売上"
            PRINT(w_PRT_RETUCNT) = 2
            w_PRT_RETUCNT += 1

            KOMOKU(w_PRT_RETUCNT) = "　　調剤(国保)"
            w_PRT_RETUCNT += 1

            KOMOKU(w_PRT_RETUCNT) = "　　調剤(社保)"
            w_PRT_RETUCNT += 1

            KOMOKU(w_PRT_RETUCNT) = "　　調剤(労災)"
            w_PRT_RETUCNT += 1

            KOMOKU(w_PRT_RETUCNT) = "　　調剤(自賠)"
            w_PRT_RETUCNT += 1

            KOMOKU(w_PRT_RETUCNT) = "　　調剤(その他)"
            w_PRT_RETUCNT += 1

            ' Each M_SWAK entry with D0040 = 1 gets its own row, and IDX1 stores that row index.
            ' After the seven fixed rows (0 to 6), two such entries would take rows 7 and 8, and
            ' the subtotal would land on row 9.
            For n = 0 To M_SWAK_CNT - 1
                If M_SWAK_TB(n).D0040 = 1 Then
                    KOMOKU(w_PRT_RETUCNT) = "　　" & M_SWAK_TB(n).D0080
                    M_SWAK_TB(n).IDX1 = w_PRT_RETUCNT
                    w_PRT_RETUCNT += 1
                End If
            Next

            KOMOKU(w_PRT_RETUCNT) = "　　■調剤売上計"
            ' Remembers which row holds the dispensing-sales subtotal.
            TENPO_URI_CHO_IDX = w_PRT_RETUCNT
            w_PRT_RETUCNT += 1

            KOMOKU(w_PRT_RETUCNT) = "　ＯＴＣ売上"
            PRINT(w_PRT_RETUCNT) = 3
            w_PRT_RETUCNT += 1

            For n = 0 To M_SWAK_CNT - 1
                If M_SWAK_TB(n).D0040 = 2 Then
                    KOMOKU(w_PRT_RETUCNT) = "　　" & M_SWAK_TB(n).D0080
                    M_SWAK_TB(n).IDX1 = w_PRT_RETUCNT
                    w_PRT_RETUCNT += 1
                End If
            Next

            KOMOKU(w_PRT_RETUCNT) = "　　■ＯＴＣ売上計"
            TENPO_URI_OTC_IDX = w_PRT_RETUCNT
            w_PRT_RETUCNT += 1

            KOMOKU(w_PRT_RETUCNT) = "　売上合計"
            PRINT(w_PRT_RETUCNT) = 1
            w_PRT_RETUCNT += 1


            KOMOKU(w_PRT_RETUCNT) = "仕入"
            PRINT(w_PRT_RETUCNT) = 3
            w_PRT_RETUCNT += 1

            KOMOKU(w_PRT_RETUCNT) = "　調剤仕入"
            PRINT(w_PRT_RETUCNT) = 2
            w_PRT_RETUCNT += 1

            ' Mid gives an empty string when D0060 is shorter than ten characters, so such entries
            ' are skipped. An entry flagged at both position 9 and position 10 appears under both
            ' headings, and IDX2 ends up holding the later OTC row.
            For n = 0 To M_BUMN_CNT - 1
                If Mid(M_BUMN_TB(n).D0060, 10, 1) = "1" Then
                    KOMOKU(w_PRT_RETUCNT) = "　　" & M_BUMN_TB(n).D0030
                    M_BUMN_TB(n).IDX2 = w_PRT_RETUCNT

                    w_PRT_RETUCNT += 1

                End If
            Next

            KOMOKU(w_PRT_RETUCNT) = "　　■調剤仕入計"
            TENPO_SIR_CHO_IDX = w_PRT_RETUCNT
            w_PRT_RETUCNT += 1

            KOMOKU(w_PRT_RETUCNT) = "　ＯＴＣ仕入"
            PRINT(w_PRT_RETUCNT) = 3
            w_PRT_RETUCNT += 1


            For n = 0 To M_BUMN_CNT - 1
                ' The 9th character of D0060 selects departments for the OTC purchase block.
                If Mid(M_BUMN_TB(n).D0060, 9, 1) = "1" Then
                    KOMOKU(w_PRT_RETUCNT) = "　　" & M_BUMN_TB(n).D0030
                    M_BUMN_TB(n).IDX2 = w_PRT_RETUCNT
                    w_PRT_RETUCNT += 1
                End If
            Next

            KOMOKU(w_PRT_RETUCNT) = "　　■ＯＴＣ仕入計"
            TENPO_SIR_OTC_IDX = w_PRT_RETUCNT
            w_PRT_RETUCNT += 1

            KOMOKU(w_PRT_RETUCNT) = "　仕入合計"
            PRINT(w_PRT_RETUCNT) = 1
            w_PRT_RETUCNT += 1


            KOMOKU(w_PRT_RETUCNT) = "在庫"
            PRINT(w_PRT_RETUCNT) = 1
            w_PRT_RETUCNT += 1

            KOMOKU(w_PRT_RETUCNT) = "　前月末在庫"
            PRINT(w_PRT_RETUCNT) = 1
            w_PRT_RETUCNT += 1

            KOMOKU(w_PRT_RETUCNT) = "　当月末在庫"
            PRINT(w_PRT_RETUCNT) = 1
            w_PRT_RETUCNT += 1

            KOMOKU(w_PRT_RETUCNT) = "粗利益高"
            PRINT(w_PRT_RETUCNT) = 1
            w_PRT_RETUCNT += 1


            ' With no master entries matched, the fixed rows alone make KOMOKU_CNT = 21 (indices 0
            ' to 20).
            KOMOKU_CNT = w_PRT_RETUCNT


            ''集計配列初期化
            ReDim TENPO_GRPKEI(KOMOKU_CNT)
            ' ReDim without Preserve discards earlier totals and gives KOMOKU_CNT + 1 elements,
            ' indices 0 to KOMOKU_CNT.
            ReDim TENPO_ALLKEI(KOMOKU_CNT)

            '購員ごと金額
            Dim SQLSTRING3 As String = ""
            SQLSTRING3 = ""
            SQLSTRING3 &= "SELECT"
            SQLSTRING3 &= "     D0060  AS S0020"
            SQLSTRING3 &= ",    D0030  AS S0030"
            SQLSTRING3 &= ",SUM(D0130) AS S0040"
            SQLSTRING3 &= " FROM DM_RZPT"
            ' A single day uses equality, and a span uses an inclusive string range. The range
            ' orders correctly only because the dates are fixed-width yyyyMMdd text, as the Mid
            ' positions below also assume.
            If iSDay = iEDay Then
                SQLSTRING3 &= " WHERE D0060 =  '" & iSDay & "'"
            Else
                SQLSTRING3 &= " WHERE D0060 >= '" & iSDay & "' AND D0060 <= '" & iEDay & "'"
            End If
            SQLSTRING3 &= " GROUP BY D0060"
            SQLSTRING3 &= "        , D0030"

            Dim SQLSTRING4 As String = ""
            SQLSTRING4 = ""
            SQLSTRING4 &= "SELECT"
            SQLSTRING4 &= "     A.S0020  AS M0030"
            SQLSTRING4 &= ",    A.S0030  AS M0040"
            SQLSTRING4 &= ",    A.S0040  AS M0050"
            ' Wraps the grouped per-day totals as subquery A and renames its columns.
            SQLSTRING4 &= "  FROM (" & SQLSTRING3 & ") A"

            Dim WHERE_STR = ""

            ' Reformats a yyyyMMdd string as yyyy/MM/dd by slicing positions 1-4, 5-6 and 7-8.
            WHERE_STR = Mid(iSDay, 1, 4) & "/" & Mid(iSDay, 5, 2) & "/" & Mid(iSDay, 7, 2)

            WHERE_STR = Mid(iEDay, 1, 4) & "/" & Mid(iEDay, 5, 2) & "/" & Mid(iEDay, 7, 2)

            Dim G_TITLE = ""
            Dim H_TITLE = ""

            '年月
            G_TITLE = Mid(iSDay, 1, 4) & "/" & Mid(iSDay, 5, 2)
            H_TITLE = Mid(iEDay, 1, 4) & "/" & Mid(iEDay, 5, 2)




            Return 0

        Catch ex As Exception
            Call ERROR_MESSAGE("", "月次実績_集計", ex.Message)
            Return -1
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Print-page handler that draws from the row and column state built by 月次実績_集計, so that method
    ''' must have run first.
    ''' </summary>
    Public Sub 月次実績集計_印刷(e As System.Drawing.Printing.PrintPageEventArgs)

        Try

            Dim sf As New StringFormat()
            ' Far alignment right-aligns text at the given x, which is used for the timestamp, the
            ' page number, the "R" headings and the amounts.
            sf.Alignment = StringAlignment.Far

            ' The layout spans x from 50 to 780, with the footer rule at y 1100, in the page units
            ' of PrintPageEventArgs.
            Dim pTop As Integer = SYS_PRINT_TOP
            Dim pLEFT As Integer = 50
            Dim pRIGHT As Integer = 780
            Dim pBOTM As Integer = 1100

            Dim w As Integer
            Dim y1 As Integer
            Dim y2 As Integer
            Dim x1 As Integer
            Dim x2 As Integer
            Dim prtYOKO As Integer
            Dim prtTATE As Integer

            Dim i As Integer
            Dim j As Integer
            Dim n As Integer
            Dim cntMax As Integer
            Dim WORK As String
            Dim wRIGHT As Integer


            y2 = pTop

            x1 = pLEFT
            x2 = pRIGHT

            '印刷ヘッダー
            e.Graphics.DrawString("■" & SYS_REPORT_TITLE, f12, Brushes.Black, x1, y2)
            e.Graphics.DrawString(SYS_PRINT_JYOKEN, F(9, "", ""), Brushes.Black, 225, y2 + 3)

            e.Graphics.DrawString(Format(Now, "yyyy/MM/dd HH:mm"), F(6, "", ""), Brushes.Black, x2, y2, sf)

            y2 = y2 + 22
            prtYOKO = pLEFT
            e.Graphics.DrawString(SYS_PRINT_JYOKEN2, F(9, "", ""), Brushes.Black, prtYOKO, y2)


            ' Page number and page total come from the form fields m_Page and m_Pmax.
            e.Graphics.DrawString("PAGE " & m_Page & " / " & m_Pmax, F(7, "", ""), Brushes.Black, x2, y2, sf)

            y2 = y2 + 18
            e.Graphics.DrawLine(P1B, x1, y2, x2, y2)

            '''印刷項目ヘッダー
            y2 = y2 + 3
            prtYOKO = x1 + 10

            '行のヘッダー
            For i1 = 0 To PRT_RETSU_CNT - 1
                If PRT_RETSU(i1).RNAME <> "" Then
                    If PRT_RETSU(i1).RALGN = "R" Then
                        prtYOKO = prtYOKO + PRT_RETSU(i1).RHABA
                        e.Graphics.DrawString(PRT_RETSU(i1).RNAME, F(8, "", ""), Brushes.Black, prtYOKO, y2 - 1, sf)
                        prtYOKO = prtYOKO + 5
                    End If
                    If PRT_RETSU(i1).RALGN = "L" Then
                        e.Graphics.DrawString(PRT_RETSU(i1).RNAME, F(8, "", ""), Brushes.Black, prtYOKO, y2 - 1)
                        prtYOKO = prtYOKO + PRT_RETSU(i1).RHABA
                    End If
                End If
            Next

            y2 = y2 + 12
            e.Graphics.DrawLine(P1B, x1, y2, x2, y2)

            '''ヘッダーの下の線'''
            y2 = y2 + 4

            'データ部
            For i1 = 0 To KOMOKU_CNT - 1

                ' A row whose first character is not a full-width space is a section heading and
                ' gets a rule above it.
                If Mid(KOMOKU(i1), 1, 1) <> "　" Then

                    e.Graphics.DrawLine(P1B, x1, y2, x2, y2)

                End If

                y2 = y2 + 4

                prtYOKO = x1 + 10

                e.Graphics.DrawString(KOMOKU(i1), F(8, "", ""), Brushes.Black, prtYOKO, y2)
                ' The amount's right edge, 310, lines up with the right edge of the 金額 heading.
                prtYOKO = prtYOKO + PRT_RETSU(0).RHABA + PRT_RETSU(1).RHABA


                ' The "#,#" format prints 1234567 as "1,234,567" and prints zero as an empty
                ' string, so empty rows show no amount.
                e.Graphics.DrawString(TENPO_KAIKEI(0, i1).ToString("#,#"), F(8, "", ""), Brushes.Black, prtYOKO, y2, sf)

                ' Each row takes 4 + 14 = 18 units, so the 21 fixed rows need 378 units below the
                ' header.
                y2 = y2 + 14

            Next

            e.Graphics.DrawLine(P1B, x1, y2, x2, y2)

            m_PrintCount = i + 1


            '''フッター行'''
            prtYOKO = x1
            prtTATE = pBOTM
            e.Graphics.DrawLine(P1B, x1, prtTATE, x2, prtTATE)


            ' Another page is requested while PRT_PRTDATA_CNT exceeds m_PrintCount. On the last
            ' page m_Page goes back to 1, so the next print job starts at page 1.
            If PRT_PRTDATA_CNT > m_PrintCount Then
                m_Page = m_Page + 1
                e.HasMorePages = True
            Else
                e.HasMorePages = False
                '最後に初期化（次に備えて）
                m_Page = 1
            End If


        Catch ex As Exception
            Call ERROR_MESSAGE("", "売上仕入月報_印刷", ex.Message)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Builds a query that totals N_REPO per D0010, day and D0050 over the date range, adds a
    ''' weekday number and the store's D0040, and returns 0. iMODE 0 sorts by day and then weekday;
    ''' any other value sorts by weekday and then day. iMODE2 is not read.
    ''' </summary>
    Public Function 時間帯別実績_集計(ByRef iSDay As String, ByRef iEDay As String, ByRef iMODE As Integer, ByRef iMODE2 As Integer) As Integer
        SYS_PRINT_ERROR = ""

        Try

            '曜日取得
            Dim SQLSTRING1 As String = ""
            SQLSTRING1 = ""
            SQLSTRING1 &= "SELECT"
            SQLSTRING1 &= "     D0010  AS S0010"
            SQLSTRING1 &= ",    D0040  AS S0020"
            ' The yyyyMMdd text is rebuilt as yyyy/MM/dd so DATEPART(DW, ...) can parse it. The
            ' weekday number this returns depends on the server's DATEFIRST setting.
            SQLSTRING1 &= ",DATEPART(DW, CONCAT(SUBSTRING(D0040, 1, 4),'/',SUBSTRING(D0040, 5, 2),'/',SUBSTRING(D0040, 7, 2))) AS S0030"
            SQLSTRING1 &= ",    D0050  AS S0040"
            SQLSTRING1 &= ",SUM(D0060) AS S0050"
            SQLSTRING1 &= ",SUM(D0070) AS S0060"
            SQLSTRING1 &= ",SUM(D0300) AS S0070"
            SQLSTRING1 &= ",SUM(D0320) AS S0080"
            SQLSTRING1 &= " FROM N_REPO"
            If iSDay = iEDay Then
                SQLSTRING1 &= " WHERE D0040 =  '" & iSDay & "'"
            Else
                SQLSTRING1 &= " WHERE D0040 >= '" & iSDay & "' AND D0040 <= '" & iEDay & "'"
            End If
            SQLSTRING1 &= " GROUP BY D0010"
            SQLSTRING1 &= "        , D0040"
            SQLSTRING1 &= "        , D0050"

            Dim SQLSTRING2 As String = ""
            SQLSTRING2 = ""
            SQLSTRING2 &= "SELECT"
            SQLSTRING2 &= "     A.S0010  AS M0010"
            SQLSTRING2 &= ",    A.S0020  AS M0020"
            SQLSTRING2 &= ",    A.S0030  AS M0030"
            SQLSTRING2 &= ",    A.S0040  AS M0040"
            SQLSTRING2 &= ",    A.S0050  AS M0050"
            SQLSTRING2 &= ",    A.S0060  AS M0060"
            SQLSTRING2 &= ",    A.S0070  AS M0070"
            SQLSTRING2 &= ",    A.S0080  AS M0080"
            SQLSTRING2 &= ",M_TENP.D0040 AS M0090"
            ' Inner joins drop any summary row without a matching M_TENP store, and any store
            ' whose D0050 has no M_TGR3 match.
            SQLSTRING2 &= "  FROM (" & SQLSTRING1 & ") A INNER JOIN (M_TENP INNER JOIN M_TGR3 ON M_TENP.D0050 = M_TGR3.D0010) ON A.S0010 = M_TENP.D0010"

            If iMODE = 0 Then
                SQLSTRING2 &= " ORDER BY A.S0010, A.S0020, A.S0030"
            Else
                SQLSTRING2 &= " ORDER BY A.S0010, A.S0030, A.S0020"
            End If

            Return 0

        Catch ex As Exception

        Finally
        End Try
    End Function

    ''' <summary>
    ''' Prefixes the era name for codes "1" to "4" (none for other codes), then appends the
    ''' six-digit date in the chosen style. For example, ("4", "010203", "/") gives "平成01/02/03".
    ''' Any other strKUGIRI returns the era name alone, and with no As clause the result is typed
    ''' Object.
    ''' </summary>
    Public Function BIRTHDAY(strGENGOU As String, strBDAY As String, Optional strKUGIRI As String = "")
        Dim WORK As Object

        Select Case strGENGOU
            Case "1"
                WORK = "明治"
            Case "2"
                WORK = "大正"
            Case "3"
                WORK = "昭和"
            Case "4"
                WORK = "平成"
            Case Else
                WORK = ""
        End Select

        Select Case strKUGIRI
            Case ""
                WORK &= strBDAY
            Case "/"
                WORK &= Mid(strBDAY, 1, 2) & "/" & Mid(strBDAY, 3, 2) & "/" & Mid(strBDAY, 5, 2)
            Case "年月日"
                WORK &= Mid(strBDAY, 1, 2) & "年" & Mid(strBDAY, 3, 2) & "月" & Mid(strBDAY, 5, 2) & "日"
        End Select

        Return WORK

    End Function
    ''' <summary>
    ''' Returns the code followed by a colon and its label, so "2" gives "2:国保". Any unlisted code,
    ''' including a lowercase "a", gets 不明.
    ''' </summary>
    Public Function HOKEN_SYUBETSU(strSYUBETSU As String)
        Select Case strSYUBETSU
            Case "1"
                Return strSYUBETSU & ":医保or公費"
            Case "2"
                Return strSYUBETSU & ":国保"
            Case "3"
                Return strSYUBETSU & ":労災"
            Case "4"
                Return strSYUBETSU & ":自賠"
            Case "5"
                Return strSYUBETSU & ":公害"
            Case "6"
                Return strSYUBETSU & ":自費"
            Case "7"
                Return strSYUBETSU & ":介護"
            Case "A"
                Return strSYUBETSU & ":後期高齢者"
            Case Else
                Return strSYUBETSU & ":不明"
        End Select
    End Function

    Private Sub pnlTENPO_Paint(sender As Object, e As PaintEventArgs)

    End Sub

    Private Sub Label5_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub btnFOCUS_Click(sender As Object, e As EventArgs) Handles btnFOCUS.Click

    End Sub

    Private Sub Panel9_Paint(sender As Object, e As PaintEventArgs) Handles Panel9.Paint

    End Sub
End Class
