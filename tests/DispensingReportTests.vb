''' <summary>
''' The five dispensing reports of frm20月間実績帳票 (調剤実績管理), on d_rezept rows of
''' chain 5 for two months: store 1 (user id 5001) has five receipts, store 2 (5002) one.
''' </summary>
Public Class DispensingReportTests

    ''' <summary>
    ''' Puts chain 5's two stores and six receipts in place; M_TENP_GETALL reloads the store table
    ''' so a report opened afterwards lists both stores.
    ''' </summary>
    Private Shared Sub PutReceipts()
        UseChain(5)
        Exec("zalvitia_regi", "INSERT INTO m_tenp (chain, D0010, D0020, D0030, D0040) VALUES (5, 1, @p0, @p0, 5001), (5, 2, @p1, @p1, 5002)", "本店", "駅前店")
        Exec("zalvitia_regi", "DELETE FROM d_rezept WHERE chain = 5")
        ' userid, d0060, d0065, d0010, d0030, d0080, d0090, d0100, d0110, d0121, d0122, d0130, d0140, d0180, d1010, d1030, d1035
        For Each r As Object() In {
            New Object() {5001, "20261005", "0001", 101, "1", 80, 10, 200, 0, 0, 0, 3000, 2100, 900, 9, 45, 1},
            New Object() {5001, "20261005", "0002", 102, "2", 60, 20, 100, 5, 30, 0, 1850, 1295, 555, 14, 72, 2},
            New Object() {5001, "20261006", "0001", 103, "A", 50, 10, 40, 0, 0, 50, 1000, 900, 100, 19, 80, 2},
            New Object() {5001, "20261102", "0001", 101, "1", 70, 10, 120, 0, 0, 0, 2000, 1400, 600, 8, 5, 1},
            New Object() {5001, "20261102", "0002", 104, "1", 90, 30, 60, 0, 0, 0, 1800, 1260, 540, 20, 33, 2},
            New Object() {5002, "20261005", "0001", 201, "1", 999, 0, 0, 0, 0, 0, 9990, 6993, 2997, 10, 50, 1}}
            Exec("zalvitia_regi", "INSERT INTO d_rezept (chain, userid, d0060, d0065, d0010, d0030, d0080, d0090, d0100, d0110, d0121, d0122, d0130, d0140, d0180, d1010, d1030, d1035) VALUES (5, @p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13, @p14, @p15, @p16)", r)
        Next
        ZALVITIA.M_TENP_GETALL()
    End Sub

    ''' <summary>Opens frm20 for a title as the menu does (its Load runs), store 1 chosen.</summary>
    Private Shared Function OpenReport(title As String) As ZALVITIA.frm20月間実績帳票
        ZALVITIA.SYS_REPORT_TITLE = title
        ' Cleared so each test's check for an empty string sees only errors raised by this report.
        ZALVITIA.ERROR_MESSAGE_DATA = ""
        Dim f As New ZALVITIA.frm20月間実績帳票
        ' Runs the Load handler without showing the form, which fills the store and month lists.
        Invoke(f, "frm20月間実績帳票_Load", f, EventArgs.Empty)
        Return f
    End Function

    ''' <summary>印刷 as the button does, its print dialog answered with OK; waits for the PDF and returns the pages drawn.</summary>
    Private Shared Function PrintPages(f As ZALVITIA.frm20月間実績帳票) As Integer
        f.cmbPRINTER.Text = "PDF"
        Dim pages As Integer = 0
        ' Counts pages by handling PrintPage alongside the form's own handler.
        AddHandler f.PrintDocument1.PrintPage, Sub() pages += 1
        Dim started = Now.AddSeconds(-1)
        Dim dialog = PrintWithOk(f)
        ' Whatever is printed goes through the printer dialog.
        Assert.Equal(pages > 0, dialog)
        ' A PDF is read back only when something was drawn.
        If pages > 0 Then PrintedPdf(started, "-layout")
        Return pages
    End Function

    <Fact>
    Public Sub DailyFeesSumEachDayAndTheStore()
        PutReceipts()
        Dim f = OpenReport("日別調剤報酬")
        f.cmbYYMM1.Text = "2026年10月"
        Dim pages = PrintPages(f)
        Assert.Equal("", ZALVITIA.ERROR_MESSAGE_DATA)
        Assert.Equal(1, pages)
        Assert.Equal(3, ZALVITIA.HOUSYU_SYUKEI_CNT)
        Assert.Equal("    2026/10/05(月)", ZALVITIA.HOUSYU_SYUKEI(0).M0030)
        ' Row 0 is the first day with receipts: two of them, whose d0080, d0090, d0100 and d0110
        ' sums, 140 + 30 + 300 + 5, make M0110.
        Assert.Equal(2, ZALVITIA.HOUSYU_SYUKEI(0).M0060)
        Assert.Equal(140 + 30 + 300 + 5, ZALVITIA.HOUSYU_SYUKEI(0).M0110)
        Assert.Equal(4750 - 1455, ZALVITIA.HOUSYU_SYUKEI(0).M0130)
        ' Row 2 is the store total: M0120 sums d0180 (900 + 555 + 100) and M0150 sums d0122, where
        ' only the third receipt has 50.
        Assert.Equal(3, ZALVITIA.HOUSYU_SYUKEI(2).M0050)
        Assert.Equal(1555, ZALVITIA.HOUSYU_SYUKEI(2).M0120)
        Assert.Equal(50, ZALVITIA.HOUSYU_SYUKEI(2).M0150)
    End Sub

    <Fact>
    Public Sub InsuranceKindsShareTheClaimsOverTwoMonths()
        PutReceipts()
        Dim f = OpenReport("保険種別別実績")
        f.cmbYYMM1.Text = "2026年10月"
        f.cmbYYMM2.Text = "2026年11月"
        Dim pages = PrintPages(f)
        Assert.Equal("", ZALVITIA.ERROR_MESSAGE_DATA)
        Assert.Equal(1, pages)
        Assert.Equal({"1: 医保or公費", "2: 国保", "A: 後期高齢者", "　 店舗合計"}, ZALVITIA.HOUSYU_SYUKEI.Take(4).Select(Function(h) h.M0030))
        ' Shares count receipts, not amounts: kind 1 has three of store 1's five, 60 percent;
        ' kinds 2 and A have one each.
        Assert.Equal({60.0, 20.0, 20.0, 100.0}, ZALVITIA.HOUSYU_SYUKEI.Take(4).Select(Function(h) h.M0040))
        Assert.Equal(900 + 600 + 540, ZALVITIA.HOUSYU_SYUKEI(0).M0120)
        Assert.Equal(5, ZALVITIA.HOUSYU_SYUKEI(3).M0060)
    End Sub

    <Fact>
    Public Sub HoursCountPerDayAndBand()
        PutReceipts()
        Dim f = OpenReport("時間帯別実績")
        f.cmbYYMM1.Text = "2026年10月"
        f.cmbYYMM2.Text = "2026年11月"
        Dim pages = PrintPages(f)
        Assert.Equal("", ZALVITIA.ERROR_MESSAGE_DATA)
        Assert.Equal(1, pages)
        ' Rows are the day of the month, so both months' receipts share rows by day number and
        ' column 13 adds up to 5; d1010 values 9, 14 and 19 land in bands 1, 6 and 11.
        Assert.Equal(1, ZALVITIA.JIKANTAI_SYUKEI(5, 1))
        Assert.Equal(1, ZALVITIA.JIKANTAI_SYUKEI(5, 6))
        Assert.Equal(2, ZALVITIA.JIKANTAI_SYUKEI(5, 13))
        Assert.Equal(1, ZALVITIA.JIKANTAI_SYUKEI(6, 11))
        Assert.Equal(5, Enumerable.Range(0, 32).Sum(Function(d) ZALVITIA.JIKANTAI_SYUKEI(d, 13)))
    End Sub

    <Fact>
    Public Sub AgesAndSexesCountTheReceipts()
        PutReceipts()
        Dim f = OpenReport("年齢・性別実績")
        f.cmbYYMM1.Text = "2026年10月"
        f.cmbYYMM2.Text = "2026年11月"
        Dim pages = PrintPages(f)
        Assert.Equal("", ZALVITIA.ERROR_MESSAGE_DATA)
        Assert.Equal(1, pages)
        ' Row 0 gets a d1035 of 1 and row 1 gets 2; d1030 5 and 45 fall in columns 0 and 4, while
        ' 33, 72 and 80 fall in 3, 6 and 7.
        Assert.Equal({1, 0, 0, 0, 1, 0, 0, 0, 2}, Enumerable.Range(0, 9).Select(Function(k) ZALVITIA.SEI_NENREI_SYUKEI(0, k)))
        Assert.Equal({0, 0, 0, 1, 0, 0, 1, 1, 3}, Enumerable.Range(0, 9).Select(Function(k) ZALVITIA.SEI_NENREI_SYUKEI(1, k)))
        Assert.Equal(5, ZALVITIA.SEI_NENREI_SYUKEI(2, 8))
    End Sub

    <Fact>
    Public Sub ListShowsOneDaysReceiptsAndTheirTotal()
        PutReceipts()
        Dim f = OpenReport("調剤実績一覧")
        f.dtpDATE1.Value = New Date(2026, 10, 5)
        Dim pages = PrintPages(f)
        Assert.Equal("", ZALVITIA.ERROR_MESSAGE_DATA)
        Assert.Equal(1, pages)
        ' Two receipts of the chosen day plus a total; M0030 carries each receipt's d0065.
        Assert.Equal(3, ZALVITIA.HOUSYU_SYUKEI_CNT)
        Assert.Equal({"0001", "0002", "　 　合　計"}, ZALVITIA.HOUSYU_SYUKEI.Take(3).Select(Function(h) h.M0030))
        ' In this report M0060 is the receipt's d0010, not a count.
        Assert.Equal(102, ZALVITIA.HOUSYU_SYUKEI(1).M0060)
        Assert.Equal(900 + 555, ZALVITIA.HOUSYU_SYUKEI(2).M0120)
    End Sub

    <Fact>
    Public Sub MonthListsRunNewestFirstAndTheEndListFollowsTheStart()
        PutReceipts()
        Dim f = OpenReport("保険種別別実績")
        Assert.Equal({"2026年11月", "2026年10月"}, f.cmbYYMM1.Items.Cast(Of String))
        Assert.Equal({"2026年11月"}, f.cmbYYMM2.Items.Cast(Of String))
        f.cmbYYMM1.SelectedIndex = 1
        Assert.Equal({"2026年11月", "2026年10月"}, f.cmbYYMM2.Items.Cast(Of String))
        ' Choosing the older start month widens the end list to both months and moves the end to
        ' the start.
        Assert.Equal("2026年10月", f.cmbYYMM2.Text)
        ' start = end is one month: October's three receipts only
        PrintPages(f)
        Assert.Equal(3, ZALVITIA.HOUSYU_SYUKEI(ZALVITIA.HOUSYU_SYUKEI_CNT - 1).M0060)
    End Sub

    <Fact>
    Public Sub PrintingReadsTheChosenStore()
        PutReceipts()
        Dim f = OpenReport("日別調剤報酬")
        f.cmbYYMM1.Text = "2026年10月"
        ' Index 1 is the second store, whose one receipt gives a day row and a total; M0070 shows
        ' its d0080 of 999.
        f.cmbTENPO.SelectedIndex = 1
        PrintPages(f)
        Assert.Equal(2, ZALVITIA.HOUSYU_SYUKEI_CNT)
        Assert.Equal(999, ZALVITIA.HOUSYU_SYUKEI(0).M0070)
        Assert.Equal("駅前店", ZALVITIA.SYS_REPORT_JOKEN_TENMEI)
    End Sub

    <Fact>
    Public Sub AgeBandsAndHourBandsMeetAtTheirBounds()
        PutReceipts()
        Exec("zalvitia_regi", "DELETE FROM d_rezept WHERE chain = 5")
        ' Values go to d1010, d1030 and d1035 in turn and sit at band edges; the other columns are
        ' left to their defaults.
        For Each r As Integer() In {({8, 9, 1}), ({9, 10, 2}), ({19, 74, 2}), ({20, 75, 0}), ({-1, 60, 2}), ({23, 59, 1})}
            Exec("zalvitia_regi", "INSERT INTO d_rezept (chain, userid, d0060, d1010, d1030, d1035) VALUES (5, 5001, '20261201', @p0, @p1, @p2)", r(0), r(1), r(2))
        Next
        Dim f = OpenReport("年齢・性別実績")
        ' The aggregations are called directly, so the store's user id is set by hand.
        ZALVITIA.SYS_REPORT_JOKEN_USERID = 5001
        f.年齢別性別受付状況_集計("2026年12月", "2026年12月")
        ' Ages split 9 | 10 into columns 0 and 1, 59 | 60 into 5 and 6, and 74 | 75 into 6 and 7;
        ' a d1035 of 0 is counted in row 0 with 1.
        Assert.Equal({1, 0, 0, 0, 0, 1, 0, 1, 3}, Enumerable.Range(0, 9).Select(Function(k) ZALVITIA.SEI_NENREI_SYUKEI(0, k)))
        Assert.Equal({0, 1, 0, 0, 0, 0, 2, 0, 3}, Enumerable.Range(0, 9).Select(Function(k) ZALVITIA.SEI_NENREI_SYUKEI(1, k)))
        f.時間帯別実績_集計("2026年12月", "2026年12月")
        ' A d1010 of 8 falls in band 0, 9 in band 1 and 19 in band 11, while 20, 23 and -1 all
        ' fall in band 12; column 13 counts all six.
        Assert.Equal({1, 1, 0, 0, 0, 0, 0, 0, 0, 0, 0, 1, 3, 6}, Enumerable.Range(0, 14).Select(Function(b) ZALVITIA.JIKANTAI_SYUKEI(1, b)))
    End Sub

    <Fact>
    Public Sub WithNoStoreChosenNothingIsPrinted()
        PutReceipts()
        Dim f = OpenReport("時間帯別実績")
        ' With no store, printing stops before any page and without a printer dialog.
        f.cmbTENPO.SelectedIndex = -1
        Assert.Equal(0, PrintPages(f))
        Assert.Equal("店舗を選んでください", f.lblERRMSG.Text)
    End Sub

    <Fact>
    Public Sub TotalOfAStoreOrDayWithoutReceiptsIsZeroAfterAnEarlierReport()
        PutReceipts()
        For Each title As String In {"日別調剤報酬", "保険種別別実績", "調剤実績一覧"}
            Dim f = OpenReport(title)
            f.cmbYYMM1.Text = "2026年11月"
            f.cmbYYMM2.Text = "2026年11月"
            f.dtpDATE1.Value = New Date(2026, 11, 2)
            Preview(f)
            Assert.NotEqual(0, ZALVITIA.HOUSYU_SYUKEI(ZALVITIA.HOUSYU_SYUKEI_CNT - 1).M0110)
            ' store 2 has receipts in October only
            f.cmbTENPO.SelectedIndex = 1
            ' Store 2 has no receipts in the second month, so only the total row remains, and it
            ' must read zero rather than store 1's sums left in the shared arrays.
            Preview(f)
            Assert.Equal(1, ZALVITIA.HOUSYU_SYUKEI_CNT)
            Assert.Equal({0, 0, 0}, {ZALVITIA.HOUSYU_SYUKEI(0).M0060, ZALVITIA.HOUSYU_SYUKEI(0).M0110, ZALVITIA.HOUSYU_SYUKEI(0).M0130})
        Next
    End Sub

    <Fact>
    Public Sub HourReportPrintedAfterItsPreviewLiesOnThePage()
        PutReceipts()
        Dim f = OpenReport("時間帯別実績")
        f.cmbYYMM1.Text = "2026年10月"
        f.cmbYYMM2.Text = "2026年11月"
        f.cmbPRINTER.Text = "PDF"
        Preview(f)
        Dim started = Now.AddSeconds(-1)
        Assert.True(PrintWithOk(f))
        ' -bbox reports where each word lies, so the checks confirm that the title and the
        ' rightmost column stay within the page when printing follows a preview.
        Dim bbox = PrintedPdf(started, "-bbox")
        Assert.Contains("時間帯別実績</word>", bbox)
        ' pdftotext leaves out what lies off the page: 合計 is the rightmost column.
        Assert.Contains(">合計</word>", bbox)
    End Sub

End Class
