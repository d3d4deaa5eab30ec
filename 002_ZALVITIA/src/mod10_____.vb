' Builds the register and dispensing summary reports. レジ集計表作成 turns the chosen condition into a
' heading string, loads the store table (adding an all-store total row in front when every store
' is chosen), and then dispatches on SYS_REPORT_TITLE to one aggregation routine. The register
' reports fill per-store work arrays and lay out column headers for each horizontal page width in
' SYS_REPORT_KOUTB. They write row cells into SYS_REPORT_GYOTB with per-row control codes in
' SYS_REPORT_SEIGYO, either directly or through 印刷テーブル作成. The dispensing reports query d_rezept
' through frm09OnRegiDB and fill HOUSYU_SYUKEI with one row per group plus a store total row.
' State passes through shared module-level globals, so M_TENP_TB must be loaded before any report
' routine runs, and a SYS_REPORT_GYOSU of 0 means there is nothing to print.
Option Strict Off
Option Explicit On
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.IO
Imports System.Text

Module mod10レジ集計表
    '帳票設定
    '--------------------------------------------------------

    Public Function レジ集計表作成() As Boolean
        レジ集計表作成 = False
        ' Both outputs are cleared first so the final test sees only what the chosen report sets.
        ' The report routines raise SYS_REPORT_GYOSU to the number of rows they produced, and an
        ' error text left here blocks the True result.
        SYS_REPORT_ERROR = ""
        SYS_REPORT_GYOSU = 0
        ' The heading is the kind, a full-width colon, then either a single value or a range. For
        ' kind K with FROM A and TO B it reads "K：A～B". When FROM equals TO it reads "K：A". The
        ' store part is appended after that.
        SYS_REPORT_JOKEN = SYS_REPORT_JOKEN_KUBUN & "："
        If SYS_REPORT_JOKEN_FROM = SYS_REPORT_JOKEN_TO Then
            SYS_REPORT_JOKEN = SYS_REPORT_JOKEN & SYS_REPORT_JOKEN_FROM
        Else
            SYS_REPORT_JOKEN = SYS_REPORT_JOKEN & SYS_REPORT_JOKEN_FROM & "～" & SYS_REPORT_JOKEN_TO
        End If
        SYS_REPORT_JOKEN = SYS_REPORT_JOKEN & "　　表示店舗："
        ' Store number 0 selects all stores. The heading then ends in 全店 and the store table is
        ' loaded with argument 0, after which a synthetic total row is pushed in front of the real
        ' stores.
        If SYS_REPORT_JOKEN_TENBAN = 0 Then
            SYS_REPORT_JOKEN = SYS_REPORT_JOKEN & "全店"
            'm_tenpoテーブルRead
            If M_TENP_GETALL(0) = False Then
            Else
                'テーブル再定義
                ReDim Preserve M_TENP_TB(M_TENP_CNT)
                '件数設定
                M_TENP_CNT = M_TENP_CNT + 1
                ' This makes room at index 0 by shifting every store one slot up. Take three
                ' stores at indexes 0..2. ReDim Preserve grows the array to upper bound 3, the
                ' count becomes 4, and the loop copies 2→3, 1→2 and 0→1, which frees slot 0. The
                ' ReDim must come before the count is increased, because the array is sized with
                ' the old count.
                For m = M_TENP_CNT - 1 To 1 Step -1
                    M_TENP_TB(m) = M_TENP_TB(m - 1)
                Next

                ' The synthetic row's D0010 of 0 is what the header builders test to print it as a
                ' total column ("*** 全店合計 ***" or an indented name) instead of a three-digit store
                ' code. Its D0040 of 0 is the key that report records are matched against.
                M_TENP_TB(0).D0010 = 0
                M_TENP_TB(0).D0020 = "全店合計"
                M_TENP_TB(0).D0030 = "全店合計"
                M_TENP_TB(0).D0040 = 0
                M_TENP_TB(0).D0050 = ""
            End If
        Else
            ' For a single store no total row is inserted. Index 0 is then the store itself, and
            ' the report routines sum into index 0 to fill that store's column.
            SYS_REPORT_JOKEN = SYS_REPORT_JOKEN & SYS_REPORT_JOKEN_TENMEI
            'm_tenpoテーブルRead
            M_TENP_GETALL(SYS_REPORT_JOKEN_TENBAN)
        End If

        ' Each register report receives the report date range and the user id. The titles that
        ' only set A4 landscape run no aggregation here, so SYS_REPORT_GYOSU stays at the 0 set
        ' above for them.
        Select Case SYS_REPORT_TITLE
            Case "店舗会計レポート"
                ' The reports receive the user id as their store argument. 店舗会計レポート tests it for 0
                ' to choose between summing all stores and copying a single store.
                Call 店舗会計レポート(SYS_REPORT_SDATE, SYS_REPORT_EDATE, SYS_REPORT_JOKEN_USERID)
            Case "部門売上レポート"
                Call 部門売上レポート(SYS_REPORT_SDATE, SYS_REPORT_EDATE, SYS_REPORT_JOKEN_USERID)
            Case "ＯＴＣ商品売上レポート"
                Call ＯＴＣ商品売上レポート(SYS_REPORT_SDATE, SYS_REPORT_EDATE, SYS_REPORT_JOKEN_USERID)
            Case "時間帯売上レポート"
                Call 時間帯売上レポート(SYS_REPORT_SDATE, SYS_REPORT_EDATE, SYS_REPORT_JOKEN_USERID)
            Case "月間実績集計"
                ' Monthly totals take only the date range. That routine sets its own paper
                ' settings and fills label tables, but it does not touch SYS_REPORT_GYOSU.
                Call 月次実績_集計(SYS_REPORT_SDATE, SYS_REPORT_EDATE)
            Case "売上仕入月報"
                SYS_REPORT_PAPER_SIZE = "A4"
                SYS_REPORT_PAPER_MUKI = "横"
            Case "仕入月報"
                SYS_REPORT_PAPER_SIZE = "A4"
                SYS_REPORT_PAPER_MUKI = "横"
                ' This branch passes SYS_PRINT_SDATE and SYS_PRINT_EDATE rather than the
                ' SYS_REPORT dates. 仕入月報_集計 uses the first six characters of each as a year and
                ' month.
                Call 仕入月報_集計(SYS_PRINT_SDATE, SYS_PRINT_EDATE)
            Case "日別調剤報酬"
                ' 日別調剤報酬実績_集計 reads SYS_REPORT_JOKEN_FROM as a month in "yyyy/mm" form, using
                ' characters 1-4 and 6-7. It also sets SYS_REPORT_GYOSU to its row count including
                ' the total row.
                Call 日別調剤報酬実績_集計(SYS_REPORT_JOKEN_FROM)
            Case "保険種別別実績"
                SYS_REPORT_PAPER_SIZE = "A4"
                SYS_REPORT_PAPER_MUKI = "横"
            Case "薬剤師別実績"
                SYS_REPORT_PAPER_SIZE = "A4"
                SYS_REPORT_PAPER_MUKI = "横"
            Case "医療機関別実績"
                SYS_REPORT_PAPER_SIZE = "A4"
                SYS_REPORT_PAPER_MUKI = "横"
            Case "時間帯別実績"
                SYS_REPORT_PAPER_SIZE = "A4"
                SYS_REPORT_PAPER_MUKI = "横"
            Case "年齢・性別実績"
                SYS_REPORT_PAPER_SIZE = "A4"
                SYS_REPORT_PAPER_MUKI = "横"
        End Select

        ' The result is True only when no error text was set and the report produced at least one
        ' row. Any branch that leaves SYS_REPORT_GYOSU at 0 ends here with the message
        ' 印刷データがありません。
        If SYS_REPORT_ERROR = "" Then
            If SYS_REPORT_GYOSU = 0 Then
                SYS_REPORT_ERROR = "印刷データがありません。"
            Else
                レジ集計表作成 = True
            End If
        End If

    End Function

    ''' <summary>
    ''' Builds the register accounting report. It defines the account rows, matches each D_TENPO_TB
    ''' record to a store row by D0040 and to an account row by TENKBAN plus TENSBAN, and lays out
    ''' column headers per page width. It then turns the numbers into formatted strings in
    ''' D_TENPO_DATA and D_TENPO_DATA_TB. 印刷テーブル作成 copies those strings into the shared print
    ''' tables.
    ''' </summary>
    Sub 店舗会計レポート(ByVal strDATE1 As String, ByVal strDATE2 As String, ByVal intTENPO As Integer)
        Try
            SYS_REPORT_PAPER_SIZE = "A4" '用紙サイズ//////////////////////////////////
            SYS_REPORT_PAPER_MUKI = "縦" '印刷タテ横//////////////////////////////////
            SYS_REPORT_HEADER = 1 '見出し行数,件数表示//////////////////////////////////
            SYS_REPORT_KOUSU = 4 '列項目の行数//////////////////////////////////
            SYS_REPORT_GYOHABA = 2 '行の高さ×０．３３ｃｍ(デフォルト)//////////////////////////////////
            SYS_REPORT_GYOMAX = 62 '１ページ内の行数//////////////////////////////////
            ' Four stores fit across one portrait page. In CSV mode every store goes into a single
            ' width, so the file gets one wide table instead of several side-by-side pages.
            SYS_REPORT_TENMAX = 4 '1ページあたり列表示数
            'CSVの時は店舗数分出力
            If SYS_CSV_SAKUSEI = 1 Then SYS_REPORT_TENMAX = M_TENP_CNT
            ' This gives the number of horizontal page widths. With nine stores (the total row
            ' counted) and four per page, Ceiling(9 / 4) = 3 widths. The last width holds one
            ' store and three empty column pairs.
            SYS_REPORT_YOKO_PAGESU = Math.Ceiling(M_TENP_CNT / SYS_REPORT_TENMAX)

            'ワークテーブルカウンタＲＥＤＩＭ
            ReDim D_TENPO_KAIKEI_TB(M_TENP_CNT, 100)
            ReDim D_TENPO_DATA_TB(M_TENP_CNT, 100)
            ReDim D_TENPO_DATA(100)

            '店舗会計項目設定
            Call 店舗会計項目設定()

            'd_tenpoテーブルRead
            Dim W_CNT As Integer = 0

            ' The nested loops search the store row first and then the account row. Each search
            ' stops at its first match, so a record is placed at most once. A record whose D0040
            ' matches no loaded store is ignored.
            If D_TENPO_GETALL(strDATE1, strDATE2, intTENPO) = True Then
                For D_CNT = 0 To D_TENPO_CNT - 1
                    For T_CNT = 0 To M_TENP_CNT - 1
                        If M_TENP_TB(T_CNT).D0040 = D_TENPO_TB(D_CNT).D0040 Then
                            For K_CNT = 0 To D_TENPO_KAIKEI_CNT - 1
                                '店，データID
                                If D_TENPO_KAIKEI(K_CNT).TENKBAN = D_TENPO_TB(D_CNT).TENKBAN And D_TENPO_KAIKEI(K_CNT).TENSBAN = D_TENPO_TB(D_CNT).TENSBAN Then
                                    ' When the argument is 0, each store keeps its own cell and
                                    ' row 0 adds every matched record, so row 0 becomes the
                                    ' all-store sum. Otherwise only row 0 is written, and by plain
                                    ' assignment, so when several records hit the same account row
                                    ' the last one read stands.
                                    If intTENPO = 0 Then
                                        D_TENPO_KAIKEI_TB(T_CNT, K_CNT).TENKENS = D_TENPO_TB(D_CNT).TENKENS
                                        D_TENPO_KAIKEI_TB(T_CNT, K_CNT).TENKING = D_TENPO_TB(D_CNT).TENKING
                                        '全店
                                        D_TENPO_KAIKEI_TB(0, K_CNT).TENKENS += D_TENPO_TB(D_CNT).TENKENS
                                        D_TENPO_KAIKEI_TB(0, K_CNT).TENKING += D_TENPO_TB(D_CNT).TENKING
                                    Else
                                        '全店
                                        D_TENPO_KAIKEI_TB(0, K_CNT).TENKENS = D_TENPO_TB(D_CNT).TENKENS
                                        D_TENPO_KAIKEI_TB(0, K_CNT).TENKING = D_TENPO_TB(D_CNT).TENKING
                                    End If
                                    Exit For
                                End If
                            Next
                            Exit For
                        End If
                    Next
                Next
            End If

            ' There are two fixed columns (a blank code column and the item name) plus a
            ' count/amount pair per store. For four stores per page that makes 2 + 8 = 10 columns.
            SYS_REPORT_KOUSU = 2 + (SYS_REPORT_TENMAX * 2)
            ReDim SYS_REPORT_KOUTB_CNT(SYS_REPORT_YOKO_PAGESU * 2)
            ' The page and row dimensions are allocated at twice the counts. 印刷テーブル作成 fills
            ' one page table per width.
            ReDim SYS_REPORT_KOUTB(SYS_REPORT_YOKO_PAGESU * 2, SYS_REPORT_KOUSU * 2)
            ReDim SYS_REPORT_SEIGYO(SYS_REPORT_YOKO_PAGESU * 2, D_TENPO_KAIKEI_CNT * 2)
            ReDim SYS_REPORT_GYOTB(SYS_REPORT_YOKO_PAGESU * 2, D_TENPO_KAIKEI_CNT * 2, SYS_REPORT_KOUSU * 2)

            'ヘッダー行数カウンター
            SYS_REPORT_HGYOSU = 1

            Dim T As Integer
            ' Each width M gets the same two leading columns. The first is a zero-width
            ' right-aligned code column and the second is the left-aligned 155-unit item name
            ' column. The store pairs follow.
            For M = 0 To SYS_REPORT_YOKO_PAGESU - 1
                T = 0
                SYS_REPORT_KOUTB(M, T).KNAME = ""
                SYS_REPORT_KOUTB(M, T).KSIZE = 0
                SYS_REPORT_KOUTB(M, T).HTYPE = 0
                SYS_REPORT_KOUTB(M, T).KTYPE = 1
                SYS_REPORT_KOUTB(M, T).KESEN = 0
                T = T + 1
                SYS_REPORT_KOUTB(M, T).KNAME = "項目名"
                SYS_REPORT_KOUTB(M, T).KSIZE = 155
                SYS_REPORT_KOUTB(M, T).HTYPE = 0
                SYS_REPORT_KOUTB(M, T).KTYPE = 0
                SYS_REPORT_KOUTB(M, T).KESEN = 0
                T = T + 1
                For TC = 0 To SYS_REPORT_TENMAX - 1
                    ' The store index is the width number times the stores per page plus the
                    ' position in the page. For example width 1, position 2, four per page gives
                    ' store 6. Positions past the last store still get a column pair, just with an
                    ' empty title.
                    W_CNT = (M * SYS_REPORT_TENMAX + TC)
                    If W_CNT < M_TENP_CNT Then
                        ' The total row (D0010 = 0) is framed as "*** name ***". A real store
                        ' shows its code padded to three digits by "D3", so code 7 prints as "007"
                        ' followed by the name.
                        If M_TENP_TB(W_CNT).D0010 = 0 Then
                            SYS_REPORT_KOUTB(M, T).KNAME = "*** " & M_TENP_TB(W_CNT).D0030 & " ***"
                        Else
                            SYS_REPORT_KOUTB(M, T).KNAME = M_TENP_TB(W_CNT).D0010.ToString("D3") & " " & M_TENP_TB(W_CNT).D0030
                        End If
                    Else
                        SYS_REPORT_KOUTB(M, T).KNAME = ""
                    End If
                    ' The count column is 35 units wide with KESEN 1 and the amount column is 65
                    ' units wide with KESEN 0. The pair therefore appears as one boxed store
                    ' block.
                    SYS_REPORT_KOUTB(M, T).KSIZE = 35
                    SYS_REPORT_KOUTB(M, T).HTYPE = 0
                    SYS_REPORT_KOUTB(M, T).KTYPE = 1
                    SYS_REPORT_KOUTB(M, T).KESEN = 1
                    T = T + 1
                    SYS_REPORT_KOUTB(M, T).KNAME = ""
                    SYS_REPORT_KOUTB(M, T).KSIZE = 65
                    SYS_REPORT_KOUTB(M, T).HTYPE = 0
                    SYS_REPORT_KOUTB(M, T).KTYPE = 1
                    SYS_REPORT_KOUTB(M, T).KESEN = 0
                    T = T + 1
                Next TC
                ' Here the column count is 2 + 2 × TENMAX for every width, even the last one,
                ' because empty store positions still add their pair.
                SYS_REPORT_KOUTB_CNT(M) = T
            Next M

            ' W_CNT is reused as the output row counter for the kept account rows.
            W_CNT = 0
            For K = 0 To D_TENPO_KAIKEI_CNT - 1
                If Mid(D_TENPO_KAIKEI(K).KOUNAME, 1, 1) = "1" Or D_TENPO_KAIKEI_TB(0, K).TENKING <> 0 Then
                    D_TENPO_DATA(W_CNT).DATCODE = ""
                    D_TENPO_DATA(W_CNT).DATNAME = Mid(D_TENPO_KAIKEI(K).KOUNAME, 2)
                    ' Characters 3-4 of the code's text decide the heading marker. 1000, 2000,
                    ' 5000 and 6000 give "00" and are marked "H", while 2010 gives "10" and stays
                    ' unmarked. 印刷テーブル作成 copies this marker into SYS_REPORT_SEIGYO.
                    If Mid(D_TENPO_KAIKEI(K).TENKBAN, 3, 2) = "00" Then
                        D_TENPO_DATA(W_CNT).DATLINE = "H"
                    Else
                        D_TENPO_DATA(W_CNT).DATLINE = ""
                    End If
                    For T = 0 To M_TENP_CNT - 1
                        Select Case D_TENPO_KAIKEI(K).TENKBAN
                            ' The heading rows 2000, 3000, 4000 and 8000 print the words 回数 and 金額
                            ' in every store column instead of numbers, so each block carries its
                            ' own column labels.
                            Case 2000, 3000, 4000, 8000
                                D_TENPO_DATA_TB(T, W_CNT).DATKENS = "回数"
                                D_TENPO_DATA_TB(T, W_CNT).DATKING = "金額"
                            ' The total rows use "#,0", so a zero prints as "0". By contrast, the
                            ' Case Else rows use "#,#", where 0 gives an empty cell and 1234 gives
                            ' "1,234".
                            Case 2090, 3090, 4090
                                D_TENPO_DATA_TB(T, W_CNT).DATKENS = D_TENPO_KAIKEI_TB(T, K).TENKENS.ToString("#,0")
                                D_TENPO_DATA_TB(T, W_CNT).DATKING = D_TENPO_KAIKEI_TB(T, K).TENKING.ToString("#,0")
                            ' For 釣銭準備金, 現金過不足 and 銀行入金額 only the amount is shown. The count cell
                            ' is left empty.
                            Case 5010, 5060, 5070, 5090
                                D_TENPO_DATA_TB(T, W_CNT).DATKENS = ""
                                D_TENPO_DATA_TB(T, W_CNT).DATKING = D_TENPO_KAIKEI_TB(T, K).TENKING.ToString("#,0")
                            Case Else
                                D_TENPO_DATA_TB(T, W_CNT).DATKENS = D_TENPO_KAIKEI_TB(T, K).TENKENS.ToString("#,#")
                                D_TENPO_DATA_TB(T, W_CNT).DATKING = D_TENPO_KAIKEI_TB(T, K).TENKING.ToString("#,#")
                        End Select
                    Next T
                    W_CNT = W_CNT + 1
                End If
            Next K
            ' D_TENPO_DATA_CNT is the number of kept rows. 印刷テーブル作成 uses it both for the vertical
            ' page count and as the row loop limit.
            D_TENPO_DATA_CNT = W_CNT

            '印刷テーブル作成
            Call 印刷テーブル作成()

        Catch ex As Exception
            ERROR_MESSAGE("", "", ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Converts the formatted rows in D_TENPO_DATA / D_TENPO_DATA_TB into the shared print tables.
    ''' For each page width it writes, per row, the code in column 0, the name in column 1, and then
    ''' the count and amount of each store in that width. 店舗会計レポート and ＯＴＣ商品売上レポート both feed it, and
    ''' it relies on them having set TENMAX and GYOMAX and sized SEIGYO and GYOTB.
    ''' </summary>
    Sub 印刷テーブル作成()
        Try
            ' In CSV mode all stores go into one width and all rows onto one page, so the export
            ' is one unbroken table.
            If SYS_CSV_SAKUSEI = 1 Then
                SYS_REPORT_TENMAX = M_TENP_CNT
                SYS_REPORT_GYOMAX = D_TENPO_DATA_CNT
            End If
            ' The page count becomes widths times vertical pages and overwrites the width-only
            ' value set earlier. For example, 9 stores at 4 per page give 3 widths, and 70 rows at
            ' 62 per page give 2 pages, so the total is 6.
            Dim YKENS As Double = Math.Ceiling(M_TENP_CNT / SYS_REPORT_TENMAX)
            Dim TKENS As Double = Math.Ceiling(D_TENPO_DATA_CNT / SYS_REPORT_GYOMAX)
            SYS_REPORT_YOKO_PAGESU = YKENS * TKENS
            '-----------------------
            'ページ行数ループ
            ' One page table per width: the print takes width P's table for each of its vertical
            ' pages and reads rows GYOMAX at a time from it.
            For P As Integer = 0 To YKENS - 1
                Dim G As Integer = 0
                ' Every width P receives every data row. GYOMAX enters only through the page count
                ' above.
                For L = 0 To D_TENPO_DATA_CNT - 1
                    ' Each row carries its own marker ("H" for heading rows in the accounting
                    ' report). The last data row is always forced to "L", replacing whatever
                    ' marker it had.
                    SYS_REPORT_SEIGYO(P, G) = D_TENPO_DATA(L).DATLINE
                    If L = D_TENPO_DATA_CNT - 1 Then
                        SYS_REPORT_SEIGYO(P, G) = "L"
                    End If
                    ' S points at the first store column. Store T within the width lands in
                    ' columns 2 + 2T and 3 + 2T, so the second store (T = 1) uses columns 4 and 5.
                    Dim S As Integer = 0
                    '店
                    SYS_REPORT_GYOTB(P, G, S) = D_TENPO_DATA(L).DATCODE
                    S = S + 1
                    SYS_REPORT_GYOTB(P, G, S) = " " & D_TENPO_DATA(L).DATNAME
                    S = S + 1
                    For T As Integer = 0 To SYS_REPORT_TENMAX - 1
                        ' Positions past the last store stop the loop. Their cells keep whatever
                        ' the ReDim left, which is Nothing for strings.
                        Dim W_CNT As Integer = (P * SYS_REPORT_TENMAX) + T
                        If W_CNT > M_TENP_CNT - 1 Then
                            Exit For
                        End If
                        SYS_REPORT_GYOTB(P, G, S + (T * 2)) = D_TENPO_DATA_TB(W_CNT, L).DATKENS
                        SYS_REPORT_GYOTB(P, G, S + (T * 2) + 1) = D_TENPO_DATA_TB(W_CNT, L).DATKING
                    Next T
                    G = G + 1
                Next L
                ' Every width has the same row count, so the value left after the loop equals
                ' D_TENPO_DATA_CNT.
                SYS_REPORT_GYOSU = G
            Next P
        Catch ex As Exception
            ERROR_MESSAGE("", "", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Defines the ordered list of account rows for the accounting report. Each row has a
    ''' TENKBAN/TENSBAN key used for matching and a name whose first character is a display flag
    ''' ("1" always shown, "0" shown only when non-zero). Fixed rows are mixed with rows generated
    ''' from the transaction master and from the reason master.
    ''' </summary>
    Sub 店舗会計項目設定()
        Dim I As Integer = -1
        '項目設定
        '1...-単位の項目
        '2...合計行の項目
        '4...-単位の項目の特殊印刷
        '8...小計行の項目
        '0....-単位否　合計否　特殊印刷否　小計否
        'm_riyuテーブルRead
        Call M_TORIHIKI_GETALL()
        ' The masters are read first because the 2010, 3010 and 4010 rows below are built from
        ' M_TORI_TB and M_RIYU_TB.
        Call M_RIYU_GETALL("", "")

        '必要項目設定                    回数   　金額
        I = I + 1
        ' The key pair TENKBAN/TENSBAN is what 店舗会計レポート compares with D_TENPO_TB. TENSBAN is 0 for
        ' every fixed row and is only non-zero for the rows generated from the masters.
        D_TENPO_KAIKEI(I).TENKBAN = 1000 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "1■レジ登録■"

        I = I + 1
        D_TENPO_KAIKEI(I).TENKBAN = 1010 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "1売上"

        I = I + 1 '3  1税抜き売上        0回数   　金額
        D_TENPO_KAIKEI(I).TENKBAN = 1100 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "1　税抜き売上"

        I = I + 1
        '5  0 (外税  8% 対象額)       0回数   　金額
        '6  0   外税  8%             0回数   　金額
        '7  0 (外税 10% 対象額)       0回数   　金額
        '8  0   外税 10%             0回数   　金額
        '9  0 (内税  8% 対象額)       0回数   　金額
        '10 0   内税  8%             0回数   　金額
        '11 0 (内税 10% 対象額)       0回数   　金額
        '12 0   内税 10%             0回数   　金額
        D_TENPO_KAIKEI(I).TENKBAN = 1200 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "1　消費税"
        I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 1210 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "0　 (外税  8%　対象額)"
        I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 1211 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "0　  外税  8%"
        I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 1220 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "0　 (外税 10%　対象額)"
        I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 1221 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "0　  外税 10%"
        I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 1230 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "0　 (内税  8%　対象額)"
        I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 1231 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "0　  内税  8%"
        I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 1240 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "0　 (内税 10%　対象額)"
        I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 1241 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "0　  内税 10%"
        I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 1290 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "1　  消費税計"

        I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 1300 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "1　税込み売上"

        '13 1未収金
        I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 1400 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "1未収金"
        '14 0回収　(過去)    0回数   　金額
        I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 1410 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "0　回収　　(過去)"
        '15 0売掛計上(過去)    0回数   　金額
        I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 1420 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "0　売掛計上(過去)"

        '16 1売上・未収入金
        I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 2000 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "1売上・未収入金"
        ' Each transaction master entry adds one 2010 row keyed by its D0010 and named by its
        ' D0020. The rows sit between the 2000 heading and the 2090 total in master order.
        For T As Integer = 0 To M_TORI_CNT - 1
            I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 2010 : D_TENPO_KAIKEI(I).TENSBAN = M_TORI_TB(T).D0010 : D_TENPO_KAIKEI(I).KOUNAME = "0　" & M_TORI_TB(T).D0020    '回数   　金額　　　　　2010
        Next T
        I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 2090 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "1　合計"  '100　合計　　　　　回数   　金額　　　　　2090

        I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 3000 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "1入金"
        ' Only reasons whose D0010 is "3" become 3010 rows. The 4010 loop below takes the same
        ' master filtered on "4", so one reason list feeds two blocks.
        For R As Integer = 0 To M_RIYU_CNT - 1
            If M_RIYU_TB(R).D0010 = "3" Then
                I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 3010 : D_TENPO_KAIKEI(I).TENSBAN = M_RIYU_TB(R).D0020 : D_TENPO_KAIKEI(I).KOUNAME = "0　" & M_RIYU_TB(R).D0030  '入金　　　　　回数   　金額　　　　　3010
            End If
        Next R
        I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 3090 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "1　合計"  '100　合計　　　　　回数   　金額　　　　　3090

        I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 4000 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "1出金"
        For R As Integer = 0 To M_RIYU_CNT - 1
            If M_RIYU_TB(R).D0010 = "4" Then
                I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 4010 : D_TENPO_KAIKEI(I).TENSBAN = M_RIYU_TB(R).D0020 : D_TENPO_KAIKEI(I).KOUNAME = "0　" & M_RIYU_TB(R).D0030  '出金　　　　　回数   　金額　　　　　4010
            End If
        Next R
        I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 4090 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "1　合計"  '100　合計　　　　　回数   　金額　　　　　4090

        '45 1■現金在高
        I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 5000 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "1■現金在高"

        '46 1　釣銭準備金
        I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 5010 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "1　釣銭準備金"
        '62 1　当日現金出納額
        I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 5015 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "1　当日現金出納額"

        '63 0　＋現金売上
        I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 5020 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "0　＋現金売上"
        '64 0　＋過剰入金
        I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 5021 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "0　＋過剰入金"
        '65 0　＋入金合計
        I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 5022 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "0　＋入金合計"
        '66 0　－出金合計
        I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 5023 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "0　－出金合計"
        '67 1　　出納額計
        I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 5030 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "1　　出納額計"

        I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 5040 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "1　理論在高合計"

        I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 5050 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "1　在高登録合計"

        I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 5060 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "1　現金過不足"

        I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 5070 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "1　銀行入金額"

        '76 1　次開設繰越額
        I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 5080 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "1　次開設繰越額"

        '80 1■値引・割引
        I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 6000 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "1■値引・割引"
        '81 0　単品値引         0回数   　金額
        I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 6010 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "0　単品値引"
        '82 0　ＭＭ値引         0回数   　金額
        I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 6020 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "0　ＭＭ値引"
        '83 0　小計値引（内税込）     0回数   　金額
        I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 6030 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "0　小計値引（内税込）"
        '83 1　値引合計
        I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 6090 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "1　値引合計"

        '84 1■操作取消・両替
        I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 8000 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "1■操作取消・両替"
        '85 1　返品
        I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 8010 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "1　返品"
        '86 1　レシート取消
        I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 8020 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "1　レシート取消"
        '87 1　明細取消
        I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 8030 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "1　明細取消"
        '89 1　中止回数
        I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 8040 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "1　中止回数"
        '90 1　両替回数
        I = I + 1 : D_TENPO_KAIKEI(I).TENKBAN = 8050 : D_TENPO_KAIKEI(I).TENSBAN = 0 : D_TENPO_KAIKEI(I).KOUNAME = "1　両替回数"

        ' The final count also bounds the matching loop in 店舗会計レポート. Together with the fixed rows,
        ' the generated master rows must fit in the 101 slots that report allocates per store.
        D_TENPO_KAIKEI_CNT = I + 1

        '集計変数の初期化
        For K As Integer = 0 To D_TENPO_KAIKEI_CNT - 1
            ' The per-row accumulators in D_TENPO_KAIKEI itself are reset. The report's numbers
            ' are kept separately in D_TENPO_KAIKEI_TB.
            D_TENPO_KAIKEI(K).TENKENS = 0
            D_TENPO_KAIKEI(K).TENKING = 0
        Next K

    End Sub
    ''' <summary>
    ''' Builds the department sales report. Records are matched to store columns and department
    ''' rows, and a per-department all-store total is kept for filtering. Rows are written per page
    ''' width with a subtotal row at each change of the department group D0020, then an OTC total
    ''' and a grand total. Only rows without an insurance key add to the subtotals, so insurance
    ''' breakdown rows never count twice.
    ''' </summary>
    Sub 部門売上レポート(ByVal strDATE1 As String, ByVal strDATE2 As String, ByVal intTENPO As Integer)
        Try
            SYS_REPORT_PAPER_SIZE = "A4" '用紙サイズ//////////////////////////////////
            SYS_REPORT_PAPER_MUKI = "横" '印刷タテ横//////////////////////////////////
            SYS_REPORT_HEADER = 1 '見出し行数,件数表示//////////////////////////////////
            SYS_REPORT_GYOHABA = 4 '行の高さ×０．３３ｃｍ(デフォルト)//////////////////////////////////
            SYS_REPORT_GYOMAX = 32 '１ページ内の行数//////////////////////////////////
            SYS_REPORT_TENMAX = 7 '1ページあたり列表示数
            'CSVの時は店舗数分出力
            If SYS_CSV_SAKUSEI = 1 Then SYS_REPORT_TENMAX = M_TENP_CNT
            ' Seven stores fit across one landscape width, for example ten stores give Ceiling(10
            ' / 7) = 2 widths. CSV mode puts all stores into one width.
            SYS_REPORT_YOKO_PAGESU = Math.Ceiling(M_TENP_CNT / SYS_REPORT_TENMAX) '横ページ数
            'm_bumonテーブルRead
            Call M_BUMON_GETALL()
            '--------------------------------------------------------
            'd_bumonテーブルRead
            ReDim D_BUMON_URIAGE_TB(M_TENP_CNT, 100)
            ' Both work arrays hold 101 department slots, so M_BUMN_CNT must stay within that.
            ' D_BUMON_URIAGE is indexed by department only and collects every store.
            ReDim D_BUMON_URIAGE(100)
            ' The department read takes only the dates. The store filter happens below by matching
            ' each record's TENPO against M_TENP_TB.D0040.
            If D_BUMON_GETALL(strDATE1, strDATE2) = True Then
                For D_CNT = 0 To D_BUMON_CNT - 1
                    'レコードの店NoがM_TENPOに存在すればD_BUMON_KAIKEI_TBへ取込
                    For T_CNT = 0 To M_TENP_CNT - 1
                        ' D0040 is compared with TENPO converted by ToString(), so the store key
                        ' is matched in its text form.
                        If M_TENP_TB(T_CNT).D0040 = D_BUMON_TB(D_CNT).TENPO.ToString() Then
                            ' A department row matches when its code equals the record's BUMON and
                            ' its HOKEN equals the record's D0010. Both searches exit at the first
                            ' hit.
                            For K_CNT = 0 To M_BUMN_CNT - 1
                                '列項目と明細区分レコードの店No一致ならD_BUMON_KAIKEI_TBへ取込
                                If M_BUMN_TB(K_CNT).D0010 = D_BUMON_TB(D_CNT).BUMON And M_BUMN_TB(K_CNT).HOKEN = D_BUMON_TB(D_CNT).D0010 Then
                                    ' Per-store cells are overwritten, while row 0 and
                                    ' D_BUMON_URIAGE accumulate; for a single store, row 0 is that
                                    ' store's own column. D_BUMON_URIAGE holds all stores per
                                    ' department and drives the zero-amount filter below.
                                    If T_CNT <> 0 Then
                                        D_BUMON_URIAGE_TB(T_CNT, K_CNT).D0010 = D_BUMON_TB(D_CNT).D0010 '0 0端数金額
                                        D_BUMON_URIAGE_TB(T_CNT, K_CNT).D0020 = D_BUMON_TB(D_CNT).D0020 '1 1数量
                                        D_BUMON_URIAGE_TB(T_CNT, K_CNT).D0030 = D_BUMON_TB(D_CNT).D0030 '2 2売上@
                                        D_BUMON_URIAGE_TB(T_CNT, K_CNT).D0040 = D_BUMON_TB(D_CNT).D0040 '3 2売上
                                        D_BUMON_URIAGE_TB(T_CNT, K_CNT).D0050 = D_BUMON_TB(D_CNT).D0050 '4 粗利額
                                    End If
                                    '全店
                                    D_BUMON_URIAGE_TB(0, K_CNT).D0010 += D_BUMON_TB(D_CNT).D0010
                                    D_BUMON_URIAGE_TB(0, K_CNT).D0020 += D_BUMON_TB(D_CNT).D0020
                                    D_BUMON_URIAGE_TB(0, K_CNT).D0030 += D_BUMON_TB(D_CNT).D0030
                                    D_BUMON_URIAGE_TB(0, K_CNT).D0040 += D_BUMON_TB(D_CNT).D0040
                                    D_BUMON_URIAGE_TB(0, K_CNT).D0050 += D_BUMON_TB(D_CNT).D0050
                                    D_BUMON_URIAGE(K_CNT).D0020 += D_BUMON_TB(D_CNT).D0020
                                    D_BUMON_URIAGE(K_CNT).D0030 += D_BUMON_TB(D_CNT).D0030
                                    D_BUMON_URIAGE(K_CNT).D0040 += D_BUMON_TB(D_CNT).D0040
                                    D_BUMON_URIAGE(K_CNT).D0050 += D_BUMON_TB(D_CNT).D0050
                                    Exit For
                                End If
                            Next
                            Exit For
                        End If
                    Next
                Next
            End If
            '--------------------------------------------------------
            '明細データ現在行カウンター
            Dim I As Integer = 0
            Dim T As Integer
            Dim W_CNT As Integer
            ' There are two fixed columns (code and department name) plus a quantity/amount pair
            ' per store, so seven stores per width give 16 columns.
            Dim W_KOUSU As Integer = 2 + (SYS_REPORT_TENMAX * 2)
            ReDim SYS_REPORT_KOUTB_CNT(SYS_REPORT_YOKO_PAGESU)
            ' SEIGYO and GYOTB allow twice the department count plus three rows per width. This
            ' covers every department row, one subtotal row per group change and the two closing
            ' rows.
            ReDim SYS_REPORT_KOUTB(SYS_REPORT_YOKO_PAGESU, W_KOUSU)
            '制御行数分(*1 + *2)
            ReDim SYS_REPORT_SEIGYO(SYS_REPORT_YOKO_PAGESU, (M_BUMN_CNT * 2) + 3)
            '制御行数分(*1 + *2)
            ReDim SYS_REPORT_GYOTB(SYS_REPORT_YOKO_PAGESU, (M_BUMN_CNT * 2) + 3, W_KOUSU)

            'ヘッダー行数カウンター
            SYS_REPORT_HGYOSU = 2
            ' Two header lines are used (HGYOSU = 2). KNAME holds the store name on the first line
            ' and KNAM2 holds 数量 / 金額 on the second.
            For M As Integer = 0 To SYS_REPORT_YOKO_PAGESU - 1
                T = 0
                SYS_REPORT_KOUTB(M, T).KNAME = "ｺｰﾄﾞ"
                SYS_REPORT_KOUTB(M, T).KNAM2 = ""
                SYS_REPORT_KOUTB(M, T).KSIZE = 20 '列項目
                SYS_REPORT_KOUTB(M, T).HTYPE = 0 'ヘッダー出力行数（０～）
                SYS_REPORT_KOUTB(M, T).KTYPE = 1 '０…左詰，１…右詰
                SYS_REPORT_KOUTB(M, T).KESEN = 0 'line 1=あり
                T = T + 1
                SYS_REPORT_KOUTB(M, T).KNAME = "部門名"
                SYS_REPORT_KOUTB(M, T).KNAM2 = ""
                SYS_REPORT_KOUTB(M, T).KSIZE = 112 '列項目
                SYS_REPORT_KOUTB(M, T).HTYPE = 0 'ヘッダー出力行数（０～）
                SYS_REPORT_KOUTB(M, T).KTYPE = 0 '０…左詰，１…右詰
                SYS_REPORT_KOUTB(M, T).KESEN = 0 'line 1=あり
                T = T + 1
                ' Every width gets 2 + 2 × TENMAX columns, including positions with no store,
                ' which get blank titles.
                SYS_REPORT_KOUSU = T + (SYS_REPORT_TENMAX * 2)
                '明細列分を列数に設定
                For TC As Integer = 0 To SYS_REPORT_TENMAX - 1
                    I = (M * SYS_REPORT_TENMAX) + TC
                    If I < M_TENP_CNT Then
                        ' Here the total store (D0010 = 0) is only indented by three spaces. Real
                        ' stores get a three-digit code, e.g. 12 → "012".
                        If M_TENP_TB(I).D0010 = 0 Then
                            SYS_REPORT_KOUTB(M, T).KNAME = "   " & M_TENP_TB(I).D0030
                        Else
                            SYS_REPORT_KOUTB(M, T).KNAME = M_TENP_TB(I).D0010.ToString("D3") & " " & M_TENP_TB(I).D0030
                        End If
                        SYS_REPORT_KOUTB(M, T).KNAM2 = "数量"
                    Else
                        SYS_REPORT_KOUTB(M, T).KNAME = ""
                        SYS_REPORT_KOUTB(M, T).KNAM2 = ""
                    End If
                    SYS_REPORT_KOUTB(M, T).KSIZE = 35  'm_bumon表示
                    SYS_REPORT_KOUTB(M, T).HTYPE = 0 'ヘッダー出力行数（０～）
                    SYS_REPORT_KOUTB(M, T).KTYPE = 1 '０…左詰，１…右詰
                    SYS_REPORT_KOUTB(M, T).KESEN = 1 'line 1=あり
                    T = T + 1
                    SYS_REPORT_KOUTB(M, T).KNAME = ""
                    If I < M_TENP_CNT Then
                        SYS_REPORT_KOUTB(M, T).KNAM2 = "金額"
                    Else
                        SYS_REPORT_KOUTB(M, T).KNAM2 = ""
                    End If
                    SYS_REPORT_KOUTB(M, T).KSIZE = 63  'm_bumon表示
                    SYS_REPORT_KOUTB(M, T).HTYPE = 0 'ヘッダー出力行数（０～）
                    SYS_REPORT_KOUTB(M, T).KTYPE = 1 '０…左詰，１…右詰
                    SYS_REPORT_KOUTB(M, T).KESEN = 0 'line 1=あり
                    T = T + 1
                    ' The count is rewritten on every pass of the inner loop. The value left is
                    ' the one after the last pair, which is 2 + 2 × TENMAX.
                    SYS_REPORT_KOUTB_CNT(M) = T
                Next TC
            Next M

            'データー領域
            '0:端数金額
            '1: 数量
            '2:  売上単価
            '3:  売上金額
            ' :    粗利額

            For M = 0 To SYS_REPORT_YOKO_PAGESU - 1

                '集計変数の初期化
                For TC = 0 To M_TENP_CNT - 1
                    ' The group and grand accumulators are cleared for all stores at the start of
                    ' each width. Each width only adds into its own store indexes, so the widths
                    ' never mix.
                    D_BUMON_URIAGE_BGRP(TC).D0010 = 0
                    D_BUMON_URIAGE_BGRP(TC).D0020 = 0
                    D_BUMON_URIAGE_BGRP(TC).D0030 = 0
                    D_BUMON_URIAGE_BGRP(TC).D0040 = 0
                    D_BUMON_URIAGE_BGRP(TC).D0050 = 0
                    D_BUMON_URIAGE_TOTAL(TC).D0010 = 0
                    D_BUMON_URIAGE_TOTAL(TC).D0020 = 0
                    D_BUMON_URIAGE_TOTAL(TC).D0030 = 0
                    D_BUMON_URIAGE_TOTAL(TC).D0040 = 0
                    D_BUMON_URIAGE_TOTAL(TC).D0050 = 0
                Next
                ' R counts the output rows of this width. Because the row filter does not depend
                ' on M, every width ends with the same R.
                Dim R As Integer = 0

                ' The current group starts as the first department's D0020, so the first kept row
                ' never triggers a subtotal. Rows must be ordered so that each group is
                ' contiguous, or each return to a group produces another subtotal.
                Dim BKBN As Integer = M_BUMN_TB(0).D0020

                For L = 0 To M_BUMN_CNT - 1
                    ' S = 1 keeps the row. Only a department with code 1 that has an insurance key
                    ' and a zero all-store amount is hidden, and all other rows are shown.
                    Dim S As Integer = 0
                    '金額が0、かつ保険種別有ならline削除
                    If M_BUMN_TB(L).D0010 = 1 Then
                        If M_BUMN_TB(L).HOKEN = "" Then
                            S = 1
                        ElseIf D_BUMON_URIAGE(L).D0040 <> 0 Then
                            S = 1
                        End If
                    Else
                        S = 1
                    End If
                    ' Hidden rows are skipped before the group test, so they never cause a
                    ' subtotal break.
                    If S = 1 Then

                        '大分類が変わった時
                        If BKBN <> M_BUMN_TB(L).D0020 Then
                            ' On a group change the subtotal row of the finished group is written
                            ' first, marked "L". It uses "#,0", so zeros show as "0". The
                            ' department row that opens the new group is then marked "GL".
                            SYS_REPORT_SEIGYO(M, R) = "L"
                            T = 0
                            SYS_REPORT_GYOTB(M, R, T) = ""
                            T = T + 1
                            SYS_REPORT_GYOTB(M, R, T) = "【調剤合計】"
                            T = T + 1
                            For TC = 0 To SYS_REPORT_TENMAX - 1
                                W_CNT = (M * SYS_REPORT_TENMAX) + TC
                                If W_CNT > M_TENP_CNT - 1 Then
                                    Exit For
                                End If

                                SYS_REPORT_GYOTB(M, R, T) = D_BUMON_URIAGE_BGRP(W_CNT).D0020.ToString("#,0")
                                T = T + 1
                                SYS_REPORT_GYOTB(M, R, T) = D_BUMON_URIAGE_BGRP(W_CNT).D0040.ToString("#,0")
                                T = T + 1
                            Next
                            ' After the break the group accumulators are cleared field by field
                            ' (D0020-D0050; D0010 is not accumulated). The grand total keeps
                            ' running.
                            BKBN = M_BUMN_TB(L).D0020
                            For TC = 0 To M_TENP_CNT - 1
                                D_BUMON_URIAGE_BGRP(TC).D0020 = 0
                                D_BUMON_URIAGE_BGRP(TC).D0030 = 0
                                D_BUMON_URIAGE_BGRP(TC).D0040 = 0
                                D_BUMON_URIAGE_BGRP(TC).D0050 = 0
                            Next
                            ' The row index moves past the subtotal, so the current department is
                            ' written on the next row with the "GL" marker.
                            R = R + 1
                            SYS_REPORT_SEIGYO(M, R) = "GL"
                        Else
                            SYS_REPORT_SEIGYO(M, R) = "L"
                        End If

                        ' Plain department rows show their code and name. Insurance rows show an
                        ' empty code and the label that 保険種別 returns for the HOKEN key.
                        T = 0
                        If M_BUMN_TB(L).HOKEN = "" Then
                            SYS_REPORT_GYOTB(M, R, T) = M_BUMN_TB(L).D0010
                            T = T + 1
                            SYS_REPORT_GYOTB(M, R, T) = M_BUMN_TB(L).D0030
                            T = T + 1
                        Else
                            SYS_REPORT_GYOTB(M, R, T) = ""
                            T = T + 1
                            SYS_REPORT_GYOTB(M, R, T) = 保険種別(M_BUMN_TB(L).HOKEN)
                            T = T + 1
                        End If
                        For TC = 0 To SYS_REPORT_TENMAX - 1
                            W_CNT = (M * SYS_REPORT_TENMAX) + TC
                            If W_CNT > M_TENP_CNT - 1 Then
                                Exit For
                            End If
                            ' Detail cells use "#,#", so a zero quantity or amount prints as an
                            ' empty cell.
                            SYS_REPORT_GYOTB(M, R, T) = D_BUMON_URIAGE_TB(W_CNT, L).D0020.ToString("#,#")
                            T = T + 1
                            SYS_REPORT_GYOTB(M, R, T) = D_BUMON_URIAGE_TB(W_CNT, L).D0040.ToString("#,#")
                            T = T + 1
                            ' Only rows with an empty HOKEN feed the group and grand totals. The
                            ' insurance rows re-show figures that the plain department row already
                            ' carries in total.
                            If M_BUMN_TB(L).HOKEN = "" Then
                                D_BUMON_URIAGE_BGRP(W_CNT).D0020 += D_BUMON_URIAGE_TB(W_CNT, L).D0020
                                D_BUMON_URIAGE_BGRP(W_CNT).D0030 += D_BUMON_URIAGE_TB(W_CNT, L).D0030
                                D_BUMON_URIAGE_BGRP(W_CNT).D0040 += D_BUMON_URIAGE_TB(W_CNT, L).D0040
                                D_BUMON_URIAGE_BGRP(W_CNT).D0050 += D_BUMON_URIAGE_TB(W_CNT, L).D0050
                                D_BUMON_URIAGE_TOTAL(W_CNT).D0020 += D_BUMON_URIAGE_TB(W_CNT, L).D0020
                                D_BUMON_URIAGE_TOTAL(W_CNT).D0030 += D_BUMON_URIAGE_TB(W_CNT, L).D0030
                                D_BUMON_URIAGE_TOTAL(W_CNT).D0040 += D_BUMON_URIAGE_TB(W_CNT, L).D0040
                                D_BUMON_URIAGE_TOTAL(W_CNT).D0050 += D_BUMON_URIAGE_TB(W_CNT, L).D0050
                            End If
                        Next
                        R = R + 1
                    End If
                Next L
                ' After the last department the group accumulators hold the last group. That group
                ' is printed as 【ＯＴＣ合計】, and the 【調剤合計】 rows appear only at group changes.
                SYS_REPORT_SEIGYO(M, R) = "L"
                T = 0
                SYS_REPORT_GYOTB(M, R, T) = ""
                T = T + 1
                SYS_REPORT_GYOTB(M, R, T) = "【ＯＴＣ合計】"
                T = T + 1
                For TC = 0 To SYS_REPORT_TENMAX - 1
                    W_CNT = (M * SYS_REPORT_TENMAX) + TC
                    If W_CNT > M_TENP_CNT - 1 Then
                        Exit For
                    End If
                    SYS_REPORT_GYOTB(M, R, T) = D_BUMON_URIAGE_BGRP(W_CNT).D0020.ToString("#,0")
                    T = T + 1
                    SYS_REPORT_GYOTB(M, R, T) = D_BUMON_URIAGE_BGRP(W_CNT).D0040.ToString("#,0")
                    T = T + 1
                Next
                R = R + 1
                ' The grand total row is marked "GL" and takes quantities and amounts from
                ' D_BUMON_URIAGE_TOTAL, formatted with "#,0".
                SYS_REPORT_SEIGYO(M, R) = "GL"
                T = 0
                SYS_REPORT_GYOTB(M, R, T) = ""
                T = T + 1
                SYS_REPORT_GYOTB(M, R, T) = "合計"
                T = T + 1
                For TC = 0 To SYS_REPORT_TENMAX - 1
                    W_CNT = (M * SYS_REPORT_TENMAX) + TC
                    If W_CNT > M_TENP_CNT - 1 Then
                        Exit For
                    End If
                    SYS_REPORT_GYOTB(M, R, T) = D_BUMON_URIAGE_TOTAL(W_CNT).D0020.ToString("#,0")
                    T = T + 1
                    SYS_REPORT_GYOTB(M, R, T) = D_BUMON_URIAGE_TOTAL(W_CNT).D0040.ToString("#,0")
                    T = T + 1
                Next
                R = R + 1
                ' SYS_REPORT_GYOSU ends as the row count of the last width, which equals every
                ' width's count because all widths produce the same rows.
                SYS_REPORT_GYOSU = R
            Next M

        Catch ex As Exception
            ERROR_MESSAGE("", "", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the OTC product sales report. It groups D_TANPIN_TB records into one row per
    ''' consecutive PLUCD and fills per-store quantity/amount columns plus a summed column 0. It
    ''' then lays out per-width headers and converts the figures into D_TENPO_DATA strings for
    ''' 印刷テーブル作成. Only D0010 (quantity) and D0020 (amount) reach the output.
    ''' </summary>
    Sub ＯＴＣ商品売上レポート(ByVal strDATE1 As String, ByVal strDATE2 As String, ByVal intTENPO As Integer)
        Try
            SYS_REPORT_PAPER_SIZE = "A4" '用紙サイズ//////////////////////////////////
            SYS_REPORT_PAPER_MUKI = "横" '印刷タテ横//////////////////////////////////
            SYS_REPORT_HEADER = 1 '見出し行数,件数表示//////////////////////////////////
            SYS_REPORT_HGYOSU = 2
            SYS_REPORT_KOUSU = 14 '列項目の行数//////////////////////////////////
            SYS_REPORT_GYOHABA = 4 '行の高さ×０．３３ｃｍ(デフォルト)//////////////////////////////////
            SYS_REPORT_GYOMAX = 32 '１ページ内の行数//////////////////////////////////
            SYS_REPORT_TENMAX = 5 '1ページあたり列表示数
            'CSVの時は店舗数分出力
            If SYS_CSV_SAKUSEI = 1 Then
                ' In CSV mode all stores share one width. 印刷テーブル作成 later sets GYOMAX again from
                ' the fresh row count, so the value assigned here is replaced.
                SYS_REPORT_TENMAX = M_TENP_CNT
                SYS_REPORT_KOUSU = M_TENP_CNT * 2 + 2
                SYS_REPORT_GYOMAX = D_TENPO_DATA_CNT
            End If
            '--------------------------------------------------------
            'd_tanpinテーブルRead
            If D_TANPIN_GOUKEI(strDATE1, strDATE2) = False Then
                ' When the total read returns False the routine leaves at once. SYS_REPORT_GYOSU
                ' stays 0 and the caller reports no data.
                Exit Sub
            End If

            Dim UBND As Integer = M_ITEM_TB.Length
            ' The product dimension is M_ITEM_CNT at this moment. Every distinct product code read
            ' below needs a slot in it.
            ReDim D_TANPIN_URIAGE_TB(M_TENP_CNT, M_ITEM_CNT)
            ReDim D_TANPIN_URIAGE_TOTAL(M_ITEM_CNT)

            '作成ループ
            Dim T As Integer = -1
            ' T starts at -1 so the first new product code moves it to row 0. Afterwards T always
            ' points at the row of the code currently being read.
            Dim W_CNT As Integer

            ' A new row starts only when PLUCD differs from the previous record. The records must
            ' therefore arrive ordered by product code, or a code split by another code gets a
            ' second row.
            If D_TANPIN_GETALL(strDATE1, strDATE2) = True Then
                Dim OLD_ID As String = ""
                For U_CNT As Integer = 0 To D_TANPIN_CNT - 1
                    If OLD_ID <> D_TANPIN_TB(U_CNT).PLUCD Then
                        T = T + 1
                        D_TANPIN_URIAGE(T).PLUCD = D_TANPIN_TB(U_CNT).PLUCD
                        ' The product name is cut by MidB to the range starting at 1 with length
                        ' 40 before it is stored.
                        D_TANPIN_URIAGE(T).PLUNA = MidB(D_TANPIN_TB(U_CNT).PLUNA, 1, 40)
                        OLD_ID = D_TANPIN_TB(U_CNT).PLUCD
                    End If
                    ' With only one store loaded, column 0 is that store and records are summed
                    ' into it. With several stores, index 0 is the total row, so the loop starts
                    ' at store 1, writes the store's own cell, and adds into column 0.
                    If M_TENP_CNT = 1 Then
                        If M_TENP_TB(0).D0040 = D_TANPIN_TB(U_CNT).USERID Then
                            D_TANPIN_URIAGE_TB(0, T).D0010 += D_TANPIN_TB(U_CNT).D0010
                            D_TANPIN_URIAGE_TB(0, T).D0020 += D_TANPIN_TB(U_CNT).D0020
                            D_TANPIN_URIAGE_TB(0, T).D0030 += D_TANPIN_TB(U_CNT).D0030
                            D_TANPIN_URIAGE_TB(0, T).D0040 += D_TANPIN_TB(U_CNT).D0040
                        End If
                    Else
                        For K_CNT As Integer = 1 To M_TENP_CNT - 1
                            If M_TENP_TB(K_CNT).D0040 = D_TANPIN_TB(U_CNT).USERID Then
                                D_TANPIN_URIAGE_TB(K_CNT, T).D0010 = D_TANPIN_TB(U_CNT).D0010
                                D_TANPIN_URIAGE_TB(K_CNT, T).D0020 = D_TANPIN_TB(U_CNT).D0020
                                D_TANPIN_URIAGE_TB(K_CNT, T).D0030 = D_TANPIN_TB(U_CNT).D0030
                                D_TANPIN_URIAGE_TB(K_CNT, T).D0040 = D_TANPIN_TB(U_CNT).D0040
                                D_TANPIN_URIAGE_TB(0, T).D0010 += D_TANPIN_TB(U_CNT).D0010
                                D_TANPIN_URIAGE_TB(0, T).D0020 += D_TANPIN_TB(U_CNT).D0020
                                D_TANPIN_URIAGE_TB(0, T).D0030 += D_TANPIN_TB(U_CNT).D0030
                                D_TANPIN_URIAGE_TB(0, T).D0040 += D_TANPIN_TB(U_CNT).D0040
                            End If
                        Next
                    End If
                Next

            End If
            ' M_ITEM_CNT is set to 100 after the product table was sized. The print tables below
            ' then get 101 rows per width.
            M_ITEM_CNT = 100
            D_TANPIN_URIAGE_CNT = T + 1

            '--------------------------------------------------------
            SYS_REPORT_YOKO_PAGESU = Math.Ceiling(M_TENP_CNT / SYS_REPORT_TENMAX)     '横ページ数
            '-----------------------------------------
            '列項目の構成
            ReDim SYS_REPORT_KOUTB_CNT(SYS_REPORT_YOKO_PAGESU)
            ' Header columns allow two slots more than SYS_REPORT_KOUSU. Rows allow M_ITEM_CNT + 1
            ' entries per width.
            ReDim SYS_REPORT_KOUTB(SYS_REPORT_YOKO_PAGESU, SYS_REPORT_KOUSU + 2)
            '制御行数分(*1 + *2)
            ReDim SYS_REPORT_SEIGYO(SYS_REPORT_YOKO_PAGESU, M_ITEM_CNT)
            '制御行数分(*1 + *2)
            ReDim SYS_REPORT_GYOTB(SYS_REPORT_YOKO_PAGESU, M_ITEM_CNT, SYS_REPORT_KOUSU + 2)

            '----列項目（タイトル）の編集-----------------
            'ヘッダー行数カウンター
            SYS_REPORT_HGYOSU = 2
            For M As Integer = 0 To SYS_REPORT_YOKO_PAGESU - 1
                T = 0
                SYS_REPORT_KOUTB(M, T).KNAME = " 商品ｺｰﾄﾞ"
                SYS_REPORT_KOUTB(M, T).KNAM2 = ""
                SYS_REPORT_KOUTB(M, T).KSIZE = 90 '列項目
                SYS_REPORT_KOUTB(M, T).HTYPE = 0 'ヘッダー出力行数（０～）
                SYS_REPORT_KOUTB(M, T).KTYPE = 1 '０…左詰，１…右詰
                SYS_REPORT_KOUTB(M, T).KESEN = 0 'line 1=あり
                T = T + 1
                SYS_REPORT_KOUTB(M, T).KNAME = "商品名"
                SYS_REPORT_KOUTB(M, T).KNAM2 = ""
                SYS_REPORT_KOUTB(M, T).KSIZE = 298 '列項目
                SYS_REPORT_KOUTB(M, T).HTYPE = 0 'ヘッダー出力行数（０～）
                SYS_REPORT_KOUTB(M, T).KTYPE = 0 '０…左詰，１…右詰
                SYS_REPORT_KOUTB(M, T).KESEN = 0 'line 1=あり
                T = T + 1

                '明細列分を列数に設定
                For TC As Integer = 0 To SYS_REPORT_TENMAX - 1
                    W_CNT = (M * SYS_REPORT_TENMAX) + TC
                    ' Only existing stores add a column pair. For an empty position just the title
                    ' is blanked and T does not move, so the last width can have fewer columns
                    ' than the others.
                    If W_CNT < M_TENP_CNT Then
                        If M_TENP_TB(W_CNT).D0010 = 0 Then
                            SYS_REPORT_KOUTB(M, T).KNAME = "   " & M_TENP_TB(W_CNT).D0030
                        Else
                            SYS_REPORT_KOUTB(M, T).KNAME = M_TENP_TB(W_CNT).D0010.ToString("D3") & " " & M_TENP_TB(W_CNT).D0030
                        End If
                        SYS_REPORT_KOUTB(M, T).KNAM2 = "数量"
                        SYS_REPORT_KOUTB(M, T).KSIZE = 35 'm_bumon表示
                        SYS_REPORT_KOUTB(M, T).HTYPE = 0 'ヘッダー出力行数（０～）
                        SYS_REPORT_KOUTB(M, T).KTYPE = 1 '０…左詰，１…右詰
                        SYS_REPORT_KOUTB(M, T).KESEN = 1 'line 1=あり
                        T = T + 1
                        SYS_REPORT_KOUTB(M, T).KNAME = ""
                        SYS_REPORT_KOUTB(M, T).KNAM2 = "金額"
                        SYS_REPORT_KOUTB(M, T).KSIZE = 63 'm_bumon表示
                        SYS_REPORT_KOUTB(M, T).HTYPE = 0 'ヘッダー出力行数（０～）
                        SYS_REPORT_KOUTB(M, T).KTYPE = 1 '０…左詰，１…右詰
                        SYS_REPORT_KOUTB(M, T).KESEN = 0 'line 1=あり
                        T = T + 1
                    Else
                        SYS_REPORT_KOUTB(M, T).KNAME = ""
                    End If
                Next
                ' The column count per width is 2 plus 2 per existing store in that width. For
                ' example, 7 stores at 5 per width give 12 for the first width and 6 for the
                ' second.
                SYS_REPORT_KOUTB_CNT(M) = T
            Next

            ' The shared row arrays are resized to the product count, so the rows left by an
            ' earlier report are discarded before 印刷テーブル作成 reads them.
            ReDim D_TENPO_DATA(D_TANPIN_URIAGE_CNT)
            ReDim D_TENPO_DATA_TB(M_TENP_CNT, D_TANPIN_URIAGE_CNT)

            For T = 0 To D_TANPIN_URIAGE_CNT - 1  'マスタ件数
                'データ行
                D_TENPO_DATA(T).DATLINE = "L"
                D_TENPO_DATA(T).DATCODE = D_TANPIN_URIAGE(T).PLUCD
                D_TENPO_DATA(T).DATNAME = D_TANPIN_URIAGE(T).PLUNA
                For TC As Integer = 0 To M_TENP_CNT - 1
                    ' Every product row is marked "L", and both figures use "#,#", so a zero
                    ' prints as an empty cell.
                    D_TENPO_DATA_TB(TC, T).DATKENS = D_TANPIN_URIAGE_TB(TC, T).D0010.ToString("#,#")
                    D_TENPO_DATA_TB(TC, T).DATKING = D_TANPIN_URIAGE_TB(TC, T).D0020.ToString("#,#")
                Next TC
            Next T
            ' The product count becomes the row count that 印刷テーブル作成 pages over.
            D_TENPO_DATA_CNT = D_TANPIN_URIAGE_CNT

            '印刷テーブル作成
            Call 印刷テーブル作成()
        Catch ex As Exception
            ERROR_MESSAGE("", "", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the time-of-day sales report. Records are matched to store columns and to slots from
    ''' M_JIKANTAI, with column 0 summing all records. Each width gets one row per slot, labelled by
    ''' the slot's start and end hours or by the special 88/99 labels, and then a total row. The
    ''' total row sums each store over all slots.
    ''' </summary>
    Sub 時間帯売上レポート(ByVal strDATE1 As String, ByVal strDATE2 As String, ByVal intTENPO As Integer)
        Try
            SYS_REPORT_PAPER_SIZE = "A4" '用紙サイズ//////////////////////////////////
            SYS_REPORT_PAPER_MUKI = "横" '印刷タテ横//////////////////////////////////
            SYS_REPORT_HEADER = 1 '見出し行数,件数表示//////////////////////////////////
            SYS_REPORT_KOUSU = 17 '列項目の行数//////////////////////////////////
            SYS_REPORT_GYOHABA = 4 '行の高さ×０．３３ｃｍ(デフォルト)//////////////////////////////////
            SYS_REPORT_GYOMAX = 30 '１ページ内の行数//////////////////////////////////
            SYS_REPORT_TENMAX = 8 '1ページあたり列表示数
            'CSVの時は店舗数分出力
            If SYS_CSV_SAKUSEI = 1 Then SYS_REPORT_TENMAX = M_TENP_CNT : SYS_REPORT_KOUSU = M_TENP_CNT * 2 + 1
            ' Eight stores fit per landscape width. In CSV mode all stores share one width with 2
            ' × stores + 1 columns: the slot label plus a pair per store.
            SYS_REPORT_YOKO_PAGESU = Math.Ceiling(M_TENP_CNT / SYS_REPORT_TENMAX) '横ページ数

            '--------------------------------------------------------
            'd_jikantaiテーブルRead
            Call D_JIKANTAI_GOUKEI(strDATE1, strDATE2, intTENPO)
            ' The totals array is indexed by store and created fresh on each call. It is not
            ' cleared between widths, because each width only touches its own store indexes.
            ReDim D_JIKANTAI_URIAGE_TOTAL(100)
            '作成ループ
            'm_jikantai店ループ
            ReDim D_JIKANTAI_URIAGE_TB(M_TENP_CNT, 100)

            ' Only column 0 is cleared for each slot, because it is the one filled with += below.
            ' The other columns come straight from the ReDim and are assigned with =.
            For L As Integer = 0 To M_JIKANTAI_CNT - 1
                D_JIKANTAI_URIAGE_TB(0, L).D0010 = 0
                D_JIKANTAI_URIAGE_TB(0, L).D0020 = 0
                D_JIKANTAI_URIAGE_TB(0, L).D0030 = 0
                D_JIKANTAI_URIAGE_TB(0, L).D0040 = 0
            Next

            If D_JIKANTAI_GETALL(strDATE1, strDATE2, intTENPO) = True Then
                ' Row 0 receives only the sums; for a single store it is that store's own column.
                ' Records with user id 0 are never placed.
                For D_CNT As Integer = 0 To D_JIKANTAI_CNT - 1
                    'レコードの店NoがM_TENPOに存在すればD_JIKANTAIへ取込
                    For T_CNT As Integer = 0 To M_TENP_CNT - 1
                        If D_JIKANTAI_TB(D_CNT).USERID <> 0 Then
                            If M_TENP_TB(T_CNT).D0040 = D_JIKANTAI_TB(D_CNT).USERID Then
                                For K_CNT As Integer = 0 To M_JIKANTAI_CNT - 1
                                    ' A record lands in the first slot whose M_JIKANTAI value
                                    ' equals its JIKAN. A record with an hour that no slot has is
                                    ' dropped.
                                    If M_JIKANTAI(K_CNT) = D_JIKANTAI_TB(D_CNT).JIKAN Then
                                        If T_CNT <> 0 Then
                                            D_JIKANTAI_URIAGE_TB(T_CNT, K_CNT).D0010 = D_JIKANTAI_TB(D_CNT).D0010
                                            D_JIKANTAI_URIAGE_TB(T_CNT, K_CNT).D0020 = D_JIKANTAI_TB(D_CNT).D0020
                                            D_JIKANTAI_URIAGE_TB(T_CNT, K_CNT).D0030 = D_JIKANTAI_TB(D_CNT).D0030
                                            D_JIKANTAI_URIAGE_TB(T_CNT, K_CNT).D0040 = D_JIKANTAI_TB(D_CNT).D0040
                                        End If
                                        D_JIKANTAI_URIAGE_TB(0, K_CNT).D0010 += D_JIKANTAI_TB(D_CNT).D0010
                                        D_JIKANTAI_URIAGE_TB(0, K_CNT).D0020 += D_JIKANTAI_TB(D_CNT).D0020
                                        D_JIKANTAI_URIAGE_TB(0, K_CNT).D0030 += D_JIKANTAI_TB(D_CNT).D0030
                                        D_JIKANTAI_URIAGE_TB(0, K_CNT).D0040 += D_JIKANTAI_TB(D_CNT).D0040
                                        Exit For
                                    End If
                                Next
                                Exit For
                            End If
                        End If
                    Next
                Next D_CNT
            End If
            '印刷テーブル作成-------------------------------------------------------
            '列項目の構成
            ReDim SYS_REPORT_KOUTB_CNT(SYS_REPORT_YOKO_PAGESU)
            ' The header has one slot-label column plus a pair per store, as counted in
            ' SYS_REPORT_KOUSU.
            ReDim SYS_REPORT_KOUTB(SYS_REPORT_YOKO_PAGESU, SYS_REPORT_KOUSU)
            '制御行数分(*1 + *2)
            ReDim SYS_REPORT_SEIGYO(SYS_REPORT_YOKO_PAGESU, D_JIKANTAI_CNT)
            '制御行数分(*1 + *2)
            ReDim SYS_REPORT_GYOTB(SYS_REPORT_YOKO_PAGESU, D_JIKANTAI_CNT, SYS_REPORT_KOUSU)

            Dim W_CNT As Integer
            'ヘッダー行数カウンター
            SYS_REPORT_HGYOSU = 2
            ' Two header lines are used. The first column shows 店舗 above 時間帯, and each store pair
            ' shows its name above 人数 / 金額.
            For M As Integer = 0 To SYS_REPORT_YOKO_PAGESU - 1
                Dim T As Integer = 0
                SYS_REPORT_KOUTB(M, T).KNAME = "　　　　　店舗"
                SYS_REPORT_KOUTB(M, T).KNAM2 = "　時間帯"
                ' The label column is 28 × 3 = 84 units wide, while each store pair is 35 + 55
                ' units.
                SYS_REPORT_KOUTB(M, T).KSIZE = 28 * 3 '列項目
                SYS_REPORT_KOUTB(M, T).HTYPE = 0 'ヘッダー出力行数（０～）
                SYS_REPORT_KOUTB(M, T).KTYPE = 0 '０…左詰，１…右詰
                SYS_REPORT_KOUTB(M, T).KESEN = 0 'line 1=あり
                T = T + 1

                '明細列分を列数に設定
                For TC As Integer = 0 To SYS_REPORT_TENMAX - 1
                    W_CNT = (M * SYS_REPORT_TENMAX) + TC
                    ' As in the OTC report, an empty store position adds no columns, so the last
                    ' width can be narrower.
                    If W_CNT < M_TENP_CNT Then
                        If M_TENP_TB(W_CNT).D0010 = 0 Then
                            SYS_REPORT_KOUTB(M, T).KNAME = "   " & M_TENP_TB(W_CNT).D0030
                        Else
                            SYS_REPORT_KOUTB(M, T).KNAME = M_TENP_TB(W_CNT).D0010.ToString("D3") & " " & M_TENP_TB(W_CNT).D0030
                        End If
                        SYS_REPORT_KOUTB(M, T).KNAM2 = "人数"
                        SYS_REPORT_KOUTB(M, T).KSIZE = 35 'm_bumon表示
                        SYS_REPORT_KOUTB(M, T).HTYPE = 0 'ヘッダー出力行数（０～）
                        SYS_REPORT_KOUTB(M, T).KTYPE = 1 '０…左詰，１…右詰
                        SYS_REPORT_KOUTB(M, T).KESEN = 1 'line 1=あり
                        T = T + 1
                        SYS_REPORT_KOUTB(M, T).KNAME = ""
                        SYS_REPORT_KOUTB(M, T).KNAM2 = "金額"
                        SYS_REPORT_KOUTB(M, T).KSIZE = 55 'm_bumon表示
                        SYS_REPORT_KOUTB(M, T).HTYPE = 0 'ヘッダー出力行数（０～）
                        SYS_REPORT_KOUTB(M, T).KTYPE = 1 '０…左詰，１…右詰
                        SYS_REPORT_KOUTB(M, T).KESEN = 0 'line 1=あり
                        T = T + 1
                    Else
                        SYS_REPORT_KOUTB(M, T).KNAME = ""
                    End If
                Next
                SYS_REPORT_KOUTB_CNT(M) = T
                ' R restarts at 0 for each width, and every width writes the same slot rows
                ' followed by one total row.
                Dim R As Integer = 0
                For C_CNT As Integer = 0 To M_JIKANTAI_CNT - 1
                    SYS_REPORT_SEIGYO(M, R) = "L"
                    Dim S As Integer = 0
                    ' Slot values 88 and 99 are the automatic receivable and uncollected rows. Any
                    ' other slot prints "hh時～hh時", ending at the next slot's value; when the next
                    ' slot is 88 or 99, or there is none, it prints the open "hh時～". Right("  " & n,
                    ' 2) pads to two characters, so 9 prints as " 9" and 13 as "13".
                    Select Case M_JIKANTAI(C_CNT)
                        Case 88
                            SYS_REPORT_GYOTB(M, R, S) = "　自動売掛計上"
                        Case 99
                            SYS_REPORT_GYOTB(M, R, S) = "　自動未収計上"
                        Case Else
                            ' The end hour is left open for the last slot and for a slot followed
                            ' by 88 or 99. For example slots 9, 10 and 88 give " 9時～10時" and
                            ' "10時～", then 自動売掛計上.
                            If C_CNT = M_JIKANTAI_CNT - 1 OrElse M_JIKANTAI(C_CNT + 1) = 88 OrElse M_JIKANTAI(C_CNT + 1) = 99 Then
                                SYS_REPORT_GYOTB(M, R, S) = "　" & Right("  " & CStr(M_JIKANTAI(C_CNT)), 2) & "時～"
                            Else
                                SYS_REPORT_GYOTB(M, R, S) = "　" & Right("  " & CStr(M_JIKANTAI(C_CNT)), 2) & "時～" & Right("  " & CStr(M_JIKANTAI(C_CNT + 1)), 2) & "時"
                            End If
                    End Select
                    S = S + 1
                    For TC As Integer = 0 To SYS_REPORT_TENMAX - 1
                        W_CNT = (M * SYS_REPORT_TENMAX) + TC
                        If W_CNT > M_TENP_CNT - 1 Then
                            Exit For
                        End If
                        ' Slot cells use "#,#", so a slot with no sales shows empty cells. The
                        ' total row below uses "#,0" and shows 0.
                        SYS_REPORT_GYOTB(M, R, S) = D_JIKANTAI_URIAGE_TB(W_CNT, C_CNT).D0010.ToString("#,#")
                        S = S + 1
                        SYS_REPORT_GYOTB(M, R, S) = D_JIKANTAI_URIAGE_TB(W_CNT, C_CNT).D0030.ToString("#,#")
                        S = S + 1
                        ' The 88 and 99 rows are included in the totals.
                        D_JIKANTAI_URIAGE_TOTAL(W_CNT).D0010 += D_JIKANTAI_URIAGE_TB(W_CNT, C_CNT).D0010
                        D_JIKANTAI_URIAGE_TOTAL(W_CNT).D0020 += D_JIKANTAI_URIAGE_TB(W_CNT, C_CNT).D0020
                        D_JIKANTAI_URIAGE_TOTAL(W_CNT).D0030 += D_JIKANTAI_URIAGE_TB(W_CNT, C_CNT).D0030
                        D_JIKANTAI_URIAGE_TOTAL(W_CNT).D0040 += D_JIKANTAI_URIAGE_TB(W_CNT, C_CNT).D0040
                        D_JIKANTAI_URIAGE_TOTAL(W_CNT).D0050 += D_JIKANTAI_URIAGE_TB(W_CNT, C_CNT).D0050
                    Next TC
                    R = R + 1
                Next C_CNT
                ' The closing row holds each store's sums over all slots, i.e. the 人数 total D0010
                ' and the 金額 total D0030.
                SYS_REPORT_SEIGYO(M, R) = "L"
                Dim T2 As Integer = 0
                SYS_REPORT_GYOTB(M, R, T2) = "　合　計"
                T2 = T2 + 1
                For TC As Integer = 0 To SYS_REPORT_TENMAX - 1
                    W_CNT = (M * SYS_REPORT_TENMAX) + TC
                    If W_CNT > M_TENP_CNT - 1 Then
                        Exit For
                    End If
                    SYS_REPORT_GYOTB(M, R, T2) = D_JIKANTAI_URIAGE_TOTAL(W_CNT).D0010.ToString("#,0")
                    T2 = T2 + 1
                    SYS_REPORT_GYOTB(M, R, T2) = D_JIKANTAI_URIAGE_TOTAL(W_CNT).D0030.ToString("#,0")
                    T2 = T2 + 1
                Next
                R = R + 1
                SYS_REPORT_GYOSU = R
            Next
            ' A count of 1 means only the total row exists, i.e. no slots were defined. It is
            ' turned into 0 so the caller reports no data.
            If SYS_REPORT_GYOSU = 1 Then
                SYS_REPORT_GYOSU = 0
            End If
        Catch ex As Exception
            ERROR_MESSAGE("", "", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the daily dispensing fee summary for one month and one user id. It groups d_rezept by
    ''' the date D0060 through frm09OnRegiDB, turns each returned row into a HOUSYU_SYUKEI entry
    ''' with a formatted date and weekday, and appends a store total row. It returns 0 on success
    ''' and -1 when an exception was caught.
    ''' </summary>
    Function 日別調剤報酬実績_集計(ByRef strSELYM As String) As Integer
        Try
            SYS_REPORT_PAPER_SIZE = "A4" '用紙サイズ//////////////////////////////////
            SYS_REPORT_PAPER_MUKI = "横" '印刷タテ横//////////////////////////////////

            ' The first print column gets its title and width here. The print code that reads
            ' PRT_RETSU then lays out the rest.
            PRT_RETSU(0).RNAME = "日　　付（曜日）"
            PRT_RETSU(0).RHABA = 120

            'レセプトテーブルRead
            Dim WSQL As String
            WSQL = ""
            ' The SELECT order fixes the field positions in each returned row. Index 0 is the
            ' date, 1 the count, 2-5 D0080-D0110, 6 D0120, 7 D0121, 8 D0122, 9 D0130, 10 D0140, 11
            ' D0180 and 12 D0185.
            WSQL = WSQL & "SELECT"
            WSQL = WSQL & "  D0060        AS G0010"
            WSQL = WSQL & ", COUNT(D0060) As G0030"
            WSQL = WSQL & ", SUM(D0080)   As G0080"
            WSQL = WSQL & ", Sum(D0090)   As G0090"
            WSQL = WSQL & ", Sum(D0100)   As G0100"
            WSQL = WSQL & ", Sum(D0110)   As G0110"
            WSQL = WSQL & ", Sum(D0120)   As G0120"
            WSQL = WSQL & ", Sum(D0121)   As G0121"
            WSQL = WSQL & ", Sum(D0122)   As G0122"
            WSQL = WSQL & ", Sum(D0130)   As G0130"
            WSQL = WSQL & ", Sum(D0140)   As G0140"
            WSQL = WSQL & ", Sum(D0180)   As G0180"
            WSQL = WSQL & ", Sum(D0185)   As G0185"
            WSQL = WSQL & " FROM  d_rezept"
            WSQL = WSQL & " WHERE userid         = " & SYS_REPORT_JOKEN_USERID
            ' The month is rebuilt from characters 1-4 and 6-7 of the argument, so "yyyy/mm"
            ' becomes "yyyymm" and is compared with the first six characters of D0060.
            WSQL = WSQL & "   %a% LEFT(d0060, 6) = '" & Mid(strSELYM, 1, 4) & Mid(strSELYM, 6, 2) & "'"
            WSQL = WSQL & " GROUP BY d0060"
            'カーソル設定
            MySQL_MODE = "select"
            MySQL_SQL = WSQL
            ' The query is handed over through MySQL_MODE and MySQL_SQL before the modal dialog is
            ' shown. The loop below then reads MySQL_REC and MySQL_CNT.
            frm09OnRegiDB.ShowDialog()

            '--------------------------------------------------------
            '配列初期
            Dim I As Integer

            For I = 1 To MySQL_CNT - 2
                Dim W_REC() As String = Split(MySQL_REC(I), "<>")
                ReDim Preserve HOUSYU_SYUKEI(I - 1)
                Dim selyymmdd As String = W_REC(0)
                ' The date text is four spaces plus "yyyy/mm/dd", built from characters 1-4, 5-6
                ' and 7-8 of the yyyymmdd value.
                HOUSYU_SYUKEI(I - 1).M0030 = "    " & Mid(selyymmdd, 1, 4) & "/" & Mid(selyymmdd, 5, 2) & "/" & Mid(selyymmdd, 7, 2)
                Dim intWeekday As Integer = Weekday(Mid(selyymmdd, 1, 4) & "/" & Mid(selyymmdd, 5, 2) & "/" & Mid(selyymmdd, 7, 2))
                ' Weekday uses Sunday as day 1 by default, so 1 maps to (日) and 7 to (土).
                Select Case intWeekday
                    Case 1
                        HOUSYU_SYUKEI(I - 1).M0030 += "(日)"
                    Case 2
                        HOUSYU_SYUKEI(I - 1).M0030 += "(月)"
                    Case 3
                        HOUSYU_SYUKEI(I - 1).M0030 += "(火)"
                    Case 4
                        HOUSYU_SYUKEI(I - 1).M0030 += "(水)"
                    Case 5
                        HOUSYU_SYUKEI(I - 1).M0030 += "(木)"
                    Case 6
                        HOUSYU_SYUKEI(I - 1).M0030 += "(金)"
                    Case 7
                        HOUSYU_SYUKEI(I - 1).M0030 += "(土)"
                End Select
                ' The count fills both M0050 and M0060, so the two count columns of the output
                ' always match.
                HOUSYU_SYUKEI(I - 1).M0050 = CInt(W_REC(1))
                HOUSYU_SYUKEI(I - 1).M0060 = CInt(W_REC(1))
                HOUSYU_SYUKEI(I - 1).M0070 = CInt(W_REC(2))
                HOUSYU_SYUKEI(I - 1).M0080 = CInt(W_REC(3))
                HOUSYU_SYUKEI(I - 1).M0090 = CInt(W_REC(4))
                HOUSYU_SYUKEI(I - 1).M0100 = CInt(W_REC(5))
                ' M0110 is the sum of the four summed columns D0080, D0090, D0100 and D0110.
                HOUSYU_SYUKEI(I - 1).M0110 = HOUSYU_SYUKEI(I - 1).M0070 + HOUSYU_SYUKEI(I - 1).M0080 + HOUSYU_SYUKEI(I - 1).M0090 + HOUSYU_SYUKEI(I - 1).M0100
                HOUSYU_SYUKEI(I - 1).M0120 = CInt(W_REC(11))
                ' M0130 is M0110 × 10 minus M0120 (the sum of D0180). For example 1,200 and 3,600
                ' give 12,000 − 3,600 = 8,400.
                HOUSYU_SYUKEI(I - 1).M0130 = HOUSYU_SYUKEI(I - 1).M0110 * 10 - HOUSYU_SYUKEI(I - 1).M0120
                ' M0140 and M0150 take the D0121 and D0122 sums at positions 7 and 8.
                HOUSYU_SYUKEI(I - 1).M0140 = CInt(W_REC(7))
                HOUSYU_SYUKEI(I - 1).M0150 = CInt(W_REC(8))

            Next
            HOUSYU_SYUKEI_CNT = I
            '合計
            Dim K As Integer
            ' The array grows by one and the new slot is reset with New, so the total row starts
            ' from zero before it is summed.
            ReDim Preserve HOUSYU_SYUKEI(I - 1)
            HOUSYU_SYUKEI(I - 1) = New HOUSYU_SYUKEI_REC
            HOUSYU_SYUKEI(I - 1).M0030 = "　 店舗合計"
            ' The total adds every data row (indexes 0 to count - 2). With no data rows the loop
            ' does not run and the single row holds only the label.
            For K = 0 To HOUSYU_SYUKEI_CNT - 2
                HOUSYU_SYUKEI(I - 1).M0050 += HOUSYU_SYUKEI(K).M0050
                HOUSYU_SYUKEI(I - 1).M0060 += HOUSYU_SYUKEI(K).M0060
                HOUSYU_SYUKEI(I - 1).M0070 += HOUSYU_SYUKEI(K).M0070
                HOUSYU_SYUKEI(I - 1).M0080 += HOUSYU_SYUKEI(K).M0080
                HOUSYU_SYUKEI(I - 1).M0090 += HOUSYU_SYUKEI(K).M0090
                HOUSYU_SYUKEI(I - 1).M0100 += HOUSYU_SYUKEI(K).M0100
                HOUSYU_SYUKEI(I - 1).M0110 += HOUSYU_SYUKEI(K).M0110
                HOUSYU_SYUKEI(I - 1).M0120 += HOUSYU_SYUKEI(K).M0120
                HOUSYU_SYUKEI(I - 1).M0130 += HOUSYU_SYUKEI(K).M0130
                HOUSYU_SYUKEI(I - 1).M0140 += HOUSYU_SYUKEI(K).M0140
                HOUSYU_SYUKEI(I - 1).M0150 += HOUSYU_SYUKEI(K).M0150
            Next
            ' The printed row count includes the total row, so an empty month still gives 1 and
            ' レジ集計表作成 treats the report as having data.
            SYS_REPORT_GYOSU = HOUSYU_SYUKEI_CNT

            日別調剤報酬実績_集計 = 0

        Catch ex As Exception
            ERROR_MESSAGE("", "日別調剤報酬実績_集計", ex.Message)
            日別調剤報酬実績_集計 = -1
        End Try
    End Function

    ''' <summary>
    ''' Builds the summary by insurance type over one month or a month range. It groups d_rezept by
    ''' D0030, maps the type code to a label, fills HOUSYU_SYUKEI as in the daily summary, appends a
    ''' total row and computes each row's share of the total count.
    ''' </summary>
    Function 保険種別別実績_集計(ByRef strSELYM1 As String, ByRef strSELYM2 As String) As Integer
        Try
            PRT_RETSU(0).RNAME = "　　　保　険　種　別"
            PRT_RETSU(0).RHABA = 140

            'レセプトテーブルRead
            Dim WSQL As String
            WSQL = ""
            WSQL = WSQL & "SELECT"
            WSQL = WSQL & "  D0030        AS G0010"
            WSQL = WSQL & ", COUNT(D0030) As G0030"
            WSQL = WSQL & ", SUM(D0080)   As G0080"
            WSQL = WSQL & ", Sum(D0090)   As G0090"
            WSQL = WSQL & ", Sum(D0100)   As G0100"
            WSQL = WSQL & ", Sum(D0110)   As G0110"
            WSQL = WSQL & ", Sum(D0120)   As G0120"
            WSQL = WSQL & ", Sum(D0121)   As G0121"
            WSQL = WSQL & ", Sum(D0122)   As G0122"
            WSQL = WSQL & ", Sum(D0130)   As G0130"
            WSQL = WSQL & ", Sum(D0140)   As G0140"
            ' Here position 11 is the sum of D0130 − D0140, not of D0180, so M0120 and the derived
            ' M0130 differ in meaning from the daily report.
            WSQL = WSQL & ", Sum(D0130 - D0140)   As G0180"
            WSQL = WSQL & ", Sum(D0185)   As G0185"
            WSQL = WSQL & " FROM  d_rezept"
            WSQL = WSQL & " WHERE userid         = " & SYS_REPORT_JOKEN_USERID
            ' Equal months give one equality test; otherwise the range is inclusive at both ends
            ' on the yyyymm prefix of D0060.
            If strSELYM1 = strSELYM2 Then
                WSQL = WSQL & "   %a% LEFT(d0060, 6) = '" & Mid(strSELYM1, 1, 4) & Mid(strSELYM1, 6, 2) & "'"
            Else
                WSQL = WSQL & "   %a% LEFT(d0060, 6) >= '" & Mid(strSELYM1, 1, 4) & Mid(strSELYM1, 6, 2) & "'"
                WSQL = WSQL & "   %a% LEFT(d0060, 6) <= '" & Mid(strSELYM2, 1, 4) & Mid(strSELYM2, 6, 2) & "'"
            End If
            WSQL = WSQL & " GROUP BY D0030"
            WSQL = WSQL & " ORDER BY D0030"
            'カーソル設定
            MySQL_MODE = "select"
            MySQL_SQL = WSQL
            frm09OnRegiDB.ShowDialog()

            '配列初期
            Dim I As Integer
            For I = 1 To MySQL_CNT - 2
                Dim W_REC() As String = Split(MySQL_REC(I), "<>")
                ReDim Preserve HOUSYU_SYUKEI(I - 1)
                Dim HOKEN As String = W_REC(0)
                ' Codes 1-7 and "A" get fixed labels. Any other code is labelled 不明 but still
                ' counted.
                Select Case HOKEN
                    Case "1"
                        HOUSYU_SYUKEI(I - 1).M0030 = HOKEN & ": 医保or公費"
                    Case "2"
                        HOUSYU_SYUKEI(I - 1).M0030 = HOKEN & ": 国保"
                    Case "3"
                        HOUSYU_SYUKEI(I - 1).M0030 = HOKEN & ": 労災"
                    Case "4"
                        HOUSYU_SYUKEI(I - 1).M0030 = HOKEN & ": 自賠"
                    Case "5"
                        HOUSYU_SYUKEI(I - 1).M0030 = HOKEN & ": 公害"
                    Case "6"
                        HOUSYU_SYUKEI(I - 1).M0030 = HOKEN & ": 自費"
                    Case "7"
                        HOUSYU_SYUKEI(I - 1).M0030 = HOKEN & ": 介護"
                    Case "A"
                        HOUSYU_SYUKEI(I - 1).M0030 = HOKEN & ": 後期高齢者"
                    Case Else
                        HOUSYU_SYUKEI(I - 1).M0030 = HOKEN & ": 不明"
                End Select
                HOUSYU_SYUKEI(I - 1).M0050 = CInt(W_REC(1))
                HOUSYU_SYUKEI(I - 1).M0060 = CInt(W_REC(1))
                HOUSYU_SYUKEI(I - 1).M0070 = CInt(W_REC(2))
                HOUSYU_SYUKEI(I - 1).M0080 = CInt(W_REC(3))
                HOUSYU_SYUKEI(I - 1).M0090 = CInt(W_REC(4))
                HOUSYU_SYUKEI(I - 1).M0100 = CInt(W_REC(5))
                HOUSYU_SYUKEI(I - 1).M0110 = HOUSYU_SYUKEI(I - 1).M0070 + HOUSYU_SYUKEI(I - 1).M0080 + HOUSYU_SYUKEI(I - 1).M0090 + HOUSYU_SYUKEI(I - 1).M0100
                ' M0120 takes position 11, which in this query is Sum(D0130 - D0140).
                HOUSYU_SYUKEI(I - 1).M0120 = CInt(W_REC(11))
                HOUSYU_SYUKEI(I - 1).M0130 = HOUSYU_SYUKEI(I - 1).M0110 * 10 - HOUSYU_SYUKEI(I - 1).M0120
                HOUSYU_SYUKEI(I - 1).M0140 = CInt(W_REC(7))
                HOUSYU_SYUKEI(I - 1).M0150 = CInt(W_REC(8))

            Next
            HOUSYU_SYUKEI_CNT = I
            '合計
            Dim K As Integer
            ReDim Preserve HOUSYU_SYUKEI(I - 1)
            HOUSYU_SYUKEI(I - 1) = New HOUSYU_SYUKEI_REC
            HOUSYU_SYUKEI(I - 1).M0030 = "　 店舗合計"
            For K = 0 To HOUSYU_SYUKEI_CNT - 2
                HOUSYU_SYUKEI(I - 1).M0050 += HOUSYU_SYUKEI(K).M0050
                HOUSYU_SYUKEI(I - 1).M0060 += HOUSYU_SYUKEI(K).M0060
                HOUSYU_SYUKEI(I - 1).M0070 += HOUSYU_SYUKEI(K).M0070
                HOUSYU_SYUKEI(I - 1).M0080 += HOUSYU_SYUKEI(K).M0080
                HOUSYU_SYUKEI(I - 1).M0090 += HOUSYU_SYUKEI(K).M0090
                HOUSYU_SYUKEI(I - 1).M0100 += HOUSYU_SYUKEI(K).M0100
                HOUSYU_SYUKEI(I - 1).M0110 += HOUSYU_SYUKEI(K).M0110
                HOUSYU_SYUKEI(I - 1).M0120 += HOUSYU_SYUKEI(K).M0120
                HOUSYU_SYUKEI(I - 1).M0130 += HOUSYU_SYUKEI(K).M0130
                HOUSYU_SYUKEI(I - 1).M0140 += HOUSYU_SYUKEI(K).M0140
                HOUSYU_SYUKEI(I - 1).M0150 += HOUSYU_SYUKEI(K).M0150
            Next
            ' M0040 is each row's count as a percentage of the total row's count. For example 30
            ' of 120 gives 25, and the total row itself gets 100.
            For K = 0 To HOUSYU_SYUKEI_CNT - 1
                HOUSYU_SYUKEI(K).M0040 = HOUSYU_SYUKEI(K).M0060 / HOUSYU_SYUKEI(HOUSYU_SYUKEI_CNT - 1).M0060 * 100
            Next
            保険種別別実績_集計 = 0

        Catch ex As Exception
            ERROR_MESSAGE("", "保険種別別実績_集計", ex.Message)
            保険種別別実績_集計 = -1
        End Try
    End Function

    ''' <summary>
    ''' Builds the summary per pharmacist. d_rezept is joined to m_yakuzaishi on D1070 = yakcode,
    ''' grouped by code and name and ordered by count descending. It fills HOUSYU_SYUKEI with the
    ''' code in M0030 and the name in M0035, appends a total row and computes count shares.
    ''' </summary>
    Function 薬剤師別実績_集計(ByRef strSELYM1 As String, ByRef strSELYM2 As String) As Integer
        Try
            PRT_RETSU(0).RNAME = "　　　薬　剤　師　名"
            PRT_RETSU(0).RHABA = 140

            'レセプトテーブルRead
            Dim WSQL As String
            WSQL = ""
            WSQL = WSQL & "SELECT"
            WSQL = WSQL & "  d_rezept.D1070        AS G0010"
            WSQL = WSQL & ", m_yakuzaishi.yakname  As G0020"
            WSQL = WSQL & ", COUNT(d_rezept.D1070) As G0030"
            WSQL = WSQL & ", SUM(d_rezept.D0080)   As G0080"
            WSQL = WSQL & ", Sum(d_rezept.D0090)   As G0090"
            WSQL = WSQL & ", Sum(d_rezept.D0100)   As G0100"
            WSQL = WSQL & ", Sum(d_rezept.D0110)   As G0110"
            WSQL = WSQL & ", Sum(d_rezept.D0120)   As G0120"
            WSQL = WSQL & ", Sum(d_rezept.D0121)   As G0121"
            WSQL = WSQL & ", Sum(d_rezept.D0122)   As G0122"
            WSQL = WSQL & ", Sum(d_rezept.D0130)   As G0130"
            WSQL = WSQL & ", Sum(d_rezept.D0140)   As G0140"
            WSQL = WSQL & ", Sum(d_rezept.D0180)   As G0180"
            WSQL = WSQL & ", Sum(d_rezept.D0185)   As G0185"
            WSQL = WSQL & " FROM  d_rezept, m_yakuzaishi"
            WSQL = WSQL & " WHERE d_rezept.userid         = " & SYS_REPORT_JOKEN_USERID
            WSQL = WSQL & "   %a% d_rezept.D1070 = m_yakuzaishi.yakcode"
            If strSELYM1 = strSELYM2 Then
                WSQL = WSQL & "   %a% LEFT(d_rezept.d0060, 6) = '" & Mid(strSELYM1, 1, 4) & Mid(strSELYM1, 6, 2) & "'"
            Else
                WSQL = WSQL & "   %a% LEFT(d_rezept.d0060, 6) >= '" & Mid(strSELYM1, 1, 4) & Mid(strSELYM1, 6, 2) & "'"
                WSQL = WSQL & "   %a% LEFT(d_rezept.d0060, 6) <= '" & Mid(strSELYM2, 1, 4) & Mid(strSELYM2, 6, 2) & "'"
            End If
            WSQL = WSQL & " GROUP BY d_rezept.D1070, m_yakuzaishi.yakname"
            ' Rows come ordered by the COUNT alias, so the largest pharmacist comes first and the
            ' total is appended last.
            WSQL = WSQL & " ORDER BY G0030 DESC"

            'カーソル設定
            MySQL_MODE = "select"
            MySQL_SQL = WSQL
            frm09OnRegiDB.ShowDialog()
            '配列初期
            Dim I As Integer
            For I = 1 To MySQL_CNT - 2
                Dim W_REC() As String = Split(MySQL_REC(I), "<>")
                ReDim Preserve HOUSYU_SYUKEI(I - 1)
                ' The extra name column shifts every later field one place, so here position 2 is
                ' the count and position 12 is the D0180 sum.
                HOUSYU_SYUKEI(I - 1).M0030 = W_REC(0)
                HOUSYU_SYUKEI(I - 1).M0035 = W_REC(1)
                HOUSYU_SYUKEI(I - 1).M0050 = CInt(W_REC(2))
                HOUSYU_SYUKEI(I - 1).M0060 = CInt(W_REC(2))
                HOUSYU_SYUKEI(I - 1).M0070 = CInt(W_REC(3))
                HOUSYU_SYUKEI(I - 1).M0080 = CInt(W_REC(4))
                HOUSYU_SYUKEI(I - 1).M0090 = CInt(W_REC(5))
                HOUSYU_SYUKEI(I - 1).M0100 = CInt(W_REC(6))
                HOUSYU_SYUKEI(I - 1).M0110 = HOUSYU_SYUKEI(I - 1).M0070 + HOUSYU_SYUKEI(I - 1).M0080 + HOUSYU_SYUKEI(I - 1).M0090 + HOUSYU_SYUKEI(I - 1).M0100
                HOUSYU_SYUKEI(I - 1).M0120 = CInt(W_REC(12))
                HOUSYU_SYUKEI(I - 1).M0130 = HOUSYU_SYUKEI(I - 1).M0110 * 10 - HOUSYU_SYUKEI(I - 1).M0120
                HOUSYU_SYUKEI(I - 1).M0140 = CInt(W_REC(8))
                HOUSYU_SYUKEI(I - 1).M0150 = CInt(W_REC(9))
            Next
            HOUSYU_SYUKEI_CNT = I
            '合計
            Dim K As Integer
            ReDim Preserve HOUSYU_SYUKEI(I - 1)
            ' This routine does not reset the total slot with New. It starts from whatever the
            ' grown array holds at I - 1.
            HOUSYU_SYUKEI(I - 1).M0030 = "　 店舗合計"
            For K = 0 To HOUSYU_SYUKEI_CNT - 2
                HOUSYU_SYUKEI(I - 1).M0050 += HOUSYU_SYUKEI(K).M0050
                HOUSYU_SYUKEI(I - 1).M0060 += HOUSYU_SYUKEI(K).M0060
                HOUSYU_SYUKEI(I - 1).M0070 += HOUSYU_SYUKEI(K).M0070
                HOUSYU_SYUKEI(I - 1).M0080 += HOUSYU_SYUKEI(K).M0080
                HOUSYU_SYUKEI(I - 1).M0090 += HOUSYU_SYUKEI(K).M0090
                HOUSYU_SYUKEI(I - 1).M0100 += HOUSYU_SYUKEI(K).M0100
                HOUSYU_SYUKEI(I - 1).M0110 += HOUSYU_SYUKEI(K).M0110
                HOUSYU_SYUKEI(I - 1).M0120 += HOUSYU_SYUKEI(K).M0120
                HOUSYU_SYUKEI(I - 1).M0130 += HOUSYU_SYUKEI(K).M0130
                HOUSYU_SYUKEI(I - 1).M0140 += HOUSYU_SYUKEI(K).M0140
                HOUSYU_SYUKEI(I - 1).M0150 += HOUSYU_SYUKEI(K).M0150
            Next
            ' The count is raised one past the total row. The share loop below therefore runs to
            ' count - 2, and its denominator index count - 2 is the total row.
            HOUSYU_SYUKEI_CNT += 1
            For K = 0 To HOUSYU_SYUKEI_CNT - 2
                ' For example, with three pharmacists the total sits at index 3, the count becomes
                ' 5, and rows 0..3 get their share of row 3's count.
                HOUSYU_SYUKEI(K).M0040 = HOUSYU_SYUKEI(K).M0060 / HOUSYU_SYUKEI(HOUSYU_SYUKEI_CNT - 2).M0060 * 100
            Next
            薬剤師別実績_集計 = 0

        Catch ex As Exception
            ERROR_MESSAGE("", "薬剤師別実績_集計", ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Builds the summary per medical institution. d_rezept is joined to m_iryokikan on D1050 =
    ''' ikkcode, grouped by code and ordered by count descending. The rows, the total row and the
    ''' share computation follow the pharmacist summary.
    ''' </summary>
    Function 医療機関別実績_集計(ByRef strSELYM1 As String, ByRef strSELYM2 As String) As Integer
        Try
            PRT_RETSU(0).RNAME = "医 療 機 関 名"
            PRT_RETSU(0).RHABA = 180

            'レセプトテーブルRead
            Dim WSQL As String
            WSQL = ""
            WSQL = WSQL & "SELECT"
            WSQL = WSQL & "  d_rezept.D1050        AS G0010"
            WSQL = WSQL & ", m_iryokikan.ikkname   As G0020"
            WSQL = WSQL & ", COUNT(d_rezept.D1050) As G0030"
            WSQL = WSQL & ", SUM(d_rezept.D0080)   As G0080"
            WSQL = WSQL & ", Sum(d_rezept.D0090)   As G0090"
            WSQL = WSQL & ", Sum(d_rezept.D0100)   As G0100"
            WSQL = WSQL & ", Sum(d_rezept.D0110)   As G0110"
            WSQL = WSQL & ", Sum(d_rezept.D0120)   As G0120"
            WSQL = WSQL & ", Sum(d_rezept.D0121)   As G0121"
            WSQL = WSQL & ", Sum(d_rezept.D0122)   As G0122"
            WSQL = WSQL & ", Sum(d_rezept.D0130)   As G0130"
            WSQL = WSQL & ", Sum(d_rezept.D0140)   As G0140"
            WSQL = WSQL & ", Sum(d_rezept.D0180)   As G0180"
            WSQL = WSQL & ", Sum(d_rezept.D0185)   As G0185"
            WSQL = WSQL & " FROM  d_rezept, m_iryokikan"
            WSQL = WSQL & " WHERE d_rezept.userid         = " & SYS_REPORT_JOKEN_USERID
            WSQL = WSQL & "   %a% d_rezept.D1050 = m_iryokikan.ikkcode"
            If strSELYM1 = strSELYM2 Then
                WSQL = WSQL & "   %a% LEFT(d_rezept.d0060, 6) = '" & Mid(strSELYM1, 1, 4) & Mid(strSELYM1, 6, 2) & "'"
            Else
                WSQL = WSQL & "   %a% LEFT(d_rezept.d0060, 6) >= '" & Mid(strSELYM1, 1, 4) & Mid(strSELYM1, 6, 2) & "'"
                WSQL = WSQL & "   %a% LEFT(d_rezept.d0060, 6) <= '" & Mid(strSELYM2, 1, 4) & Mid(strSELYM2, 6, 2) & "'"
            End If
            ' The grouping is by D1050 only, while the institution name is also selected, so each
            ' code yields one row with one name.
            WSQL = WSQL & " GROUP BY d_rezept.D1050"
            WSQL = WSQL & " ORDER BY G0030 DESC"
            'カーソル設定
            MySQL_MODE = "select"
            MySQL_SQL = WSQL
            frm09OnRegiDB.ShowDialog()
            '配列初期
            Dim I As Integer

            For I = 1 To MySQL_CNT - 2
                Dim W_REC() As String = Split(MySQL_REC(I), "<>")
                ReDim Preserve HOUSYU_SYUKEI(I - 1)
                Dim kcode As String = W_REC(0)
                HOUSYU_SYUKEI(I - 1).M0030 = kcode
                HOUSYU_SYUKEI(I - 1).M0035 = W_REC(1)
                HOUSYU_SYUKEI(I - 1).M0050 = CInt(W_REC(2))
                HOUSYU_SYUKEI(I - 1).M0060 = CInt(W_REC(2))
                HOUSYU_SYUKEI(I - 1).M0070 = CInt(W_REC(3))
                HOUSYU_SYUKEI(I - 1).M0080 = CInt(W_REC(4))
                HOUSYU_SYUKEI(I - 1).M0090 = CInt(W_REC(5))
                HOUSYU_SYUKEI(I - 1).M0100 = CInt(W_REC(6))
                HOUSYU_SYUKEI(I - 1).M0110 = HOUSYU_SYUKEI(I - 1).M0070 + HOUSYU_SYUKEI(I - 1).M0080 + HOUSYU_SYUKEI(I - 1).M0090 + HOUSYU_SYUKEI(I - 1).M0100
                HOUSYU_SYUKEI(I - 1).M0120 = CInt(W_REC(12))
                HOUSYU_SYUKEI(I - 1).M0130 = HOUSYU_SYUKEI(I - 1).M0110 * 10 - HOUSYU_SYUKEI(I - 1).M0120
                HOUSYU_SYUKEI(I - 1).M0140 = CInt(W_REC(8))
                HOUSYU_SYUKEI(I - 1).M0150 = CInt(W_REC(9))
            Next
            HOUSYU_SYUKEI_CNT = I
            '合計
            Dim K As Integer
            ReDim Preserve HOUSYU_SYUKEI(I - 1)
            HOUSYU_SYUKEI(I - 1).M0030 = "　 店舗合計"
            For K = 0 To HOUSYU_SYUKEI_CNT - 2
                HOUSYU_SYUKEI(I - 1).M0050 += HOUSYU_SYUKEI(K).M0050
                HOUSYU_SYUKEI(I - 1).M0060 += HOUSYU_SYUKEI(K).M0060
                HOUSYU_SYUKEI(I - 1).M0070 += HOUSYU_SYUKEI(K).M0070
                HOUSYU_SYUKEI(I - 1).M0080 += HOUSYU_SYUKEI(K).M0080
                HOUSYU_SYUKEI(I - 1).M0090 += HOUSYU_SYUKEI(K).M0090
                HOUSYU_SYUKEI(I - 1).M0100 += HOUSYU_SYUKEI(K).M0100
                HOUSYU_SYUKEI(I - 1).M0110 += HOUSYU_SYUKEI(K).M0110
                HOUSYU_SYUKEI(I - 1).M0120 += HOUSYU_SYUKEI(K).M0120
                HOUSYU_SYUKEI(I - 1).M0130 += HOUSYU_SYUKEI(K).M0130
                HOUSYU_SYUKEI(I - 1).M0140 += HOUSYU_SYUKEI(K).M0140
                HOUSYU_SYUKEI(I - 1).M0150 += HOUSYU_SYUKEI(K).M0150
            Next
            HOUSYU_SYUKEI_CNT += 1
            For K = 0 To HOUSYU_SYUKEI_CNT - 2
                HOUSYU_SYUKEI(K).M0040 = HOUSYU_SYUKEI(K).M0060 / HOUSYU_SYUKEI(HOUSYU_SYUKEI_CNT - 2).M0060 * 100
            Next
            医療機関別実績_集計 = 0

        Catch ex As Exception
            ERROR_MESSAGE("", "医療機関別実績_集計", ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Writes the current report to a Shift_JIS CSV file chosen through a save dialog. It writes
    ''' the title and the condition, then a header block that depends on SYS_REPORT_TITLE. For the
    ''' daily, pharmacist and institution reports it also writes one line per HOUSYU_SYUKEI row. The
    ''' chosen folder is stored in W_SYSF_TB(0) and a confirmation dialog is shown.
    ''' </summary>
    Private Sub btnEXPORT_Click(sender As Object, e As EventArgs)
        Try
            Dim Stm As New SaveFileDialog
            Stm.FileName = SYS_REPORT_TITLE & ".csv" '初期表示するファイル名
            ' The start folder comes from system setting entry 18 when it is not empty, and from
            ' C:\ otherwise.
            If M_SYSF_TB(18).PARA1 = "" Then
                Stm.InitialDirectory = "C:\" '初期表示するディレクトリを指定
            Else
                Stm.InitialDirectory = M_SYSF_TB(18).PARA1
            End If
            Stm.Filter = "csvファイル(*.csv)|*.csv" 'ファイルフィルタを設定
            Stm.Title = "保存するファイル名を入力してください"
            Stm.RestoreDirectory = True
            If Stm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' Setting entry 18 is copied into the work table, its PARA1 is replaced by the
                ' folder of the chosen file, and the work count is set to 1.
                W_SYSF_TB(0) = M_SYSF_TB(18)
                W_SYSF_TB(0).PARA1 = M_SYSF_TB(18).PARA1
                W_SYSF_CNT = 1
                '出力ディレクトリ保管
                W_SYSF_TB(0).PARA1 = Path.GetDirectoryName(Stm.FileName)
                ' The writer overwrites any existing file (append False) and encodes with
                ' Shift_JIS.
                Dim CSV As StreamWriter = New StreamWriter(Stm.FileName, False, Encoding.GetEncoding("shift_jis"))
                Dim WSTR As String = SYS_REPORT_TITLE
                CSV.WriteLine(WSTR)
                ' The second line holds the condition text twice, separated by an empty field.
                WSTR = SYS_REPORT_JOKEN & ",," & SYS_REPORT_JOKEN
                CSV.WriteLine(WSTR)
                ' Only the listed titles get header lines. Any other title produces a file with
                ' just the title and the condition lines.
                Select Case SYS_REPORT_TITLE
                    Case "仕入月報"
                        WSTR = ""
                        WSTR = WSTR & ","
                        WSTR = WSTR & PRT_RETSU_TITLE & ","
                        ' For 仕入月報 the first header line carries the PRT_RETSU codes and the
                        ' second the PRT_RETSU names, each after two leading cells.
                        For I As Integer = 0 To PRT_RETSU_CNT - 1
                            WSTR = WSTR & PRT_RETSU(I).RCODE & ","
                        Next
                        CSV.WriteLine(WSTR)

                        WSTR = ""
                        WSTR = WSTR & "店舗コード,"
                        WSTR = WSTR & "店舗名,"
                        For I As Integer = 0 To PRT_RETSU_CNT - 1
                            WSTR = WSTR & PRT_RETSU(I).RNAME & ","
                        Next
                        CSV.WriteLine(WSTR)
                    Case "月間実績集計"
                        WSTR = ""
                        WSTR = WSTR & "," & "店 舗"
                        CSV.WriteLine(WSTR)
                    Case "売上仕入月報"
                        WSTR = ""
                        WSTR = WSTR & "店コード,"
                        WSTR = WSTR & "店名,"
                        WSTR = WSTR & "区分,"
                        WSTR = WSTR & "調剤目標,"
                        WSTR = WSTR & "調剤実績,"
                        WSTR = WSTR & "調剤達成率,"
                        WSTR = WSTR & "ＯＴＣ目標,"
                        WSTR = WSTR & "ＯＴＣ実績,"
                        WSTR = WSTR & "ＯＴＣ達成率,"
                        WSTR = WSTR & "合計目標,"
                        WSTR = WSTR & "合計実績,"
                        WSTR = WSTR & "合計達成率,"
                        WSTR = WSTR & "売上－仕入,"
                        CSV.WriteLine(WSTR)
                    Case "日別調剤報酬", "薬剤師別実績", "医療機関別実績"
                        Dim J As Integer = 1
                        WSTR = ""
                        WSTR = WSTR & "店名,"
                        WSTR = WSTR & "店コード,"
                        Select Case SYS_REPORT_TITLE
                            Case "日別調剤報酬"
                                WSTR = WSTR & "日付（曜日）,"
                            Case "薬剤師別実績"
                                WSTR = WSTR & "薬剤師名,"
                                WSTR = WSTR & "構成比率,"
                            Case "医療機関別実績"
                                WSTR = WSTR & "医療機関名,"
                                WSTR = WSTR & "構成比率,"
                        End Select


                        WSTR = WSTR & "受付回数,"
                        WSTR = WSTR & "レセ件数,"
                        WSTR = WSTR & "調剤技術料,"
                        WSTR = WSTR & "薬学管理料,"
                        WSTR = WSTR & "薬剤料,"
                        WSTR = WSTR & "特保医療材料料,"
                        WSTR = WSTR & "合計点数,"
                        WSTR = WSTR & "患者負担金,"
                        WSTR = WSTR & "請求額"
                        CSV.WriteLine(WSTR)
                        ' Rows are written from HOUSYU_SYUKEI index 0 up to HOUSYU_SYUKEI_CNT - 1,
                        ' so the count set by the summary routine decides how many lines are
                        ' written.
                        For J = 0 To HOUSYU_SYUKEI_CNT - 1
                            WSTR = ""
                            WSTR = WSTR & HOUSYU_SYUKEI(J).M0010 & ","
                            WSTR = WSTR & HOUSYU_SYUKEI(J).M0020 & ","
                            WSTR = WSTR & HOUSYU_SYUKEI(J).M0030 & ","
                            ' The daily report has no 構成比率 column, so its share value is left out
                            ' to keep the fields aligned with the header.
                            If SYS_REPORT_TITLE <> "日別調剤報酬" Then
                                WSTR = WSTR & HOUSYU_SYUKEI(J).M0040 & ","
                            End If
                            WSTR = WSTR & HOUSYU_SYUKEI(J).M0050 & ","
                            WSTR = WSTR & HOUSYU_SYUKEI(J).M0060 & ","
                            WSTR = WSTR & HOUSYU_SYUKEI(J).M0070 & ","
                            WSTR = WSTR & HOUSYU_SYUKEI(J).M0080 & ","
                            WSTR = WSTR & HOUSYU_SYUKEI(J).M0090 & ","
                            WSTR = WSTR & HOUSYU_SYUKEI(J).M0100 & ","
                            WSTR = WSTR & HOUSYU_SYUKEI(J).M0110 & ","
                            WSTR = WSTR & HOUSYU_SYUKEI(J).M0120 & ","
                            ' The last field is M0120 + M0130. Since M0130 was M0110 × 10 − M0120,
                            ' this equals M0110 × 10; for example 3,600 + 8,400 = 12,000.
                            WSTR = WSTR & HOUSYU_SYUKEI(J).M0120 + HOUSYU_SYUKEI(J).M0130
                            CSV.WriteLine(WSTR)
                        Next

                    Case "保険種別別実績"
                        WSTR = ""
                        WSTR = WSTR & "店コード,"
                        WSTR = WSTR & "店名,"
                        WSTR = WSTR & "保険種別,,,"
                        WSTR = WSTR & "受付回数,"
                        WSTR = WSTR & "レセ件数,"
                        WSTR = WSTR & "調剤技術料,"
                        WSTR = WSTR & "薬学管理料,"
                        WSTR = WSTR & "薬剤料,"
                        WSTR = WSTR & "特保医療材料料,"
                        WSTR = WSTR & "合計点数,"
                        WSTR = WSTR & "患者負担金,"
                        WSTR = WSTR & "調剤報酬額,"
                        CSV.WriteLine(WSTR)

                    Case "年齢別・性別受付状況"
                        WSTR = ""
                        WSTR = WSTR & "店コード"
                        WSTR = WSTR & ",店名"
                        WSTR = WSTR & ",区分"
                        WSTR = WSTR & ",10歳未満"
                        WSTR = WSTR & ",構成比"
                        WSTR = WSTR & ",10歳代"
                        WSTR = WSTR & ",構成比"
                        WSTR = WSTR & ",20歳代"
                        WSTR = WSTR & ",構成比"
                        WSTR = WSTR & ",30歳代"
                        WSTR = WSTR & ",構成比"
                        WSTR = WSTR & ",40歳代"
                        WSTR = WSTR & ",構成比"
                        WSTR = WSTR & ",50歳代"
                        WSTR = WSTR & ",構成比"
                        WSTR = WSTR & ",60～74歳"
                        WSTR = WSTR & ",構成比"
                        WSTR = WSTR & ",75歳以上"
                        WSTR = WSTR & ",構成比"
                        WSTR = WSTR & ",合計人数"
                        WSTR = WSTR & ",構成比"

                        CSV.WriteLine(WSTR)

                End Select
                ' The file is closed before the message, so it is complete by the time the
                ' confirmation dialog appears.
                CSV.Close()
                frm91KAKUNIN_MSG1 = SYS_REPORT_TITLE & ".csv を出力しました。"
                frm91KAKUNIN_MSG2 = ""
                frm91KAKUNIN_MSG3 = ""
                frm91確認.ShowDialog()
            End If
        Catch ex As Exception
            ERROR_MESSAGE("frm20月間実績帳票", "btnEXPORT_Click", ex.Message)
        End Try
    End Sub

    Public Function NICHIJI_HOUKOKU_SYUKEI(ByRef iSDay As String, ByRef iEDay As String, ByRef iTKBN As String, ByRef iTGRP As Integer) As Integer

    End Function

    ''' <summary>
    ''' Prepares the supplier-by-department purchase table D_SIRE_SUM and its total row for 仕入月報_印刷.
    ''' It returns 1 until the end is reached and 0 on success, so an exception leaves 1.
    ''' </summary>
    Public Function 仕入月報_集計(ByRef iSDay As String, ByRef iEDay As String) As Integer
        仕入月報_集計 = 1

        ' D_SIRE_SUM has one row per supplier plus the total row at index M_SIRE_CNT. It has one
        ' column per department plus two more, which line up with the その他 and 合計 columns that
        ' 仕入月報_印刷 adds after the departments.
        Try

            '集計変数の初期化
            ReDim D_SIRE_SUM(M_SIRE_CNT + 1, M_BUMN_CNT + 2)   '0...合計
            ' All cells of every row, the total row included, are set to 0 before anything is
            ' added.
            For L As Integer = 0 To M_SIRE_CNT

                For M As Integer = 0 To M_BUMN_CNT + 1
                    D_SIRE_SUM(L, M) = 0
                Next M
            Next L

            Dim YMD1 As String
            Dim YMD2 As String
            ' The dates are cut to "yyyy/mm" from the first six characters, e.g. "yyyymmdd"
            ' becomes "yyyy/mm". The query compares D0025 with this text.
            YMD1 = Mid(iSDay, 1, 4) & "/" & Mid(iSDay, 5, 2)
            YMD2 = Mid(iEDay, 1, 4) & "/" & Mid(iEDay, 5, 2)
            Dim WSQL As String = ""
            WSQL = WSQL & "SELECT"
            WSQL = WSQL & "  D0040      AS M0040"
            WSQL = WSQL & ", D0060      AS M0060"
            WSQL = WSQL & ", SUM(D0090) AS M0090"
            WSQL = WSQL & "  FROM D_SIRE"
            If YMD1 = YMD2 Then
                WSQL = WSQL & " WHERE D0025 =  '" & YMD1 & "'"
            Else
                WSQL = WSQL & " WHERE D0025 >= '" & YMD1 & "' AND D0025 <= '" & YMD2 & "'"
            End If
            WSQL = WSQL & " AND (D0030 = 10 OR D0030 = 20 OR D0030 = 30)"
            WSQL = WSQL & " AND D0140 = '1'"
            WSQL = WSQL & " AND D0150 = '0'"
            WSQL = WSQL & " GROUP BY D0040"
            WSQL = WSQL & "        , D0060"
            ' The total row at index M_SIRE_CNT receives the column-wise sum of all supplier rows,
            ' including the two trailing columns.
            For L As Integer = 0 To M_SIRE_CNT - 1

                For C As Integer = 0 To M_BUMN_CNT + 1
                    D_SIRE_SUM(M_SIRE_CNT, C) += D_SIRE_SUM(L, C)
                Next

            Next L

            仕入月報_集計 = 0
        Catch ex As Exception
            ERROR_MESSAGE("", "GEPPOU_SYUKEI", ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Draws the purchase monthly report as a single page. It has a title and a condition line, a
    ''' header of column titles built in PRT_RETSU, one line per supplier from M_SIRE_TB and
    ''' D_SIRE_SUM, and a closing 合計 line from the total row. It relies on 仕入月報_集計 having filled
    ''' D_SIRE_SUM.
    ''' </summary>
    Public Sub 仕入月報_印刷(ByVal e As PrintPageEventArgs)
        Try

            Dim sf As New StringFormat()    '文字の位置揃え
            sf.Alignment = StringAlignment.Far

            ' Positions are in page units: the top starts at 60 and the left at 50. The right edge
            ' 1120 is used for right-aligned text and for the rules.
            Dim MTOP As Integer = 60                        '印刷開始位置（上）
            Dim MLEFT As Integer = 50                       '印刷開始位置（左）
            Dim MWIDE As Int16 = 1120                       'ページ幅
            Dim MGYOU As Integer = 35                       '１ページ行数

            m_Page = 1

            ' The page total is HOUSYU_SYUKEI_CNT divided by 35 rows and rounded up, e.g. 70 gives
            ' 2. It is shown as "PAGE 1 / 2" in the header.
            m_Pmax = Math.Ceiling(HOUSYU_SYUKEI_CNT / MGYOU)

            ' The column list starts with code (60) and supplier name (120), then one 70-wide
            ' column per department, then その他 and 合計. Index R in this list matches D_SIRE_SUM
            ' column R - 2.
            Dim RCNT As Integer = 0
            PRT_RETSU(RCNT).RNAME = "コード"
            PRT_RETSU(RCNT).RHABA = 60
            RCNT = RCNT + 1
            PRT_RETSU(RCNT).RNAME = "仕入先名"
            PRT_RETSU(RCNT).RHABA = 120
            RCNT = RCNT + 1
            For W As Integer = 0 To M_BUMN_CNT - 1
                PRT_RETSU(RCNT).RNAME = M_BUMN_TB(W).D0035
                PRT_RETSU(RCNT).RHABA = 70
                RCNT = RCNT + 1
            Next
            PRT_RETSU(RCNT).RNAME = "　 そ の 他"
            PRT_RETSU(RCNT).RHABA = 70
            RCNT = RCNT + 1
            PRT_RETSU(RCNT).RNAME = "　 合　　計"
            PRT_RETSU(RCNT).RHABA = 70
            RCNT = RCNT + 1
            PRT_RETSU_CNT = RCNT

            'Headder部
            Dim PRTYOKO As Integer
            PRTYOKO = MTOP

            'Heading
            e.Graphics.DrawString("■" & SYS_REPORT_TITLE, f12, Brushes.Black, MLEFT, PRTYOKO)
            e.Graphics.DrawString(SYS_REPORT_JOKEN, f9, Brushes.Black, 225, PRTYOKO + 3)
            '印刷日付
            e.Graphics.DrawString(Format(Now, "yyyy/MM/dd HH:mm"), f6, Brushes.Black, MWIDE, PRTYOKO, sf)
            PRTYOKO = PRTYOKO + 22
            Dim P_Joken As String
            P_Joken = "店舗 ： "
            ' The store text is built from PARA1 of system settings 1 and 2, followed by 20 spaces
            ' of padding before the period.
            P_Joken = P_Joken & M_SYSF_TB(1).PARA1 & " " & M_SYSF_TB(2).PARA1
            P_Joken = P_Joken & Space(20)
            If SYS_REPORT_SDATE = SYS_REPORT_EDATE Then
                P_Joken = P_Joken & "集計期間 ： " & SYS_REPORT_SDATE
            Else
                P_Joken = P_Joken & "集計期間 ： " & SYS_REPORT_SDATE & " ～ " & SYS_REPORT_EDATE
            End If
            e.Graphics.DrawString(P_Joken, f9, Brushes.Black, MLEFT, PRTYOKO)
            'PAGE
            e.Graphics.DrawString("PAGE " & m_Page & " / " & m_Pmax, f7, Brushes.Black, MWIDE, PRTYOKO, sf)
            PRTYOKO = PRTYOKO + 18

            ' Rules span the full width from the left margin to the right edge.
            e.Graphics.DrawLine(P1B, MLEFT, PRTYOKO, MWIDE, PRTYOKO)

            'Heading列
            PRTYOKO = PRTYOKO + 3

            Dim RETUCNT As Integer

            ' The first two titles are drawn left-aligned at their column's left edge. The numeric
            ' titles advance the x position by the column width first and are then drawn
            ' right-aligned (StringAlignment.Far), so x is each column's right edge.
            RETUCNT = MLEFT + 10
            e.Graphics.DrawString(PRT_RETSU(0).RNAME, f8, Brushes.Black, RETUCNT, PRTYOKO - 1)
            RETUCNT = RETUCNT + PRT_RETSU(0).RHABA
            e.Graphics.DrawString(PRT_RETSU(1).RNAME, f8, Brushes.Black, RETUCNT, PRTYOKO - 1)
            RETUCNT = RETUCNT + PRT_RETSU(1).RHABA
            ' Only non-empty titles move the x position here, while the data loop below always
            ' moves it. A department with an empty D0035 therefore shifts the titles to its right
            ' relative to the figures.
            For I As Integer = 2 To PRT_RETSU_CNT - 1
                If PRT_RETSU(I).RNAME <> "" Then
                    RETUCNT = RETUCNT + PRT_RETSU(I).RHABA
                    e.Graphics.DrawString(PRT_RETSU(I).RNAME, f8, Brushes.Black, RETUCNT, PRTYOKO - 1, sf)
                End If
            Next
            PRTYOKO = PRTYOKO + 12
            e.Graphics.DrawLine(P1B, MLEFT, PRTYOKO, MWIDE, PRTYOKO)

            PRTYOKO = PRTYOKO + 2

            ' Each supplier line moves down 4 before drawing and 14 after, 18 units per line in
            ' all, and there is no page break.
            For G As Integer = 0 To M_SIRE_CNT - 1
                PRTYOKO = PRTYOKO + 4
                RETUCNT = MLEFT + 10
                e.Graphics.DrawString(M_SIRE_TB(G).D0010, f8, Brushes.Black, RETUCNT, PRTYOKO - 1)

                RETUCNT = RETUCNT + PRT_RETSU(0).RHABA
                e.Graphics.DrawString(M_SIRE_TB(G).D0020, f8, Brushes.Black, RETUCNT, PRTYOKO - 1)

                RETUCNT = RETUCNT + PRT_RETSU(1).RHABA
                ' Figures are right-aligned in the same way as the titles and use "#,0", so a zero
                ' prints as "0".
                For R As Integer = 2 To PRT_RETSU_CNT - 1
                    RETUCNT = RETUCNT + PRT_RETSU(R).RHABA
                    e.Graphics.DrawString(D_SIRE_SUM(G, R - 2).ToString("#,0"), f8, Brushes.Black, RETUCNT, PRTYOKO - 1, sf)
                Next
                PRTYOKO = PRTYOKO + 14
            Next

            e.Graphics.DrawLine(P1B, MLEFT, PRTYOKO, MWIDE, PRTYOKO)
            PRTYOKO = PRTYOKO + 6

            ' In the total line the label goes in the name column, after skipping the code column
            ' width, and the figures come from row M_SIRE_CNT.
            RETUCNT = MLEFT + 10
            RETUCNT = RETUCNT + PRT_RETSU(0).RHABA
            e.Graphics.DrawString("合　　計", f8, Brushes.Black, RETUCNT, PRTYOKO - 1)

            RETUCNT = RETUCNT + PRT_RETSU(1).RHABA
            For I As Integer = 2 To PRT_RETSU_CNT - 1
                RETUCNT = RETUCNT + PRT_RETSU(I).RHABA
                e.Graphics.DrawString(D_SIRE_SUM(M_SIRE_CNT, I - 2).ToString("#,0"), f8, Brushes.Black, RETUCNT, PRTYOKO - 1, sf)
            Next


            ' The print job always ends after this page, and the page counters are reset for the
            ' next run.
            e.HasMorePages = False

            m_Page = 1
            m_PrintCount = 0

        Catch ex As Exception
            ERROR_MESSAGE("", "仕入月報_印刷", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sets up the row layout of the monthly results table. It fills KOMOKU with row labels and
    ''' PRINT with a code per label, records on master rows (IDX1, IDX2) which label row each one
    ''' feeds, and remembers the indexes of the subtotal rows. It then sizes and clears the
    ''' per-store and total arrays and builds query strings for the period.
    ''' </summary>
    Public Function 月次実績_集計(ByRef iSDay As String, ByRef iEDay As String) As Integer
        Dim WSQL As String
        Dim YMD1 As String
        Dim YMD2 As String

        Try
            SYS_REPORT_PAPER_SIZE = "A4"
            SYS_REPORT_PAPER_MUKI = "縦"

            '実績項目取込
            WSQL = ""
            WSQL = ""
            WSQL = WSQL & "SELECT"
            WSQL = WSQL & " M_BUMN.D0020 AS M0040"
            WSQL = WSQL & ",M_SWAK.D0080 AS M0080"
            WSQL = WSQL & ",M_SWAK.D0090 AS M0090"
            WSQL = WSQL & ",M_SWAK.D0100 AS M0100"
            WSQL = WSQL & ",M_SWAK.D0110 AS M0110"
            WSQL = WSQL & ",M_SWAK.D0120 AS M0120"
            WSQL = WSQL & " FROM M_SWAK INNER JOIN M_BUMN ON M_SWAK.D0030 = M_BUMN.D0010"
            WSQL = WSQL & " WHERE M_SWAK.D0010 =  1"
            WSQL = WSQL & " GROUP BY"
            WSQL = WSQL & " M_BUMN.D0020"
            WSQL = WSQL & ",M_SWAK.D0040"
            WSQL = WSQL & ",M_SWAK.D0050"
            WSQL = WSQL & ",M_SWAK.D0080"
            WSQL = WSQL & ",M_SWAK.D0090"
            WSQL = WSQL & ",M_SWAK.D0100"
            WSQL = WSQL & ",M_SWAK.D0110"
            WSQL = WSQL & ",M_SWAK.D0120"
            WSQL = WSQL & " ORDER BY"
            WSQL = WSQL & " M_BUMN.D0020"
            WSQL = WSQL & ",M_SWAK.D0040"
            WSQL = WSQL & ",M_SWAK.D0050"

            Dim i As Integer
            ' Label slots 0..99 are cleared, so the layout must stay within 100 rows.
            For i = 0 To 99
                KOMOKU(i) = ""
                PRINT(i) = 0
            Next

            ' F_CNT is the next free label row. Fixed headings are written in order, with rows
            ' generated from the masters between them.
            Dim F_CNT As Integer = 0
            KOMOKU(F_CNT) = "売上"
            PRINT(F_CNT) = 2
            F_CNT = F_CNT + 1
            KOMOKU(F_CNT) = "　調剤売上"
            PRINT(F_CNT) = 2

            F_CNT = F_CNT + 1
            KOMOKU(F_CNT) = "　　調剤(国保)"

            F_CNT = F_CNT + 1
            KOMOKU(F_CNT) = "　　調剤(社保)"

            F_CNT = F_CNT + 1
            KOMOKU(F_CNT) = "　　調剤(労災)"

            F_CNT = F_CNT + 1
            KOMOKU(F_CNT) = "　　調剤(自賠)"

            F_CNT = F_CNT + 1
            KOMOKU(F_CNT) = "　　調剤(その他)"

            F_CNT = F_CNT + 1
            ' Entries of M_SWAK_TB with D0040 = 1 each get a label row under 調剤売上, and IDX1
            ' records that row. Entries with D0040 = 2 are handled the same way under ＯＴＣ売上 below.
            For T As Integer = 0 To M_SWAK_CNT - 1
                If M_SWAK_TB(T).D0040 = 1 Then
                    KOMOKU(F_CNT) = "　　" & M_SWAK_TB(T).D0080
                    M_SWAK_TB(T).IDX1 = F_CNT
                    F_CNT = F_CNT + 1
                End If
            Next
            KOMOKU(F_CNT) = "　　■調剤売上計"
            ' The subtotal row indexes are kept in TENPO_*_IDX globals so that later code can find
            ' them without searching the labels.
            TENPO_URI_CHO_IDX = F_CNT
            F_CNT = F_CNT + 1
            KOMOKU(F_CNT) = "　ＯＴＣ売上"
            PRINT(F_CNT) = 3
            F_CNT = F_CNT + 1
            For T As Integer = 0 To M_SWAK_CNT - 1
                If M_SWAK_TB(T).D0040 = 2 Then
                    KOMOKU(F_CNT) = "　　" & M_SWAK_TB(T).D0080
                    M_SWAK_TB(T).IDX1 = F_CNT
                    F_CNT = F_CNT + 1
                End If
            Next
            KOMOKU(F_CNT) = "　　■ＯＴＣ売上計"
            TENPO_URI_OTC_IDX = F_CNT

            F_CNT = F_CNT + 1
            KOMOKU(F_CNT) = "　売上合計"
            PRINT(F_CNT) = 1

            F_CNT = F_CNT + 1
            KOMOKU(F_CNT) = "仕入"
            PRINT(F_CNT) = 3
            F_CNT = F_CNT + 1
            KOMOKU(F_CNT) = "　調剤仕入"
            PRINT(F_CNT) = 2
            F_CNT = F_CNT + 1
            For T As Integer = 0 To M_BUMN_CNT - 1
                ' Character 10 of D0060 equal to "1" puts a department under 調剤仕入, and character 9
                ' puts it under ＯＴＣ仕入. A department with both flags gets a row in each section,
                ' and IDX2 keeps the OTC row because that loop runs second.
                If Mid(M_BUMN_TB(T).D0060, 10, 1) = "1" Then
                    KOMOKU(F_CNT) = "　　" & M_BUMN_TB(T).D0030
                    M_BUMN_TB(T).IDX2 = F_CNT
                    F_CNT = F_CNT + 1
                End If
            Next
            KOMOKU(F_CNT) = "　　■調剤仕入計"
            TENPO_SIR_CHO_IDX = F_CNT
            F_CNT = F_CNT + 1
            KOMOKU(F_CNT) = "　ＯＴＣ仕入"
            PRINT(F_CNT) = 3
            F_CNT = F_CNT + 1
            For T As Integer = 0 To M_BUMN_CNT - 1
                If Mid(M_BUMN_TB(T).D0060, 9, 1) = "1" Then
                    KOMOKU(F_CNT) = "　　" & M_BUMN_TB(T).D0030
                    M_BUMN_TB(T).IDX2 = F_CNT
                    F_CNT = F_CNT + 1
                End If
            Next
            KOMOKU(F_CNT) = "　　■ＯＴＣ仕入計"
            TENPO_SIR_OTC_IDX = F_CNT
            F_CNT = F_CNT + 1

            KOMOKU(F_CNT) = "　仕入合計"
            PRINT(F_CNT) = 1
            F_CNT = F_CNT + 1
            KOMOKU(F_CNT) = "売上－仕入"
            PRINT(F_CNT) = 1

            F_CNT = F_CNT + 1

            ' After the final increment F_CNT is one past the last label, so KOMOKU_CNT is the
            ' number of label rows.
            KOMOKU_CNT = F_CNT '項目設定件数

            ' TENPO_KAIKEI has one row per store and one column per label. It is cleared below
            ' together with the group and all-store totals.
            ReDim TENPO_KAIKEI(M_TENP_CNT, KOMOKU_CNT)   '0..レジ項目
            ReDim TENPO_GRPKEI(KOMOKU_CNT)    'レジ項目
            ReDim TENPO_ALLKEI(KOMOKU_CNT)    '0..店舗数　レジ項目

            For F_CNT = 0 To KOMOKU_CNT - 1
                TENPO_GRPKEI(F_CNT) = 0
                TENPO_ALLKEI(F_CNT) = 0
                For L = 0 To M_TENP_CNT - 1
                    TENPO_KAIKEI(L, F_CNT) = 0
                Next
            Next

            WSQL = ""
            WSQL = WSQL & "SELECT"
            WSQL = WSQL & "     D0010  AS S0010"
            WSQL = WSQL & ",    D0030  AS S0020"
            WSQL = WSQL & ",    D0110  AS S0030"
            WSQL = WSQL & ",SUM(D0330) AS S0040"
            WSQL = WSQL & " FROM DM_RSPT"
            ' Equal start and end days give an equality test on D0030; otherwise the range is
            ' inclusive. The days are compared in the form they are passed.
            If iSDay = iEDay Then
                WSQL = WSQL & " WHERE D0030 =  '" & iSDay & "'"
            Else
                WSQL = WSQL & " WHERE D0030 >= '" & iSDay & "' AND D0030 <= '" & iEDay & "'"
            End If
            WSQL = WSQL & " GROUP BY D0010"
            WSQL = WSQL & "        , D0030"
            WSQL = WSQL & "        , D0110"

            Dim WSQL2 As String = ""
            WSQL2 = WSQL2 & "SELECT"
            WSQL2 = WSQL2 & "     A.S0010  AS M0010"
            WSQL2 = WSQL2 & ",    A.S0020  AS M0030"
            WSQL2 = WSQL2 & ",    A.S0030  AS M0040"
            WSQL2 = WSQL2 & ",    A.S0040  AS M0050"
            ' The grouped DM_RSPT query becomes derived table A. The inner join keeps only rows
            ' whose S0010 matches a M_TENP.D0010.
            WSQL2 = WSQL2 & "  FROM (" & WSQL & ") A INNER JOIN M_TENP ON A.S0010 = M_TENP.D0010"

            '納品日（売上）-----------------------------------------------------------
            YMD1 = Mid(iSDay, 1, 4) & "/" & Mid(iSDay, 5, 2) & "/" & Mid(iSDay, 7, 2)
            ' The days are rebuilt from yyyymmdd into "yyyy/mm/dd" for the D_SWAK and D_SIRE date
            ' columns.
            YMD2 = Mid(iEDay, 1, 4) & "/" & Mid(iEDay, 5, 2) & "/" & Mid(iEDay, 7, 2)


            WSQL = ""
            WSQL = WSQL & "SELECT"
            WSQL = WSQL & "     D0005"
            WSQL = WSQL & ",    D0030"
            WSQL = WSQL & ",    D0040"
            WSQL = WSQL & ",    D0050"
            WSQL = WSQL & ",    D0060"
            WSQL = WSQL & ",SUM(D0070) AS KINGAKU"
            WSQL = WSQL & " FROM D_SWAK"
            ' An empty end day gives an equality test on the start day; otherwise the range uses
            ' both rebuilt days.
            If iEDay.Length = 0 Then
                WSQL = WSQL & " WHERE D0010 =  '" & YMD1 & "'"
            Else
                WSQL = WSQL & " WHERE D0010 >= '" & YMD1 & "' AND D0010 <= '" & YMD2 & "'"
            End If
            WSQL = WSQL & " GROUP BY D0005"
            WSQL = WSQL & "        , D0030"
            WSQL = WSQL & "        , D0040"
            WSQL = WSQL & "        , D0050"
            WSQL = WSQL & "        , D0060"

            WSQL = ""
            WSQL = WSQL & "SELECT"
            WSQL = WSQL & ",D0060            AS M0010"
            WSQL = WSQL & ",SUM(D0070+D0080) AS M0020"
            WSQL = WSQL & " FROM D_SIRE"
            If iEDay.Length = 0 Then
                WSQL = WSQL & " WHERE D0130 =  '" & YMD1 & "'"
            Else
                WSQL = WSQL & " WHERE D0130 >= '" & YMD1 & "' AND D0130 <= '" & YMD2 & "'"
            End If
            WSQL = WSQL & " AND (D0030 = '10' OR D0030 = '20'"
            WSQL = WSQL & " GROUP BY D0060"


            YMD1 = Mid(iSDay, 1, 4) & "/" & Mid(iSDay, 5, 2)
            YMD2 = Mid(iEDay, 1, 4) & "/" & Mid(iEDay, 5, 2)
            月次実績_集計 = 0

        Catch ex As Exception
        End Try
    End Function

End Module
