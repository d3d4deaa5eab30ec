' Builds MySQL query text for stock and purchase data, runs it through frm09OnRegiDB, and copies
' the returned rows into module-level tables. GENZAI_ZAIKO_GET takes the per-JAN stock totals
' built by GENZAI_ZAIKO_SQL, joins them with d_syohin, splits each record in MySQL_REC on "<>"
' into D_TZAI_TB, and sets D_TZAI_CNT. D_SIRE_GETALL does the same for D_SIRE, filling D_SIRE_TB
' and D_SIRE_CNT. Each query is passed through the shared MySQL_MODE and MySQL_SQL, which must be
' set before ShowDialog; results come back through MySQL_REC and MySQL_CNT. ZAIKO_MEISAI_SAKUSEI
' clamps the system end date against the start date in M_SYSF_TB(83).PARA1 and hands both to
' ZAIKO_MEISAI_SAKUSEI2, which builds stock-detail statement text from them.
Option Explicit On

Module mod72MPOSDAT
    '**********************************************************************************
    '　関数名     : Public Sub ZAIKO_MEISAI_SAKUSEI()
    '　機能       : バッチ在庫明細書き込み
    '　引　数     : 
    '　戻り値     : なし
    '**********************************************************************************
    Public Sub ZAIKO_MEISAI_SAKUSEI()

        Try

            Dim wkETIME As String

            ' SYS_EDATE is read as yyyymmdd and reformatted to yyyy/mm/dd, so it can be compared
            ' as text with PARA1, which is expected in the same slash form.
            wkETIME = Mid(SYS_EDATE, 1, 4) & "/" & Mid(SYS_EDATE, 5, 2) & "/" & Mid(SYS_EDATE, 7, 2)
            ' This is a plain string comparison. It follows date order only because both values
            ' are zero-padded yyyy/mm/dd. If the end date is earlier than the start date in PARA1,
            ' the end is raised to the start so the range never runs backwards.
            If wkETIME < M_SYSF_TB(83).PARA1 Then
                wkETIME = M_SYSF_TB(83).PARA1
            End If

            ' Mode "1" is passed with an empty target date, kubun and JAN.
            Call ZAIKO_MEISAI_SAKUSEI2("1", M_SYSF_TB(83).PARA1, wkETIME, "", "", "")

            Exit Sub

        Catch ex As Exception
            ' Errors are only reported, not rethrown, so callers get no signal of failure.
            Call ERROR_MESSAGE("", "ZAIKO_MEISAI_SAKUSEI", ex.Message)
        End Try

    End Sub

    '**********************************************************************************
    '　関数名     : Public Sub ZAIKO_MEISAI_SAKUSEI2()
    '　機能       : バッチ在庫明細書き込み
    '　引　数     : Arg1 - [IN ]MODE
    '             : Arg2 - [IN ]年月日の開始
    '             : Arg3 - [IN ]年月日の終了
    '             : Arg4 - [IN ]対象日
    '             : Arg5 - [IN ]区分
    '             : Arg6 - [IN ]JANコード
    '　戻り値     : なし
    '**********************************************************************************
    Public Sub ZAIKO_MEISAI_SAKUSEI2(strMODE As String, ByVal strSTART As String, ByVal strEND As String, ByVal strTDATE As String _
                                                      , ByVal strKUBUN As String, Optional strJANCD As String = "")

        Try

            Dim strWORK As String
            Dim strKEY_ZAIKO As String

            ' Characters 1-4, 6-7 and 9-10 of yyyy/mm/dd give yyyymmdd. That is the form
            ' D_UMEI.D0010 is compared against in the SELECT below.
            strWORK = Mid(strSTART, 1, 4) & Mid(strSTART, 6, 2) & Mid(strSTART, 9, 2)
            strKEY_ZAIKO = Mid(strEND, 1, 4) & Mid(strEND, 6, 2) & Mid(strEND, 9, 2)

            ' Targets D_ZMEI rows dated on the end date, still in slash form, whose D0040 is 4.
            strWORK = "DELETE FROM D_ZMEI WHERE D0030 = '" & strEND & "' AND D0040 = 4"

            strWORK = ""
            ' Totals D_UMEI quantity (D0080) and amount (D0270) per JAN and date for the end date
            ' only, keeping the highest D0100. Each detail row must match a D_URIF header on
            ' D0010, D0020 and D0030 whose D0080 is '0' and D0090 is 0. HAVING drops groups with a
            ' blank JAN.
            strWORK = strWORK & "SELECT"
            strWORK = strWORK & "  D_UMEI.D0060 AS JANCD"
            strWORK = strWORK & ", D_UMEI.D0010 AS EDATE"
            strWORK = strWORK & ", SUM(D_UMEI.D0080) AS SURYO"
            strWORK = strWORK & ", SUM(D_UMEI.D0270) AS BAIKA"
            strWORK = strWORK & ", MAX(D_UMEI.D0100) AS GENKA"
            strWORK = strWORK & "  FROM D_UMEI"
            strWORK = strWORK & " INNER Join D_URIF"
            strWORK = strWORK & " On (D_UMEI.D0030 = D_URIF.D0030) And (D_UMEI.D0020 = D_URIF.D0020) And (D_UMEI.D0010 = D_URIF.D0010)"
            strWORK = strWORK & " WHERE D_UMEI.D0010 = '" & strKEY_ZAIKO & "'"
            strWORK = strWORK & "   AND D_URIF.D0080 = '0'"
            strWORK = strWORK & "   AND D_URIF.D0090 =  0"
            strWORK = strWORK & " GROUP BY D_UMEI.D0010, D_UMEI.D0060"
            strWORK = strWORK & " HAVING D_UMEI.D0060 <>''"


        Catch ex As Exception
            ' Errors here are reported under the name ZAIKO_MEISAI_SAKUSEI.
            Call ERROR_MESSAGE("", "ZAIKO_MEISAI_SAKUSEI", ex.Message)
        End Try
    End Sub

    '**********************************************************************************
    '　関数名     : Function GENZAI_ZAIKO_GET(strKISYU, strZAIKO) As Boolean
    '　機能       : 現在庫残　取得
    '　引　数     : Arg1 -[IN ]基準日
    '             : Arg2 -[IN ]在庫年月日
    '　戻り値     : True  - 作成完了
    '　          :  False - 作成異常
    '**********************************************************************************
    Public Function GENZAI_ZAIKO_GET(ByVal strKISYU As String _
                                   , ByVal strZAIKO As String _
                                   , Optional ByVal intSIIRE As Integer = 0 _
                                   , Optional ByVal strJANCD As String = "" _
                                   , Optional ByVal strTANAKBN As String = "" _
                                   , Optional ByVal intBUMON As Integer = 0 _
                                   , Optional ByVal intNARABI As Integer = 0 _
                                   , Optional ByVal strKUBUN As String = "") As Boolean

        ' Stays False unless every step succeeds, including each numeric conversion of the
        ' returned fields.
        GENZAI_ZAIKO_GET = False

        Try

            Dim intI As Integer

            Dim strWHERE As String

            Dim strKEY_KISYU As String
            Dim strKEY_ZAIKO As String

            Dim strSQL As String

            ' Both dates arrive as yyyymmdd and are turned into yyyy/mm/dd, the form that
            ' GENZAI_ZAIKO_SQL compares D_ZMEI.D0010 and D0030 against as text.
            strKEY_KISYU = Mid(strKISYU, 1, 4) & "/" & Mid(strKISYU, 5, 2) & "/" & Mid(strKISYU, 7, 2)
            strKEY_ZAIKO = Mid(strZAIKO, 1, 4) & "/" & Mid(strZAIKO, 5, 2) & "/" & Mid(strZAIKO, 7, 2)

            MySQL_MODE = "select"

            ' Inner query returning one row per JAN with chain, userid and summed quantity,
            ' already filtered by JAN and kubun.
            strSQL = GENZAI_ZAIKO_SQL(strKEY_KISYU, strKEY_ZAIKO, strJANCD, strKUBUN)

            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "SELECT A.JANCD AS JANCD"
            MySQL_SQL = MySQL_SQL & "     , A.SURYO AS ZAIKO"
            MySQL_SQL = MySQL_SQL & "     , M.D0020 AS M0020"
            MySQL_SQL = MySQL_SQL & "     , M.D0050 AS M0050"
            MySQL_SQL = MySQL_SQL & "     , M.D0060 AS M0060"
            MySQL_SQL = MySQL_SQL & "     , M.D0070 AS M0070"
            MySQL_SQL = MySQL_SQL & "     , M.D0150 AS M0150"
            MySQL_SQL = MySQL_SQL & "     , M.D0180 AS M0180"
            MySQL_SQL = MySQL_SQL & "     , M.D0190 AS M0190"
            MySQL_SQL = MySQL_SQL & " From (" & strSQL & ") A"
            ' The left join keeps JANs that have stock totals but no d_syohin row. The %a% token
            ' is used as written, as in the module's other queries.
            MySQL_SQL = MySQL_SQL & " LEFT Join d_syohin M ON A.chain = M.chain %a%  A.userid = M.userid %a%  A.JANCD = M.D0010"

            strWHERE = ""

            ' A JAN filter replaces the supplier and department filters entirely. Otherwise
            ' M.D0150 and M.D0070 are each applied only when non-zero; e.g. intSIIRE 0 and
            ' intBUMON 3 gives " WHERE M.D0070 = 3".
            If strJANCD = "" Then
                If intSIIRE <> 0 Then
                    strWHERE = " WHERE M.D0150 = " & intSIIRE
                End If

                If intBUMON <> 0 Then
                    If strWHERE = "" Then
                        strWHERE = " WHERE M.D0070 = " & intBUMON
                    Else
                        strWHERE = strWHERE & "   %a% M.D0070 = " & intBUMON
                    End If
                End If
            Else
                ' Doubling single quotes keeps any quote in the JAN inside the SQL literal.
                strWHERE = " WHERE A.JANCD = '" & Replace(strJANCD, "'", "''") & "'"
            End If

            If strWHERE <> "" Then
                MySQL_SQL = MySQL_SQL & strWHERE
            End If

            ' "1" sorts by JAN alone; any other value, including empty, sorts by supplier, then
            ' department, then JAN.
            If strTANAKBN = "1" Then
                MySQL_SQL = MySQL_SQL & " ORDER BY A.JANCD"
            Else
                MySQL_SQL = MySQL_SQL & " ORDER BY M.D0150, M.D0070, A.JANCD"   'jan 直接指定も有
            End If

            ' The dialog executes MySQL_SQL in MySQL_MODE. Its results are read back from
            ' MySQL_REC and MySQL_CNT once it closes.
            frm09OnRegiDB.ShowDialog()

            ' Only entries 1 through MySQL_CNT-2 are treated as data rows; e.g. MySQL_CNT 5 reads
            ' records 1-3 into D_TZAI_TB(0)-(2).
            For intI = 1 To MySQL_CNT - 2

                Dim cPara() As String = Split(MySQL_REC(intI), "<>")

                ' The array is resized to intI+1 slots while row intI goes to slot intI-1, so it
                ' ends one slot past the filled rows. Preserve keeps the rows already copied.
                ReDim Preserve D_TZAI_TB(intI)

                D_TZAI_TB(intI - 1).JANCD = cPara(0)
                ' CInt, CLng and CDbl throw on non-numeric text. That lands in the Catch and
                ' returns False, with the rows before it already copied.
                D_TZAI_TB(intI - 1).ZAIKO = CInt(cPara(1))

                D_TZAI_TB(intI - 1).M0020 = cPara(2)
                D_TZAI_TB(intI - 1).M0050 = CLng(cPara(3))
                D_TZAI_TB(intI - 1).M0060 = CDbl(cPara(4))
                D_TZAI_TB(intI - 1).M0070 = CInt(cPara(5))
                D_TZAI_TB(intI - 1).M0150 = cPara(6)
                D_TZAI_TB(intI - 1).M0180 = cPara(7)
                D_TZAI_TB(intI - 1).M0190 = cPara(8)

            Next

            ' With no data rows the loop does not run and D_TZAI_TB keeps its previous contents,
            ' so readers must use D_TZAI_CNT rather than the array length.
            D_TZAI_CNT = MySQL_CNT - 2


            GENZAI_ZAIKO_GET = True

        Catch ex As Exception
            Call ERROR_MESSAGE("", "GENZAI_ZAIKO_GET", ex.Message)
        End Try

    End Function


    '**********************************************************************************
    '　関数名     : Function GENZAI_ZAIKO_SQL() As String
    '　機能       : 現在庫残　取得SQL
    '　引　数     : Arg1 -[IN ]基準日
    '             : Arg2 -[IN ]在庫年月日
    '　戻り値     : 取得SQL文
    '**********************************************************************************
    Public Function GENZAI_ZAIKO_SQL(ByVal strKISYU As String _
                                   , ByVal strZAIKO As String _
                                   , Optional ByVal strJANCD As String = "" _
                                   , Optional ByVal strKUBUN As String = "") As String

        ' Builds text only; no query runs here. Dates compare as text, so they must be in the
        ' yyyy/mm/dd form that GENZAI_ZAIKO_GET produces.
        GENZAI_ZAIKO_SQL = ""

        GENZAI_ZAIKO_SQL = GENZAI_ZAIKO_SQL & "SELECT"
        GENZAI_ZAIKO_SQL = GENZAI_ZAIKO_SQL & "  chain "
        GENZAI_ZAIKO_SQL = GENZAI_ZAIKO_SQL & ", userid"
        GENZAI_ZAIKO_SQL = GENZAI_ZAIKO_SQL & ", D0020      AS JANCD"
        GENZAI_ZAIKO_SQL = GENZAI_ZAIKO_SQL & ", SUM(D0060) AS SURYO"
        GENZAI_ZAIKO_SQL = GENZAI_ZAIKO_SQL & "  FROM D_ZMEI"
        GENZAI_ZAIKO_SQL = GENZAI_ZAIKO_SQL & " WHERE D0010 =  '" & Replace(strKISYU, "'", "''") & "'"

        ' With no kubun, every row up to and including the stock date counts. With any kubun,
        ' earlier rows always count, but rows dated on the stock date count only when D0040 is not
        ' 5.
        If strKUBUN = "" Then
            GENZAI_ZAIKO_SQL = GENZAI_ZAIKO_SQL & "   AND D0030 <= '" & Replace(strZAIKO, "'", "''") & "'"
        Else
            GENZAI_ZAIKO_SQL = GENZAI_ZAIKO_SQL & "   AND (D0030 < '" & Replace(strZAIKO, "'", "''") & "' OR (D0030 = '" & Replace(strZAIKO, "'", "''") & "' AND D0040 <> 5))"
        End If

        If strJANCD <> "" Then
            GENZAI_ZAIKO_SQL = GENZAI_ZAIKO_SQL & "   AND D0020 = '" & Replace(strJANCD, "'", "''") & "'"
        End If

        ' One total per JAN (D0020). The chain and userid columns feed the join to d_syohin in
        ' GENZAI_ZAIKO_GET.
        GENZAI_ZAIKO_SQL = GENZAI_ZAIKO_SQL & " GROUP BY D0020"

    End Function

    '********************************************************************************
    '　関数名     : Public Function D_SIRE_GETALL(strKUBUN, strDENDT, strSIRE, strDELDSP) As Boolean
    '　処理概要   : 仕入データの取得
    '　引　数     :  Arg1 -[IN ]区分
    '             :  Arg2 -[IN ]伝票年月
    '             :  Arg3 -[IN ]仕入先
    '             :  Arg4 -[IN ]削除表示
    '　戻り値     : 成功  - True、失敗：False
    '********************************************************************************
    Public Function D_SIRE_GETALL(ByVal strKUBUN As Integer, ByVal strDENDT As String, Optional ByVal strSIRE As Integer = 0, Optional strDELDSP As String = "1") As Boolean

        ' Stays False on any query or conversion error.
        D_SIRE_GETALL = False

        Try

            Dim intI As Integer

            MySQL_MODE = "select"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "SELECT * FROM D_SIRE"
            ' Matches the first seven characters of D0020, so strDENDT is expected as a year/month
            ' prefix such as yyyy/mm.
            MySQL_SQL = MySQL_SQL & " WHERE SUBSTR(D0020,1,7) = '" & Replace(strDENDT, "'", "''") & "'"
            MySQL_SQL = MySQL_SQL & "   %a% ( D0030 = 10 %o% D0030 = 20 %o% D0030 = 30 )"

            ' Always applied, so the default of 0 selects only rows whose D0040 is 0, not every
            ' supplier.
            MySQL_SQL = MySQL_SQL & "   %a% D0040 =  " & strSIRE

            ' "0" keeps only rows with D0150 '0' and a non-empty D0130; any other value adds no
            ' filter.
            If strDELDSP = "0" Then
                MySQL_SQL = MySQL_SQL & "   %a% D0150 = '0'"
                MySQL_SQL = MySQL_SQL & "   %a% D0130 <> ''"
            End If

            MySQL_SQL = MySQL_SQL & " ORDER BY D0010"

            frm09OnRegiDB.ShowDialog()

            ' A separate zero-based counter, so D_SIRE_TB ends with exactly intI elements, unlike
            ' D_TZAI_TB.
            intI = 0

            ' Same record window as in GENZAI_ZAIKO_GET: entries 1 to MySQL_CNT-2.
            For idx As Integer = 1 To MySQL_CNT - 2

                ' Each raw record is traced before parsing, so a row that fails conversion still
                ' shows in the trace.
                Call TraceOut(MySQL_REC(idx), 0)
                Dim cPara() As String = Split(MySQL_REC(idx), "<>")

                ReDim Preserve D_SIRE_TB(intI)

                ' Fields 0 and 1 of each record are not copied; D0010 starts at field 2. D0170 is
                ' not filled, and field 18 goes to D0180.
                D_SIRE_TB(intI).D0010 = CInt(cPara(2))
                D_SIRE_TB(intI).D0020 = cPara(3)
                D_SIRE_TB(intI).D0030 = CInt(cPara(4))
                D_SIRE_TB(intI).D0040 = CInt(cPara(5))
                D_SIRE_TB(intI).D0050 = cPara(6)
                D_SIRE_TB(intI).D0060 = CInt(cPara(7))
                D_SIRE_TB(intI).D0070 = CInt(cPara(8))
                D_SIRE_TB(intI).D0080 = CInt(cPara(9))
                D_SIRE_TB(intI).D0090 = CInt(cPara(10))
                D_SIRE_TB(intI).D0100 = cPara(11)
                D_SIRE_TB(intI).D0110 = CInt(cPara(12))
                D_SIRE_TB(intI).D0120 = cPara(13)
                D_SIRE_TB(intI).D0130 = cPara(14)
                D_SIRE_TB(intI).D0140 = cPara(15)
                D_SIRE_TB(intI).D0150 = cPara(16)
                D_SIRE_TB(intI).D0160 = CInt(cPara(17))
                D_SIRE_TB(intI).D0180 = cPara(18)

                intI = intI + 1

            Next

            ' The row count is 0 when nothing returns, and D_SIRE_TB is then left as it was.
            D_SIRE_CNT = intI

            D_SIRE_GETALL = True

        Catch ex As Exception
            Call ERROR_MESSAGE("mod72MPOSDAT", "D_SIRE_GETALL", ex.Message)
        End Try

    End Function

End Module
