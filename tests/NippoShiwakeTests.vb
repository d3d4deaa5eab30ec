''' <summary>
''' 日報・仕訳. Chain 6, register user ids 6001-6003: store 1 (D0040 6001) has reports on
''' 2025/11/10, 2025/11/20 and 2025/12/05, store 2 (D0040 16002, so user id 6002) on 2025/12/14,
''' store 3 (6003) none.
''' </summary>
Public Class NippoShiwakeTests

    ''' <summary>
    ''' Passed as a parameter to every statement below, so chain 6 is written in one place only.
    ''' </summary>
    Private Const Chain As Integer = 6

    Public Sub New()
        UseChain(Chain)
        ' Row 7 sizes frm01BACKFORM.
        Exec("zalvitia_regi", "UPDATE m_sysf SET D0040 = @p0, D0050 = @p1, D0060 = @p2, D0070 = @p3 WHERE chain = @p4 AND D0010 = 7", "CENTER", "NONE", "1366", "768", Chain)
        ' Store 2's D0040 is 16002, yet its reports are under user id 6002, as the calendar test
        ' shows.
        Exec("zalvitia_regi", "INSERT INTO m_tenp (chain, D0010, D0020, D0040) VALUES (@p0, 1, @p1, 6001), (@p0, 2, @p2, 16002), (@p0, 3, @p3, 6003)", Chain, "本店", "駅前店", "新店")
        ' Old report rows of this range are deleted before inserting, so reruns do not double the
        ' sums.
        Exec("zalvitia_regi", "DELETE FROM d_nipo WHERE chain = @p0 AND userid BETWEEN 6000 AND 6999", Chain)
        ' Store 1 on 2025/11/10 gets two cash sales (kind 1), one 現金在高 row (kind 9, rate 0) and
        ' one purchase (kind 50).
        Nipo(6001, "20251110", 1, 1, "現金売上", "OTC医薬品", 1000, 100, "現金", "", "売上", "OTC", "", 10)
        Nipo(6001, "20251110", 1, 2, "現金売上", "日用品", 540, 40, "現金", "", "売上", "雑貨", "", 8)
        Nipo(6001, "20251110", 9, 7, "現金在高", "売掛", 300, 0, "売掛金", "", "売上", "", "施設A", 0)
        Nipo(6001, "20251110", 50, 1, "仕入", "医薬品", 2000, 200, "仕入高", "", "現金", "", "卸A", 10)
        Nipo(6001, "20251120", 1, 1, "現金売上", "OTC医薬品", 800, 80, "現金", "", "売上", "OTC", "", 10)
        Nipo(6001, "20251205", 1, 1, "現金売上", "OTC医薬品", 1200, 120, "現金", "", "売上", "OTC", "", 10)
        ' Store 2 gets a sale and a return. The negative amounts of the return reach each journal
        ' format differently.
        Nipo(6002, "20251214", 1, 1, "現金売上", "OTC医薬品", 700, 70, "現金", "500", "売上高", "OTC", "OTC売上", 10)
        Nipo(6002, "20251214", 1, 2, "現金売上", "日用品", -100, -10, "現金", "500", "売上高", "雑貨", "返品", 10)
        ' Reloads the cached system and store tables so the forms see the rows just written.
        ZALVITIA.mod70MPOSMST.M_SYSF_GETALL()
        ZALVITIA.mod70MPOSMST.M_TENP_GETALL()
        ' Today is used as the system end date.
        ZALVITIA.mod00MAIN.SYS_EDATE = Now.ToString("yyyyMMdd")
    End Sub

    ''' <summary>One D_NIPO row; D0015 and D0020 take the same category, a rate of 0 leaves the tax kinds blank.</summary>
    Private Sub Nipo(userid As Integer, day As String, kubun As Integer, d0030 As Integer, d0070 As String, d0080 As String,
                     amount As Integer, tax As Integer, d0105 As String, d0120 As String, d0125 As String, d0135 As String, d0150 As String, rate As Integer)
        ' Rate 0 leaves the tax kind empty; any other rate gives kind "1".
        Dim kind As String = If(rate = 0, "", "1")
        ' @p3 fills both D0015 and D0020, and kind and rate are each written twice (D0180/D0185
        ' and D0190/D0195).
        Exec("zalvitia_regi", "INSERT INTO d_nipo (chain, userid, D0010, D0015, D0020, D0030, D0070, D0080, D0090, D0095, D0105, D0120, D0125, D0135, D0150, D0180, D0185, D0190, D0195) " &
             "VALUES (@p0, @p1, @p2, @p3, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13, @p14, @p15, @p14, @p15)",
             Chain, userid, day, kubun, d0030, d0070, d0080, amount, tax, d0105, d0120, d0125, d0135, d0150, kind, rate)
    End Sub

    ''' <summary>frm45 with its Load run and the store of combo index store chosen.</summary>
    Private Shared Function OpenNippo(store As Integer) As ZALVITIA.frm45日報
        Dim frm As New ZALVITIA.frm45日報
        ' Load is called by reflection instead of showing the form.
        Invoke(frm, "frm10NIPPO_Load", frm, EventArgs.Empty)
        ' Changing the store index fills the date, list and print rows. Index 0 is store 1 and
        ' index 2 is store 3.
        frm.cmbTENPO.SelectedIndex = store
        Return frm
    End Function

    ''' <summary>The print rows that frm45 hands to frm59, one string per row, columns joined by "|".</summary>
    Private Shared Function PrintRows() As String()
        ' Each row is its control code, then ":", then six columns joined by "|", for example
        ' "H:現金売上|OTC医薬品||1,200|120|".
        Return Enumerable.Range(0, ZALVITIA.mod00MAIN.SYS_PRINT_GYOSU).Select(
            Function(r) ZALVITIA.mod00MAIN.SYS_PRINT_SEIGYO(r) & ":" & String.Join("|", Enumerable.Range(0, 6).Select(Function(c) ZALVITIA.mod00MAIN.SYS_PRINT_GYOTB(r, c)))).ToArray()
    End Function

    <Fact>
    Public Sub AStoreWithNoReportsLeavesNothingOfThePreviousStoreToPrint()
        Dim frm = OpenNippo(0)
        Assert.True(frm.btnPRINT.Enabled)
        ' Store 3 has no reports, so the date, list and print button from store 1 must all be
        ' cleared.
        frm.cmbTENPO.SelectedIndex = 2
        Assert.Equal("", frm.lblDATE.Text)
        Assert.Equal(0, frm.lvwNIPOU.Items.Count)
        Assert.False(frm.btnPRINT.Enabled)
    End Sub

    <Fact>
    Public Sub DailyReportListsLatestDayAndMonthlyReportSumsTheMonth()
        Dim frm = OpenNippo(0)
        ' The newest report day of store 1 is shown first.
        Assert.Equal("2025/12/05", frm.lblDATE.Text)
        ' Months are listed newest first.
        Assert.Equal({"2025年12月", "2025年11月"}, frm.cmbNENGETSU.Items.Cast(Of String)().ToArray())
        Assert.Equal({"H:現金入出金|項　　目||金　額|消費税|摘　　要",
                      "H:現金売上|OTC医薬品||1,200|120|",
                      "SL:|【現金売上　合計】||1,200|120|",
                      "H:|||||"}, PrintRows())

        frm.radTSUKIKEI.Checked = True
        ' November sums 11/10 and 11/20: OTC 1000+800 = 1,800 with tax 100+80 = 180. With 日用品
        ' 540/40, the total is 2,340/220.
        frm.cmbNENGETSU.SelectedIndex = 1
        Assert.Equal("集計年月：2025年11月", ZALVITIA.mod00MAIN.SYS_PRINT_JOKEN)
        Assert.Equal({"H:現金入出金|項　　目||金　額|消費税|摘　　要",
                      "H:現金売上|OTC医薬品||1,800|180|",
                      ":|日用品||540|40|",
                      "SL:|【現金売上　合計】||2,340|220|",
                      "H:|||||",
                      "H:区分|項　　目||金　　額||",
                      "H:現金在高|売掛||300||施設A",
                      "H:|||||",
                      "H:区分|仕入部門||仕入金額|消費税|仕入先",
                      "H:仕入|医薬品||2,000|200|卸A",
                      "SL:|【仕入　合計】||2,000|200|",
                      "H:|||||"}, PrintRows())
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub CalendarMarksTheStoresDaysAndReturnsThePickedDate()
        Dim frm = OpenNippo(0)
        Dim marked As New List(Of String)
        ' The handler is registered before the calendar is opened by btnHENKOU.
        WhenShown(Of ZALVITIA.frm48日報_カレンダ)(
            Sub(cal)
                ' btnBACK moves the calendar back one month, to November.
                Invoke(cal, "btnBACK_Click", cal, EventArgs.Empty)
                Dim days = DirectCast(Field(cal, "strDATE"), String())
                Dim marks = DirectCast(Field(cal, "picKAKU"), Windows.Forms.PictureBox())
                ' The calendar has 42 day cells (six weeks of seven).
                For i As Integer = 0 To 41
                    If marks(i).Visible Then marked.Add(days(i))
                Next
                ' Clicks the label in the cell whose date is 20251120.
                Invoke(cal, "lblDATE_Click", DirectCast(Field(cal, "lblDATE"), Windows.Forms.Label())(Array.IndexOf(days, "20251120")), EventArgs.Empty)
            End Sub)
        Invoke(frm, "btnHENKOU_Click", frm, EventArgs.Empty)

        Assert.Equal({"20251110", "20251120"}, marked.ToArray())
        Assert.Equal("2025/11/20", frm.lblDATE.Text)
        Assert.Equal("店舗：1 本店　　　営業日：2025/11/20", ZALVITIA.mod00MAIN.SYS_PRINT_JOKEN)
        ' Print row 1 now holds 11/20's 800/80 instead of 12/05's figures.
        Assert.Equal("H:現金売上|OTC医薬品||800|80|", PrintRows()(1))

        ' Store 2 (user id 6002) is marked on its own day only.
        frm.cmbTENPO.SelectedIndex = 1
        marked.Clear()
        WhenShown(Of ZALVITIA.frm48日報_カレンダ)(
            Sub(cal)
                Dim days = DirectCast(Field(cal, "strDATE"), String())
                Dim marks = DirectCast(Field(cal, "picKAKU"), Windows.Forms.PictureBox())
                For i As Integer = 0 To 41
                    If marks(i).Visible Then marked.Add(days(i))
                Next
                cal.Close()
            End Sub)
        Invoke(frm, "btnHENKOU_Click", frm, EventArgs.Empty)
        ' Store 2's only report day is marked, and none of store 1's.
        Assert.Equal({"20251214"}, marked.ToArray())
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub MonthlyReportPrintsOnThePdfPrinter()
        Dim frm = OpenNippo(0)
        frm.radTSUKIKEI.Checked = True
        Dim title As String = ""
        Dim dialog As Boolean = False
        ' Starts one second early so the PDF written by this print is not missed by the time
        ' filter.
        Dim started = Now.AddSeconds(-1)
        WhenShown(Of ZALVITIA.frm59帳票印刷)(
            Sub(prn)
                title = prn.lblTITLE.Text
                dialog = PrintWithOk(prn)
            End Sub)
        Invoke(frm, "btnPRINT_Click", frm, EventArgs.Empty)
        Assert.Equal("月次報告書", title)
        Assert.True(dialog)
        Dim text = PrintedPdf(started, "-layout")
        Assert.Matches("作成日時\s+" & Now.ToString("yyyy/MM/dd"), text)
        Assert.Contains("月次報告書", text)
        Assert.Contains("集計年月：2025年12月", text)
        Assert.Contains("OTC医薬品", text)
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub EveryPrintOfTheSameListHandsFrm59TheSameRows()
        Dim frm = OpenNippo(0)
        Dim seen As New List(Of String)
        ' Two prints are cancelled in turn. The second must hand the same rows as the first, with
        ' nothing appended.
        For i As Integer = 1 To 2
            WhenShown(Of ZALVITIA.frm59帳票印刷)(
                Sub(prn)
                    seen.Add(String.Join("/", PrintRows()))
                    Click(prn, "btnCANCEL_Click")
                End Sub)
            Invoke(frm, "btnPRINT_Click", frm, EventArgs.Empty)
        Next
        Assert.Equal(2, seen.Count)
        Assert.Contains("【現金売上　合計】", seen(1))
        Assert.Equal(seen(0), seen(1))
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub StoreWithoutReportsShowsNoDateAndTheCalendarIsRefused()
        ' Store 3 has no reports, so no date is shown and the calendar shows a message instead of
        ' opening.
        Dim frm = OpenNippo(2)
        Assert.Equal("", frm.lblDATE.Text)
        Invoke(frm, "btnHENKOU_Click", frm, EventArgs.Empty)
        Assert.Equal("表示するデータがありません。", frm.lblERRMSG.Text)
        frm.Dispose()
    End Sub

    ''' <summary>frm47 with its Load run, store 2 and December 2025 chosen, writing to C:\wt6_shiwake.csv; runs 作成 and returns the file's lines.</summary>
    Private Shared Function Shiwake(format As String) As String()
        ' M_SYSF_TB(113).PARA1 selects the format, and M_SYSF_TB(116).PARA2 is the 関与先コード, which
        ' appears as 1234 in the TKC output.
        ZALVITIA.mod74DBマスタ定義.M_SYSF_TB(113).PARA1 = format
        ZALVITIA.mod74DBマスタ定義.M_SYSF_TB(116).PARA2 = "1234"
        Dim frm As New ZALVITIA.frm47日報_仕訳
        Invoke(frm, "frm47日報_仕訳_Load", frm, EventArgs.Empty)
        ' Index 2 is chosen here, and the expected output holds store 2's rows.
        frm.cmbTENPO.SelectedIndex = 2
        frm.txtDATE1.Value = New Date(2025, 12, 1)
        frm.txtDATE2.Value = New Date(2025, 12, 31)
        frm.txtSAVE_PATH.Text = "C:\wt6_shiwake.csv"
        ' Closes the confirmation shown after the file is made. It is disposed afterwards so the
        ' watch stops.
        Dim done = WhenShown(Of ZALVITIA.frm91確認)(Sub(f) f.Close())
        Invoke(frm, "btnSAKUSEI_Click", frm, EventArgs.Empty)
        done.Dispose()
        Assert.Equal("", frm.lblERRMSG.Text)
        frm.Dispose()
        Return File.ReadAllLines("C:\wt6_shiwake.csv", Text.Encoding.GetEncoding("shift_jis"))
    End Function

    ''' <summary>The journal of store 2 in December 2025 (one sale, one return), one file per accounting format, line by line (MF's time stamps as "T", TKC's tabs as "|").</summary>
    <Theory>
    <InlineData("弥生会計")>
    <InlineData("マネーフォワード")>
    <InlineData("ＪＤＬ出納帳")>
    <InlineData("ＴＫＣ　ＦＸ４")>
    <InlineData("会計フリー")>
    Public Sub JournalFileOfEachFormat(format As String)
        ' The sale is 700 + 70 tax and the return is -100 - 10. TKC writes the sum with tax (770
        ' and -110), MF shows the sale as 770 with 0 tax, freee keeps both signs negative, and 弥生
        ' and JDL swap debit and credit so the return becomes a positive 100/10.
        Dim expected As New Dictionary(Of String, String()) From {
            {"弥生会計", {"""2000"",0,"""",""2025/12/14"",""現金"","""","""",""課税売上込10%"",700,70,""売上高"",""OTC"","""",""課税売上込10%"",700,70,""OTC売上"","""","""",0,"""","""",""0"",""0"",""no""",
                """2000"",0,"""",""2025/12/14"",""売上高"",""雑貨"","""",""課税売上込10%"",100,10,""現金"","""","""",""課税売上込10%"",100,10,""返品"","""","""",0,"""","""",""0"",""0"",""no"""}},
            {"マネーフォワード", {"取引No,取引日,借方勘定科目,借方補助科目,借方税区分,借方部門,借方金額(円),借方税額,貸方勘定科目,貸方補助科目,貸方税区分,貸方部門,貸方金額(円),貸方税額,摘要,仕訳メモ,タグ,MF仕訳タイプ,決算整理仕訳,作成日時,作成者,最終更新日時,最終更新者",
                "1,2025/12/14,現金,,課税売上 10%,,770,0,売上高,OTC,課税売上 10%,,770,0,OTC売上,,,,,T,,T,",
                "2,2025/12/14,売上高,雑貨,課税売上 10%,,100,10,現金,,課税売上 10%,,100,10,返品,,,,,T,,T,"}},
            {"ＪＤＬ出納帳", {"//識別フラグ,伝番,日付,借方科目,借方科目名称,借方科目正式名称,借方補助,借方補助名称,借方課区,借方税区,借方税入力方法,借方金額,借方消費税,貸方科目,貸方科目名称,貸方科目正式名称,貸方補助,貸方補助名称,貸方課区,貸方税区,貸方税入力方法,貸方金額,貸方消費税,摘要,借方取引科目,貸方取引科目,借方部門コード,借方部門名称,貸方部門コード,貸方部門名称",
                "1100,,2025/12/14,,現金,,,,,,,700,70,500,売上高,,,OTC,,,,700,70,OTC売上,,,,,,",
                "1100,,2025/12/14,500,売上高,,,雑貨,,,,100,10,,現金,,,,,,,100,10,返品,,,,,,"}},
            {"ＴＫＣ　ＦＸ４", {"関与先コード|データ作成システム区分|レコード番号|取引年月日|伝票番号|証憑書番号|課税区分|事業区分|借方科目コード|借方補助コード|貸方科目コード|貸方補助コード|小切手番号|FILLER|取引金額|内消費税等|税額入力区分|消費税率|取引先コード|取引先名|仕入入力パターン|仕入開始日|仕入終了日|元帳摘要|FILLER|資金大分類|資金小分類|部門コード|部門数|部門金額入力区分|FILLER|自動仕訳番号|支払予定日|回収予定日|FILLER|FILLER|FILLER|FILLER|FILLER|FILLER|FILLER|FILLER|FILLER|FILLER|FILLER|軽減対象取引区分",
                "1234|999|1|20251214|0||1|0|||500||||770|70|0|1000|||0|0|0|OTC売上||0|0||0|0|0|0|0|0||||||||||||0",
                "1234|999|1|20251214|0||1|0|500||||||-110|-10|0|1000|||0|0|0|返品||0|0||0|0|0|0|0|0||||||||||||0"}},
            {"会計フリー", {"日付, 伝票番号, 決算整理仕訳, 借方勘定科目, 借方科目コード, 借方補助科目, 借方取引先, 借方取引先コード, 借方部門, 借方品目, 借方メモタグ, 借方セグメント1, 借方セグメント2, 借方セグメント3, 借方金額, 借方税区分, 借方税額, 貸方勘定科目, 貸方科目コード, 貸方補助科目, 貸方取引先, 貸方取引先コード, 貸方部門, 貸方品目, 貸方メモタグ, 貸方セグメント1, 貸方セグメント2, 貸方セグメント3, 貸方金額, 貸方税区分, 貸方税額, 摘要",
                "2025/12/14,20251214,,現金,,,,,,,,,,,700,課対売辺10%,70,売上高,500,OTC,,,,,,,,,700,課対売辺10%,70,OTC売上",
                "2025/12/14,20251214,,現金,,,,,,,,,,,-100,課対売辺10%,-10,売上高,500,雑貨,,,,,,,,,-100,課対売辺10%,-10,返品"}}
        }
        ' Creation and update times vary, so they become "T", and TKC's tabs become "|" to compare
        ' as text.
        Dim actual = Shiwake(format).Select(Function(l) Text.RegularExpressions.Regex.Replace(l, "\d{4}/\d{2}/\d{2} \d{2}:\d{2}:\d{2}", "T").Replace(vbTab, "|")).ToArray()
        Assert.Equal(expected(format), actual)

        ' The format and the file are remembered in the INI file and the end date in M_SYSF 115.
        Dim ini = File.ReadAllLines("C:\ZALVITIA\Bin\ZALVITIA.ini", Text.Encoding.GetEncoding("shift_jis"))
        ' Entries 21 and 22 (indexes 20 and 21) of the INI file hold the format and the path.
        Assert.Equal({"021:" & format, "022:C:\wt6_shiwake.csv"}, {ini(20), ini(21)})
        Assert.Equal("20251231", Scalar("zalvitia_regi", "SELECT D0070 FROM m_sysf WHERE chain = @p0 AND D0010 = 115", Chain))
    End Sub

    <Fact>
    Public Sub JournalChecksAnswerWithTheirMessages()
        Dim frm As New ZALVITIA.frm47日報_仕訳
        Invoke(frm, "frm47日報_仕訳_Load", frm, EventArgs.Empty)
        ZALVITIA.mod74DBマスタ定義.M_SYSF_TB(113).PARA1 = "ＴＫＣ　ＦＸ４"
        ' An empty 関与先コード is refused for TKC before anything else is checked.
        ZALVITIA.mod74DBマスタ定義.M_SYSF_TB(116).PARA2 = ""
        Invoke(frm, "btnSAKUSEI_Click", frm, EventArgs.Empty)
        Assert.Equal("関与先コードが未設定です。", frm.lblERRMSG.Text)

        ZALVITIA.mod74DBマスタ定義.M_SYSF_TB(113).PARA1 = "弥生会計"
        ' October has no report rows, so no journal can be made.
        frm.txtDATE1.Value = New Date(2025, 10, 1)
        frm.txtDATE2.Value = New Date(2025, 10, 31)
        Invoke(frm, "btnSAKUSEI_Click", frm, EventArgs.Empty)
        Assert.Equal("該当する仕訳データがありません。", frm.lblERRMSG.Text)

        frm.txtDATE2.Value = New Date(2025, 12, 31)
        ' The date range is valid again, but this path is refused.
        frm.txtSAVE_PATH.Text = "/tmp/仕訳データ.csv"
        Invoke(frm, "btnSAKUSEI_Click", frm, EventArgs.Empty)
        Assert.Equal("出力ファイルを指定が不正です。", frm.lblERRMSG.Text)
        frm.Dispose()
    End Sub

End Class
