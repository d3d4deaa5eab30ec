' Tallies rows of the d_rezept table into two report data sets and prints one of them. Each query
' is built as text, handed over through MySQL_MODE and MySQL_SQL, and run by showing frm09OnRegiDB
' modally; the results are then read back from MySQL_REC and MySQL_CNT, one "<>"-delimited string
' per row. 年齢別性別受付状況_集計 fills the shared SEI_NENREI_SYUKEI grid, and 年齢別性別受付状況_印刷 only reads that
' grid, so the tally must run before the page is printed. 調剤実績一覧_集計 builds HOUSYU_SYUKEI rows for
' one d0060 value and appends a total row. Both tallies return 0 on success and -1 after reporting
' an exception.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing  'ページ設定で必要

Partial Public Class frm20月間実績帳票
    Inherits System.Windows.Forms.Form

    '再掲年齢別性別受付状況 _集計
    Public Function 年齢別性別受付状況_集計(ByRef strSELYM1 As String, ByRef strSELYM2 As String) As Integer

        Try
            Dim I As Integer
            Dim K As Integer

            'データ集計エリア初期化
            For I = 0 To 2
                ' Columns 0 to 7 hold the age bands and column 8 holds the sum of a row; all 27
                ' cells are cleared so a second run does not add to old counts.
                For K = 0 To 8
                    SEI_NENREI_SYUKEI(I, K) = 0
                Next
            Next

            'データ抽出
            Dim strSQL As String

            strSQL = ""
            ' Grouping returns one row per distinct date, age and sex combination, with its count
            ' in KENSU, so each result row can add more than one to a cell.
            strSQL = strSQL & "SELECT d0060, d1030, d1035, COUNT(d1020) As KENSU"
            strSQL = strSQL & " FROM  d_rezept"
            strSQL = strSQL & " WHERE userid         = " & SYS_REPORT_JOKEN_USERID
            If strSELYM1 = strSELYM2 Then
                ' Characters 1 to 4 and 6 to 7 of the selection are joined, so a value shaped
                ' "YYYY/MM" becomes "YYYYMM" and is compared with the first six characters of
                ' d0060. Equal bounds give one exact month; otherwise both ends of the range are
                ' inclusive.
                strSQL = strSQL & "   %a% LEFT(d0060, 6) = '" & Replace(Mid(strSELYM1, 1, 4) & Mid(strSELYM1, 6, 2), "'", "''") & "'"
            Else
                strSQL = strSQL & "   %a% LEFT(d0060, 6) >= '" & Replace(Mid(strSELYM1, 1, 4) & Mid(strSELYM1, 6, 2), "'", "''") & "'"
                strSQL = strSQL & "   %a% LEFT(d0060, 6) <= '" & Replace(Mid(strSELYM2, 1, 4) & Mid(strSELYM2, 6, 2), "'", "''") & "'"
            End If
            strSQL = strSQL & " GROUP BY d0060, d1030, d1035"

            MySQL_MODE = "select"
            MySQL_SQL = strSQL
            ' ShowDialog returns only after the dialog closes, so the rows it leaves in MySQL_REC
            ' and MySQL_CNT are ready for the loop below.
            My.Forms.frm09OnRegiDB.ShowDialog()

            Dim strREC() As String

            ' Only entries 1 through MySQL_CNT - 2 are read; entry 0 and the last entry are
            ' skipped.
            For I = 1 To MySQL_CNT - 2

                strREC = Split(MySQL_REC(I), "<>")
                ReDim Preserve HOUSYU_SYUKEI(I - 1)

                Dim strD1030 As Integer
                Dim strD1035 As Integer
                Dim strSU As Integer

                Dim intSEX As Integer

                ' With Option Strict Off these string fields are converted to Integer implicitly;
                ' a non-numeric field throws and the function returns -1.
                strD1030 = strREC(1)
                strD1035 = strREC(2)
                strSU = strREC(3)

                '0:男　1:女　2:合計

                If strD1035 = 2 Then
                    ' A d1035 value of 2 goes to row 1 and every other value, including blanks
                    ' that convert to 0, goes to row 0.
                    intSEX = 1
                Else
                    intSEX = 0
                End If

                Dim intNENREI As Integer

                ' For example, an age of 67 falls in 60 To 74 and lands in column 6. Case Else
                ' catches 75 and above and also any negative value.
                Select Case strD1030
                    Case 0 To 9 : intNENREI = 0
                    Case 10 To 19 : intNENREI = 1
                    Case 20 To 29 : intNENREI = 2
                    Case 30 To 39 : intNENREI = 3
                    Case 40 To 49 : intNENREI = 4
                    Case 50 To 59 : intNENREI = 5
                    Case 60 To 74 : intNENREI = 6
                    Case Else : intNENREI = 7
                End Select

                ' Each count is added to four cells: its own age cell, its row total, the combined
                ' row's age cell and the grand total in (2, 8), so (2, 8) ends up as the sum of
                ' every count.
                SEI_NENREI_SYUKEI(intSEX, intNENREI) = SEI_NENREI_SYUKEI(intSEX, intNENREI) + strSU
                SEI_NENREI_SYUKEI(intSEX, 8) = SEI_NENREI_SYUKEI(intSEX, 8) + strSU

                SEI_NENREI_SYUKEI(2, intNENREI) = SEI_NENREI_SYUKEI(2, intNENREI) + strSU
                SEI_NENREI_SYUKEI(2, 8) = SEI_NENREI_SYUKEI(2, 8) + strSU
            Next

            年齢別性別受付状況_集計 = 0

        Catch ex As Exception
            ERROR_MESSAGE("", "年齢別性別受付状況_集計", ex.Message)
            年齢別性別受付状況_集計 = -1
        End Try

    End Function

    '再掲年齢別性別受付状況 印刷
    Public Sub 年齢別性別受付状況_印刷(ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        ' Far alignment makes each string end at the x coordinate it is given, so numbers and the
        ' header stamp are right-aligned.
        Dim fmt As New StringFormat
        fmt.Alignment = StringAlignment.Far

        Dim intTOPY As Integer  '初期位置補正
        intTOPY = SYS_PRINT_TOP

        Dim L_LEFT = 50

        Dim sLINE As Integer = 56
        Dim CLM_WIDTH As Integer = 100
        Dim R_LIMIT As Short

        ' 50 + 60 + 100 * 9 gives a right edge of 1010: a 60-wide label column followed by nine
        ' 100-wide data columns.
        R_LIMIT = L_LEFT + 60 + CLM_WIDTH * 9
        ' The report always fits on one page, so the page counter prints "PAGE 1 / 1".
        m_Page = 1 : m_Pmax = 1

        Dim H_YPOS As Integer
        Dim L_XPOS As Integer


        H_YPOS = intTOPY
        L_XPOS = L_LEFT + 5

        e.Graphics.DrawString("■年齢別・性別受付状況", F(12, "", ""), Brushes.Black, L_LEFT, H_YPOS)
        e.Graphics.DrawString(SYS_PRINT_JYOKEN, F(9, "", ""), Brushes.Black, 225, H_YPOS + 3)
        e.Graphics.DrawString(Format(Now(), "yyyy/MM/dd HH:mm"), F(6, "", ""), Brushes.Black, R_LIMIT, H_YPOS, fmt)

        H_YPOS = H_YPOS + 22

        Dim strSEIGO As String

        strSEIGO = "店舗 ： "
        ' D3 pads the store number to three digits, so 7 prints as 007.
        strSEIGO = strSEIGO & SYS_REPORT_JOKEN_TENBAN.ToString("D3") & " " & SYS_REPORT_JOKEN_TENMEI
        strSEIGO = strSEIGO & Space(20)
        strSEIGO = strSEIGO & "集計年月 ： " & cmbYYMM1.Text
        If cmbYYMM1.Text <> cmbYYMM2.Text Then
            strSEIGO = strSEIGO & " ～ " & cmbYYMM2.Text
        End If
        e.Graphics.DrawString(strSEIGO, F(9, "", ""), Brushes.Black, L_LEFT, H_YPOS)
        e.Graphics.DrawString("PAGE " & CStr(m_Page) & " / " & CStr(m_Pmax), F(7, "", ""), Brushes.Black, R_LIMIT, H_YPOS, fmt)

        H_YPOS = H_YPOS + 15
        e.Graphics.DrawLine(P1B, L_LEFT, H_YPOS, R_LIMIT, H_YPOS)
        ' The diagonal crosses the top-left label cell so that 年齢 sits above it and 性別 below it.
        e.Graphics.DrawLine(P1B, L_LEFT, H_YPOS, L_LEFT + 60, H_YPOS + 20)

        Dim V_YPOS As Short

        ' V_YPOS is the bottom edge of the grid, which every vertical line below runs down to.
        V_YPOS = H_YPOS + 22 + sLINE

        ' The verticals fall at x = 50, 110, 210 and so on up to 1010; the left two and the right
        ' two use P1B, and the inner ones use P1G, which sets the total column apart.
        L_XPOS = L_LEFT : e.Graphics.DrawLine(P1B, L_XPOS, H_YPOS, L_XPOS, V_YPOS)
        L_XPOS = L_XPOS + 60 : e.Graphics.DrawLine(P1B, L_XPOS, H_YPOS, L_XPOS, V_YPOS)
        L_XPOS = L_XPOS + CLM_WIDTH : e.Graphics.DrawLine(P1G, L_XPOS, H_YPOS, L_XPOS, V_YPOS)
        L_XPOS = L_XPOS + CLM_WIDTH : e.Graphics.DrawLine(P1G, L_XPOS, H_YPOS, L_XPOS, V_YPOS)
        L_XPOS = L_XPOS + CLM_WIDTH : e.Graphics.DrawLine(P1G, L_XPOS, H_YPOS, L_XPOS, V_YPOS)
        L_XPOS = L_XPOS + CLM_WIDTH : e.Graphics.DrawLine(P1G, L_XPOS, H_YPOS, L_XPOS, V_YPOS)
        L_XPOS = L_XPOS + CLM_WIDTH : e.Graphics.DrawLine(P1G, L_XPOS, H_YPOS, L_XPOS, V_YPOS)
        L_XPOS = L_XPOS + CLM_WIDTH : e.Graphics.DrawLine(P1G, L_XPOS, H_YPOS, L_XPOS, V_YPOS)
        L_XPOS = L_XPOS + CLM_WIDTH : e.Graphics.DrawLine(P1G, L_XPOS, H_YPOS, L_XPOS, V_YPOS)
        L_XPOS = L_XPOS + CLM_WIDTH : e.Graphics.DrawLine(P1B, L_XPOS, H_YPOS, L_XPOS, V_YPOS)
        L_XPOS = L_XPOS + CLM_WIDTH : e.Graphics.DrawLine(P1B, L_XPOS, H_YPOS, L_XPOS, V_YPOS)

        e.Graphics.DrawString("年齢", F(7, "", ""), Brushes.Black, L_LEFT + 35, H_YPOS + 2)
        e.Graphics.DrawString("性別", F(7, "", ""), Brushes.Black, L_LEFT + 5, H_YPOS + 2 + 8)

        H_YPOS = H_YPOS + 5
        ' Starting at 35 and stepping 100 puts each heading at 135, 235 and so on, 25 units inside
        ' its column.
        L_XPOS = L_LEFT - 15

        L_XPOS = L_XPOS + CLM_WIDTH
        e.Graphics.DrawString("10歳未満", F(9, "", ""), Brushes.Black, L_XPOS, H_YPOS)
        L_XPOS = L_XPOS + CLM_WIDTH
        e.Graphics.DrawString(" 10歳代", F(9, "", ""), Brushes.Black, L_XPOS, H_YPOS)
        L_XPOS = L_XPOS + CLM_WIDTH
        e.Graphics.DrawString(" 20歳代", F(9, "", ""), Brushes.Black, L_XPOS, H_YPOS)
        L_XPOS = L_XPOS + CLM_WIDTH
        e.Graphics.DrawString(" 30歳代", F(9, "", ""), Brushes.Black, L_XPOS, H_YPOS)
        L_XPOS = L_XPOS + CLM_WIDTH
        e.Graphics.DrawString(" 40歳代", F(9, "", ""), Brushes.Black, L_XPOS, H_YPOS)
        L_XPOS = L_XPOS + CLM_WIDTH
        e.Graphics.DrawString(" 50歳代", F(9, "", ""), Brushes.Black, L_XPOS, H_YPOS)
        L_XPOS = L_XPOS + CLM_WIDTH
        e.Graphics.DrawString("60～74歳", F(9, "", ""), Brushes.Black, L_XPOS, H_YPOS)
        L_XPOS = L_XPOS + CLM_WIDTH
        e.Graphics.DrawString("75歳以上", F(9, "", ""), Brushes.Black, L_XPOS, H_YPOS)
        L_XPOS = L_XPOS + CLM_WIDTH
        e.Graphics.DrawString("合計人数", F(9, "", ""), Brushes.Black, L_XPOS, H_YPOS)

        H_YPOS = H_YPOS + 15
        e.Graphics.DrawLine(P1B, L_LEFT, H_YPOS, R_LIMIT, H_YPOS)

        ' A second rule 2 units lower makes a double line between the header and the data.
        e.Graphics.DrawLine(P1B, L_LEFT, H_YPOS + 2, R_LIMIT, H_YPOS + 2)

        ' P1G is changed in place, so its style must be set back to Solid afterwards; otherwise
        ' later lines drawn with it would stay dotted.
        P1G.DashStyle = Drawing.Drawing2D.DashStyle.Dot

        ' These dotted lines fall at the middle of each column (165, 265 ... 965) and split the
        ' count from its percentage.
        L_XPOS = L_LEFT + 15

        L_XPOS = L_XPOS + CLM_WIDTH : e.Graphics.DrawLine(P1G, L_XPOS, H_YPOS, L_XPOS, V_YPOS)
        L_XPOS = L_XPOS + CLM_WIDTH : e.Graphics.DrawLine(P1G, L_XPOS, H_YPOS, L_XPOS, V_YPOS)
        L_XPOS = L_XPOS + CLM_WIDTH : e.Graphics.DrawLine(P1G, L_XPOS, H_YPOS, L_XPOS, V_YPOS)
        L_XPOS = L_XPOS + CLM_WIDTH : e.Graphics.DrawLine(P1G, L_XPOS, H_YPOS, L_XPOS, V_YPOS)
        L_XPOS = L_XPOS + CLM_WIDTH : e.Graphics.DrawLine(P1G, L_XPOS, H_YPOS, L_XPOS, V_YPOS)
        L_XPOS = L_XPOS + CLM_WIDTH : e.Graphics.DrawLine(P1G, L_XPOS, H_YPOS, L_XPOS, V_YPOS)
        L_XPOS = L_XPOS + CLM_WIDTH : e.Graphics.DrawLine(P1G, L_XPOS, H_YPOS, L_XPOS, V_YPOS)
        L_XPOS = L_XPOS + CLM_WIDTH : e.Graphics.DrawLine(P1G, L_XPOS, H_YPOS, L_XPOS, V_YPOS)
        L_XPOS = L_XPOS + CLM_WIDTH : e.Graphics.DrawLine(P1G, L_XPOS, H_YPOS, L_XPOS, V_YPOS)

        P1G.DashStyle = Drawing.Drawing2D.DashStyle.Solid

        H_YPOS = H_YPOS + 6

        ' Starting at 65, each step of the loop puts the count's right edge at the middle of its
        ' column and the percentage's right edge 42 units further on.
        L_XPOS = 65

        e.Graphics.DrawString("男性", F(9, "", ""), Brushes.Black, L_XPOS, H_YPOS)
        e.Graphics.DrawString("女性", F(9, "", ""), Brushes.Black, L_XPOS, H_YPOS + 18)

        e.Graphics.DrawLine(P1G, L_LEFT, H_YPOS + 32, R_LIMIT, H_YPOS + 32)
        e.Graphics.DrawString("合計", F(9, "", ""), Brushes.Black, L_XPOS, H_YPOS + 36)

        Dim iROOP As Integer


        For iROOP = 0 To 8

            L_XPOS = L_XPOS + CLM_WIDTH

            If SEI_NENREI_SYUKEI(0, iROOP) <> 0 Then
                e.Graphics.DrawString(CStr(SEI_NENREI_SYUKEI(0, iROOP)), F(9, "", ""), Brushes.Black, L_XPOS, H_YPOS, fmt)
                ' Every percentage is taken against the grand total, not the row total; for
                ' example, 30 out of 120 prints as 25.0%. Cells with a count of zero are left
                ' blank.
                e.Graphics.DrawString((SEI_NENREI_SYUKEI(0, iROOP) / SEI_NENREI_SYUKEI(2, 8) * 100).ToString("#0.0") & "%", F(8, "", ""), Brushes.Black, L_XPOS + 42, H_YPOS + 1, fmt)
            End If
            If SEI_NENREI_SYUKEI(1, iROOP) <> 0 Then
                e.Graphics.DrawString(CStr(SEI_NENREI_SYUKEI(1, iROOP)), F(9, "", ""), Brushes.Black, L_XPOS, H_YPOS + 18, fmt)
                e.Graphics.DrawString((SEI_NENREI_SYUKEI(1, iROOP) / SEI_NENREI_SYUKEI(2, 8) * 100).ToString("#0.0") & "%", F(8, "", ""), Brushes.Black, L_XPOS + 42, H_YPOS + 19, fmt)
            End If
            If SEI_NENREI_SYUKEI(2, iROOP) <> 0 Then
                e.Graphics.DrawString(CStr(SEI_NENREI_SYUKEI(2, iROOP)), F(9, "", ""), Brushes.Black, L_XPOS, H_YPOS + 36, fmt)
                e.Graphics.DrawString((SEI_NENREI_SYUKEI(2, iROOP) / SEI_NENREI_SYUKEI(2, 8) * 100).ToString("#0.0") & "%", F(8, "", ""), Brushes.Black, L_XPOS + 42, H_YPOS + 37, fmt)
            End If

        Next

        e.Graphics.DrawLine(P1B, L_LEFT, V_YPOS, R_LIMIT, V_YPOS)

        ' Setting HasMorePages to False ends the print job after this page.
        e.HasMorePages = False

    End Sub

    '調剤実績一覧_集計
    Public Function 調剤実績一覧_集計(ByRef strSELDATE As String) As Integer


        Try

            ' These settings pick A4 portrait for this list.
            SYS_REPORT_PAPER_SIZE = "A4"
            SYS_REPORT_PAPER_MUKI = "縦"


            Dim strSQL As String

            strSQL = ""
            strSQL = strSQL & "SELECT"
            strSQL = strSQL & "  D0065"
            strSQL = strSQL & ", D0010"
            strSQL = strSQL & ", D0080"
            strSQL = strSQL & ", D0090"
            strSQL = strSQL & ", D0100"
            strSQL = strSQL & ", D0110"
            strSQL = strSQL & ", D0120"
            strSQL = strSQL & ", D0121"
            strSQL = strSQL & ", D0122"
            strSQL = strSQL & ", D0130"
            strSQL = strSQL & ", D0140"
            strSQL = strSQL & ", D0180"
            strSQL = strSQL & ", D0185"
            strSQL = strSQL & " FROM  d_rezept"
            strSQL = strSQL & " WHERE userid         = " & SYS_REPORT_JOKEN_USERID
            ' Unlike the monthly tally, d0060 is matched against the whole argument as given.
            strSQL = strSQL & "   %a% d0060 = '" & Replace(strSELDATE, "'", "''") & "'"
            strSQL = strSQL & " ORDER BY d0065"

            MySQL_MODE = "select"
            MySQL_SQL = strSQL
            My.Forms.frm09OnRegiDB.ShowDialog()

            Dim strREC() As String

            Dim I As Integer
            Dim J As Integer

            For I = 1 To MySQL_CNT - 2

                strREC = Split(MySQL_REC(I), "<>")
                ReDim Preserve HOUSYU_SYUKEI(I - 1)

                Dim strD0030 As String

                strD0030 = strREC(0)

                ' Fields map by position in the SELECT list: 0 is D0065, 1 D0010, 2 to 5 are D0080
                ' to D0110, 7 and 8 are D0121 and D0122, and 11 is D0180.
                HOUSYU_SYUKEI(I - 1).M0030 = strREC(0)
                HOUSYU_SYUKEI(I - 1).M0050 = 0
                HOUSYU_SYUKEI(I - 1).M0060 = strREC(1)
                HOUSYU_SYUKEI(I - 1).M0070 = strREC(2)
                HOUSYU_SYUKEI(I - 1).M0080 = strREC(3)
                HOUSYU_SYUKEI(I - 1).M0090 = strREC(4)
                HOUSYU_SYUKEI(I - 1).M0100 = strREC(5)
                ' For example, point values 100, 20, 5 and 0 give M0110 = 125. If M0120 is 300,
                ' then M0130 becomes 125 * 10 - 300 = 950.
                HOUSYU_SYUKEI(I - 1).M0110 = HOUSYU_SYUKEI(I - 1).M0070 + HOUSYU_SYUKEI(I - 1).M0080 + HOUSYU_SYUKEI(I - 1).M0090 + HOUSYU_SYUKEI(I - 1).M0100
                HOUSYU_SYUKEI(I - 1).M0120 = strREC(11)
                HOUSYU_SYUKEI(I - 1).M0130 = HOUSYU_SYUKEI(I - 1).M0110 * 10 - HOUSYU_SYUKEI(I - 1).M0120
                HOUSYU_SYUKEI(I - 1).M0140 = strREC(7)
                HOUSYU_SYUKEI(I - 1).M0150 = strREC(8)

            Next

            HOUSYU_SYUKEI_CNT = I


            ReDim Preserve HOUSYU_SYUKEI(I - 1)
            ' The total row is replaced with a new record, so the sums below start from that
            ' record's initial values and not from anything left at that index.
            HOUSYU_SYUKEI(I - 1) = New HOUSYU_SYUKEI_REC
            HOUSYU_SYUKEI(I - 1).M0030 = "　 　合　計"


            ' J covers every data row (0 to HOUSYU_SYUKEI_CNT - 2) and leaves out the total row
            ' itself.
            For J = 0 To HOUSYU_SYUKEI_CNT - 2
                HOUSYU_SYUKEI(I - 1).M0070 = HOUSYU_SYUKEI(I - 1).M0070 + HOUSYU_SYUKEI(J).M0070 '点数
                HOUSYU_SYUKEI(I - 1).M0080 = HOUSYU_SYUKEI(I - 1).M0080 + HOUSYU_SYUKEI(J).M0080 '点数
                HOUSYU_SYUKEI(I - 1).M0090 = HOUSYU_SYUKEI(I - 1).M0090 + HOUSYU_SYUKEI(J).M0090 '点数
                HOUSYU_SYUKEI(I - 1).M0100 = HOUSYU_SYUKEI(I - 1).M0100 + HOUSYU_SYUKEI(J).M0100 '点数
                HOUSYU_SYUKEI(I - 1).M0110 = HOUSYU_SYUKEI(I - 1).M0110 + HOUSYU_SYUKEI(J).M0110 '件数
                HOUSYU_SYUKEI(I - 1).M0120 = HOUSYU_SYUKEI(I - 1).M0120 + HOUSYU_SYUKEI(J).M0120 '公費点数
                HOUSYU_SYUKEI(I - 1).M0130 = HOUSYU_SYUKEI(I - 1).M0130 + HOUSYU_SYUKEI(J).M0130 '総点数
                HOUSYU_SYUKEI(I - 1).M0140 = HOUSYU_SYUKEI(I - 1).M0140 + HOUSYU_SYUKEI(J).M0140 '金額のみ
                HOUSYU_SYUKEI(I - 1).M0150 = HOUSYU_SYUKEI(I - 1).M0150 + HOUSYU_SYUKEI(J).M0150 '手数料
            Next

            ' The line count given to the report includes the total row.
            SYS_REPORT_GYOSU = HOUSYU_SYUKEI_CNT

            調剤実績一覧_集計 = 0

        Catch ex As Exception
            ERROR_MESSAGE("", "調剤実績一覧_集計", ex.Message)
            調剤実績一覧_集計 = -1
        End Try

    End Function


End Class
