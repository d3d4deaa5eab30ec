' Builds the monthly sales and purchase report for each department: it defines the printed column
' layout, then assembles SQL text for sales and purchase totals over the chosen period and the
' same period a year earlier, and budget totals by month. The period strings go through Mid and
' year arithmetic into string-compared date filters, so they must share the stored date format.
' The column table and the data buffers are shared state reset here before any data is loaded.
' Paging counters are reset last, whether or not query building succeeded.
Partial Public Class frm20月間実績帳票
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reset to zero at the start of each aggregation, then tested before it can overwrite
    ''' M_YSAN.D0130.
    ''' </summary>
    Dim intOTCZAI As Integer
    ''' <summary>
    ''' Sets up the report columns, builds the department queries for the period and the year
    ''' before, builds the budget queries, then resets paging. Returns 0 on success and -1 when
    ''' building the queries fails.
    ''' </summary>
    Function 売上仕入月報_集計(ByRef iSDay As String, ByRef iEDay As String) As Integer
        Dim returnValue As Integer
        ' Takes one from the first four characters to get the same date a year earlier, e.g.
        ' "20240301" becomes "20230301". It runs before the Try, so a non-numeric year raises to
        ' the caller instead of returning -1.
        Dim wSYEAR As String = CStr(CInt(Mid(iSDay, 1, 4)) - 1) & Mid(iSDay, 5)
        ' An empty end date stays empty, so the year-before filters also use a single-day match.
        Dim wEYEAR As String = If(iEDay.Length = 0, "", CStr(CInt(Mid(iEDay, 1, 4)) - 1) & Mid(iEDay, 5))
        returnValue = 0

        '1)見出し
        Dim pn As Integer = 0
        ' Each line fills the next PRT_RETSU entry and advances pn, so an entry's position depends
        ' on line order. The first entry is given a width of 0.
        PRT_RETSU(pn).RNAME = "部門グループ" : PRT_RETSU(pn).RHABA = 0 : PRT_RETSU(pn).RALGN = "R" : PRT_RETSU(pn).RTEST = "" : pn = pn + 1
        PRT_RETSU(pn).RNAME = "部門" : PRT_RETSU(pn).RHABA = 30 : PRT_RETSU(pn).RALGN = "R" : PRT_RETSU(pn).RTEST = "9999" : pn = pn + 1
        PRT_RETSU(pn).RNAME = "部門名" : PRT_RETSU(pn).RHABA = 120 : PRT_RETSU(pn).RALGN = "L" : PRT_RETSU(pn).RTEST = "漢漢漢漢漢漢漢漢漢漢" : pn = pn + 1
        PRT_RETSU(pn).RNAME = "売上実績" : PRT_RETSU(pn).RHABA = 60 : PRT_RETSU(pn).RALGN = "R" : PRT_RETSU(pn).RTEST = "99999999" : pn = pn + 1
        PRT_RETSU(pn).RNAME = "前年売上" : PRT_RETSU(pn).RHABA = 60 : PRT_RETSU(pn).RALGN = "R" : PRT_RETSU(pn).RTEST = "99999999" : pn = pn + 1
        PRT_RETSU(pn).RNAME = "前年比" : PRT_RETSU(pn).RHABA = 35 : PRT_RETSU(pn).RALGN = "R" : PRT_RETSU(pn).RTEST = "999.9" : pn = pn + 1
        PRT_RETSU(pn).RNAME = "売上予算" : PRT_RETSU(pn).RHABA = 60 : PRT_RETSU(pn).RALGN = "R" : PRT_RETSU(pn).RTEST = "99999999" : pn = pn + 1
        PRT_RETSU(pn).RNAME = "達成率" : PRT_RETSU(pn).RHABA = 35 : PRT_RETSU(pn).RALGN = "R" : PRT_RETSU(pn).RTEST = "999.9" : pn = pn + 1
        PRT_RETSU(pn).RNAME = "仕入実績" : PRT_RETSU(pn).RHABA = 60 : PRT_RETSU(pn).RALGN = "R" : PRT_RETSU(pn).RTEST = "99999999" : pn = pn + 1
        PRT_RETSU(pn).RNAME = "前年仕入" : PRT_RETSU(pn).RHABA = 60 : PRT_RETSU(pn).RALGN = "R" : PRT_RETSU(pn).RTEST = "99999999" : pn = pn + 1
        PRT_RETSU(pn).RNAME = "前年比" : PRT_RETSU(pn).RHABA = 35 : PRT_RETSU(pn).RALGN = "R" : PRT_RETSU(pn).RTEST = "999.9" : pn = pn + 1
        PRT_RETSU(pn).RNAME = "仕入予算" : PRT_RETSU(pn).RHABA = 60 : PRT_RETSU(pn).RALGN = "R" : PRT_RETSU(pn).RTEST = "99999999" : pn = pn + 1
        PRT_RETSU(pn).RNAME = "達成率" : PRT_RETSU(pn).RHABA = 35 : PRT_RETSU(pn).RALGN = "R" : PRT_RETSU(pn).RTEST = "999.9" : pn = pn + 1
        PRT_RETSU(pn).RNAME = "在庫金額" : PRT_RETSU(pn).RHABA = 60 : PRT_RETSU(pn).RALGN = "R" : PRT_RETSU(pn).RTEST = "99999999" : pn = pn + 1
        PRT_RETSU(pn).RNAME = "達成率" : PRT_RETSU(pn).RHABA = 35 : PRT_RETSU(pn).RALGN = "R" : PRT_RETSU(pn).RTEST = "999.9" : pn = pn + 1
        PRT_RETSU(pn).RNAME = "売上原価" : PRT_RETSU(pn).RHABA = 60 : PRT_RETSU(pn).RALGN = "R" : PRT_RETSU(pn).RTEST = "99999999" : pn = pn + 1
        PRT_RETSU(pn).RNAME = "粗利益額" : PRT_RETSU(pn).RHABA = 60 : PRT_RETSU(pn).RALGN = "R" : PRT_RETSU(pn).RTEST = "99999999" : pn = pn + 1
        PRT_RETSU(pn).RNAME = "達成率" : PRT_RETSU(pn).RHABA = 35 : PRT_RETSU(pn).RALGN = "R" : PRT_RETSU(pn).RTEST = "999.9" : pn = pn + 1

        ' Eighteen entries are defined above, so the count here is 18.
        PRT_RETSU_CNT = pn

        Try
            '外税在庫消費税
            intOTCZAI = 0
            '画面情報クリア
            PRTTermData = New PRTSTermBuf()
            '配列の再定義
            ReDim PRTBumonData(0)

            '2)データセット
            Dim UMEI_SQL As String : Dim UMEI_SQL0 As String : Dim SIRE_SQL As String : Dim SIRE_SQL0 As String : Dim STR_SQL As String
            ' Sums M.D0240 per M.D0050 from D_UMEI rows whose D_URIF header matches on three key
            ' columns. Only headers with D0080 = '0' and D0090 = 0 are included, and department
            ' 999 is left out.
            UMEI_SQL = ""
            UMEI_SQL += "SELECT"
            UMEI_SQL += " M.D0050      As U0010"
            UMEI_SQL += ",SUM(M.D0240) As U0020"
            UMEI_SQL += " FROM D_UMEI M INNER JOIN D_URIF H "
            UMEI_SQL += "   On (H.D0010 = M.D0010 And H.D0020 = M.D0020 And H.D0030 = M.D0030)"
            UMEI_SQL += " WHERE H.D0080 = '0'"
            UMEI_SQL += "   AND H.D0090 =  0"
            UMEI_SQL += "   And M.D0050 <> 999"

            ' Copied before any date clause so the year-before query shares the same base text.
            UMEI_SQL0 = UMEI_SQL
            '前月
            If iEDay.Length = 0 Then
                UMEI_SQL += " And M.D0010 =  '" & iSDay & "'"
            Else
                UMEI_SQL += " And M.D0010 >= '" & iSDay & "'"
                UMEI_SQL += " And M.D0010 <= '" & iEDay & "'"
            End If
            UMEI_SQL += " GROUP BY M.D0050"
            '前年
            If wEYEAR.Length = 0 Then
                UMEI_SQL0 += " And M.D0010 =  '" & wSYEAR & "'"
            Else
                UMEI_SQL0 += " And M.D0010 >= '" & wSYEAR & "'"
                UMEI_SQL0 += " And M.D0010 <= '" & wEYEAR & "'"
            End If
            UMEI_SQL0 += " GROUP BY M.D0050"

            ' Purchase totals: sums D0070 per D0060 from D_SIRE, filtered on D0130 the same way as
            ' the sales dates.
            SIRE_SQL = ""
            SIRE_SQL += "SELECT"
            SIRE_SQL += " D0060      As S0010"
            SIRE_SQL += ",SUM(D0070) As S0020"
            SIRE_SQL += " FROM D_SIRE"
            SIRE_SQL0 = SIRE_SQL
            '前月
            If iEDay.Length = 0 Then
                SIRE_SQL += " WHERE D0130 =  '" & iSDay & "'"
            Else
                SIRE_SQL += " WHERE D0130 >= '" & iSDay & "'"
                SIRE_SQL += "   AND D0130 <= '" & iEDay & "'"
            End If
            SIRE_SQL += " GROUP BY D0060"
            '前年
            If wEYEAR.Length = 0 Then
                SIRE_SQL0 += " WHERE D0130 =  '" & wSYEAR & "'"
            Else
                SIRE_SQL0 += " WHERE D0130 >= '" & wSYEAR & "'"
                SIRE_SQL0 += "   AND D0130 <= '" & wEYEAR & "'"
            End If
            SIRE_SQL0 += " GROUP BY D0060"

            STR_SQL = ""
            STR_SQL += "SELECT"
            STR_SQL += " A.D0010 AS S0010"
            STR_SQL += ",A.D0020 AS S0020"
            STR_SQL += ",A.D0030 AS S0030"
            STR_SQL += ",A.D0040 AS S0040"
            STR_SQL += ",B.U0020 AS S0050"
            STR_SQL += ",C.S0020 AS S0060"
            STR_SQL += ",D.U0020 AS S0070"
            STR_SQL += ",E.S0020 AS S0080"

            ' LEFT JOINs keep every M_BUMN row even when a department has no sales or purchases,
            ' so those sums come back null. The four joined subqueries map to S0050 through S0080.
            STR_SQL += " FROM(((M_BUMN A LEFT JOIN (" & UMEI_SQL & ") B On A.D0010 = B.U0010)"
            STR_SQL += "                 LEFT JOIN (" & SIRE_SQL & ") C On A.D0010 = C.S0010)"
            STR_SQL += "                 LEFT JOIN (" & UMEI_SQL0 & ") D On A.D0010 = D.U0010)"
            STR_SQL += "                 LEFT JOIN (" & SIRE_SQL0 & ") E On A.D0010 = E.S0010"
            ' Skips departments whose D0020 is 0. Sorting by D0020 then D0010 keeps each group's
            ' departments together.
            STR_SQL += " WHERE A.D0020 <> 0"
            STR_SQL += " ORDER BY A.D0020, A.D0010"

            '予算
            STR_SQL = ""
            ' Sums budget columns D0040 through D0130 for each D0030 month value.
            STR_SQL += "SELECT"
            STR_SQL += " SUM(D0040) As T0040"
            STR_SQL += ",SUM(D0050) As T0050"
            STR_SQL += ",Sum(D0060) As T0060"
            STR_SQL += ",Sum(D0070) As T0070"
            STR_SQL += ",Sum(D0080) As T0080"
            STR_SQL += ",Sum(D0090) As T0090"
            STR_SQL += ",Sum(D0100) As T0100"
            STR_SQL += ",Sum(D0110) As T0110"
            STR_SQL += ",Sum(D0120) As T0120"
            STR_SQL += ",Sum(D0130) As T0130"

            STR_SQL += "  From M_YSAN"
            STR_SQL += " GROUP BY D0030"

            ' Turns a date such as "20240315" into "2024/03", the form compared against D0030.
            Dim wYM1 As String = Mid(SYS_PRINT_SDATE, 1, 4) & "/" & Mid(SYS_PRINT_SDATE, 5, 2)
            Dim wYM2 As String = Mid(SYS_PRINT_EDATE, 1, 4) & "/" & Mid(SYS_PRINT_EDATE, 5, 2)
            ' A start and end in the same month use equality; otherwise an inclusive month range
            ' is used.
            If wYM1 = wYM2 Then
                STR_SQL += " HAVING(D0030 = '" & wYM1 & "')"
            Else
                STR_SQL += " HAVING(D0030 >= '" & wYM1 & "' AND D0030 <= '" & wYM2 & "')"
            End If

            STR_SQL = ""
            ' Only the D0120 and D0130 budget sums for the end month.
            STR_SQL += "SELECT"
            STR_SQL += " Sum(D0120) As T0120"
            STR_SQL += ",Sum(D0130) As T0130"
            STR_SQL += "  From M_YSAN"
            STR_SQL += " HAVING(D0030 = '" & wYM2 & "')"

            If intOTCZAI > 0 Then
                M_YSAN.D0130 = intOTCZAI
            End If

            STR_SQL = ""
            STR_SQL += "SELECT"
            STR_SQL += " Sum(D0120) As T0120"
            STR_SQL += ",Sum(D0130) As T0130"
            STR_SQL += "  From M_YSAN"
            ' The month before the start month, e.g. "20240315" gives 2024/02/15, formatted as
            ' "2024/02".
            Dim wYM0 As String = DateAdd(DateInterval.Month, -1, CDate(Mid(SYS_PRINT_SDATE, 1, 4) & "/" & Mid(SYS_PRINT_SDATE, 5, 2) & "/" & Mid(SYS_PRINT_SDATE, 7, 2))).ToString("yyyy/MM")
            STR_SQL += " HAVING(D0030 = '" & wYM0 & "')"

            returnValue = 0
        Catch ex As Exception
            ' Any exception inside the Try ends query building here and returns -1.
            ERROR_MESSAGE("mod21SOKET_SEISAN", "TENKEN_REPORT_SYUKEI_BUMON", ex.Message)
            returnValue = -1
        End Try

        ' Runs after the Try, so paging is reset even on failure.
        OLDKEY = 0      '改頁キー
        m_Page = 1
        ' In VB, / divides as floating point, so Ceiling counts a partial page, e.g. 45 rows at 20
        ' per page gives 3 pages, and 0 rows gives 0 pages.
        m_Pmax = CInt(Math.Ceiling(PRT_PRTDATA_CNT / PRT_PRTDATA_GYOSU))
        m_PrintCount = 0

        Return returnValue
    End Function

End Class
