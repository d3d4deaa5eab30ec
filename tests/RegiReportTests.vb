Imports ZALVITIA

''' <summary>
''' レジ実績管理: the four register reports of frm10レジ集計表印刷 on chain 4 (stores 1 本店 /
''' userid 4001 and 2 駅前店 / userid 4002, data on 2024/03/01, 03/02 and 03/05).
''' </summary>
Public Class RegiReportTests

    ''' <summary>
    ''' Database name that Exec and Scalar get for every register-data statement in these tests.
    ''' </summary>
    Private Const R As String = "zalvitia_regi"

    ''' <summary>
    ''' Resets chain 4's register data and masters to a fixed set. Every test calls this first, so
    ''' results never depend on the order the tests run in.
    ''' </summary>
    Private Shared Sub Seed()
        ' UseChain must run before the inserts because it empties chain 4's m_tenp and m_item
        ' rows, which are refilled below.
        UseChain(4)
        ' Only user ids 4000-4999 are cleared, the range this class uses for its stores.
        For Each t As String In {"d_tenpo", "d_bumon", "d_tanpin", "d_jikan"}
            Exec(R, "DELETE FROM " & t & " WHERE chain = 4 AND userid BETWEEN 4000 AND 4999")
        Next
        Exec(R, "DELETE FROM m_torihiki WHERE trichcd = 4")
        Exec(R, "DELETE FROM m_bumon WHERE bmnchcd = 4")
        ' The '49' prefix also covers the 491xxxx items the OTC test adds, so those go on the next
        ' run.
        Exec(R, "DELETE FROM m_syohin WHERE itmcode LIKE '49%'")
        Exec(R, "INSERT INTO m_tenp (chain, D0010, D0020, D0030, D0040) VALUES (4, 1, '本店', '本店', 4001), (4, 2, '駅前店', '駅前店', 4002)")
        Exec(R, "INSERT INTO m_torihiki (trichcd, tricode, tri0020) VALUES (4, 1, '現金'), (4, 2, 'クレジット')")
        ' The 20240305 row lies outside the 20240301-20240302 range that Build uses. The 1010 rows
        ' therefore give 本店 10 + 4 = 14 and 5,000 + 2,000 = 7,000, and 駅前店 3 and 1,500. That makes
        ' 17 and 8,500 for all stores.
        Exec(R, "INSERT INTO d_tenpo (chain, userid, edate, tenkban, tensban, tenkens, tenking) VALUES " &
             "(4, 4001, '20240301', 1010, 0, 10, 5000), (4, 4001, '20240302', 1010, 0, 4, 2000), (4, 4002, '20240301', 1010, 0, 3, 1500), " &
             "(4, 4001, '20240301', 2010, 1, 10, 5000), (4, 4002, '20240302', 2010, 2, 3, 1500), (4, 4002, '20240305', 1010, 0, 1, 100)")
        Exec(R, "INSERT INTO m_bumon (bmnchcd, bmncode, bmnbgrp, bmnname) VALUES (4, 1, 1, '調剤'), (4, 10, 2, '医薬品'), (4, 20, 2, '日用品')")
        ' Department 1 has two rows for the same store and day that differ only in d0010. The
        ' department test expects 合計 to take 5 and 10,000 from them once, not twice.
        Exec(R, "INSERT INTO d_bumon (chain, userid, edate, bumon, d0010, d0020, d0040) VALUES " &
             "(4, 4001, '20240301', 10, '', 3, 900), (4, 4002, '20240302', 10, '', 1, 300), (4, 4001, '20240302', 20, '', 2, 400), " &
             "(4, 4001, '20240301', 1, '', 5, 10000), (4, 4001, '20240301', 1, '1', 5, 10000)")
        ' m_syohin puts each item code in a department (10 医薬品, 20 日用品), while m_item supplies the
        ' name the OTC report is expected to show.
        Exec(R, "INSERT INTO m_syohin (itmcode, itmname, itmbumon) VALUES ('4900001', '風邪薬', 10), ('4900002', '歯ブラシ', 20)")
        Exec(R, "INSERT INTO m_item (chain, D0010, D0020) VALUES (4, '4900001', '風邪薬Ａ'), (4, '4900002', '歯ブラシＢ')")
        Exec(R, "INSERT INTO d_tanpin (chain, userid, edate, plucd, d0010, d0020) VALUES " &
             "(4, 4001, '20240301', '4900001', 2, 1960), (4, 4002, '20240302', '4900001', 1, 980), (4, 4001, '20240302', '4900002', 3, 600)")
        ' The hourly test expects hour 99 to appear as 自動未収計上 and the other values as clock slots.
        Exec(R, "INSERT INTO d_jikan (chain, userid, edate, jikan, d0010, d0030) VALUES " &
             "(4, 4001, '20240301', 9, 5, 3000), (4, 4001, '20240301', 10, 2, 1200), (4, 4002, '20240302', 10, 1, 500), (4, 4002, '20240302', 99, 1, 700)")
    End Sub

    ''' <summary>
    ''' Sets the report globals as the print form would for 2024/03/01-2024/03/02, then builds the
    ''' report named by title and returns the builder's flag. With store and userid left at 0, the
    ''' tests expect columns for every store.
    ''' </summary>
    Private Shared Function Build(title As String, Optional store As Integer = 0, Optional userid As Integer = 0) As Boolean
        mod00MAIN.SYS_REPORT_TITLE = title
        mod00MAIN.SYS_REPORT_JOKEN_KUBUN = "集計期間"
        mod00MAIN.SYS_REPORT_JOKEN_FROM = "2024/03/01"
        mod00MAIN.SYS_REPORT_JOKEN_TO = "2024/03/02"
        mod00MAIN.SYS_REPORT_SDATE = "20240301"
        mod00MAIN.SYS_REPORT_EDATE = "20240302"
        mod00MAIN.SYS_REPORT_JOKEN_TENBAN = store
        mod00MAIN.SYS_REPORT_JOKEN_USERID = userid
        mod00MAIN.SYS_CSV_SAKUSEI = 0
        Return mod10レジ集計表.レジ集計表作成()
    End Function

    ''' <summary>
    ''' Joins each built row's cells with '|', one string per row.
    ''' </summary>
    Private Shared Function Rows() As List(Of String)
        Dim list As New List(Of String)
        For g As Integer = 0 To mod00MAIN.SYS_REPORT_GYOSU - 1
            Dim cells As New List(Of String)
            For k As Integer = 0 To mod00MAIN.SYS_REPORT_KOUSU - 1
                cells.Add(mod00MAIN.SYS_REPORT_GYOTB(0, g, k))
            Next
            list.Add(String.Join("|", cells))
        Next
        Return list
    End Function

    ''' <summary>
    ''' Cell k of row g, read with the first index of SYS_REPORT_GYOTB at 0.
    ''' </summary>
    Private Shared Function Col(g As Integer, k As Integer) As String
        Return mod00MAIN.SYS_REPORT_GYOTB(0, g, k)
    End Function

    ''' <summary>
    ''' Index of the first row whose column 1, trimmed, equals name, or -1 when none does. The tests
    ''' use -1 to assert that a row is absent.
    ''' </summary>
    Private Shared Function Row(name As String) As Integer
        For g As Integer = 0 To mod00MAIN.SYS_REPORT_GYOSU - 1
            If Col(g, 1) IsNot Nothing AndAlso Col(g, 1).Trim() = name Then Return g
        Next
        Return -1
    End Function

    ' Opens frm10 as frm01BACKFORM does (Load through the relay), without blocking.
    Private Shared Function OpenForm(title As String) As frm10レジ集計表印刷
        ' Set before the form exists, so the title is in place when Show runs the form's Load.
        mod00MAIN.SYS_REPORT_TITLE = title
        Dim frm As New frm10レジ集計表印刷
        frm.Show()
        ' Picks the PDF printer and the same two-day range that Build uses.
        frm.cmbPRINTER.SelectedIndex = frm.cmbPRINTER.Items.IndexOf("PDF")
        frm.dtpDATE1.Value = New Date(2024, 3, 1)
        frm.dtpDATE2.Value = New Date(2024, 3, 2)
        Return frm
    End Function

    <Fact>
    Public Sub StoreReportTotalsPerStoreAndForAllStores()
        Seed()
        Assert.True(Build("店舗会計レポート"))
        Dim g As Integer = Row("売上")
        ' Columns 2-7 hold pairs of count and amount: all stores 17 / 8,500, 本店 14 / 7,000, 駅前店 3
        ' / 1,500.
        Assert.Equal({"17", "8,500", "14", "7,000", "3", "1,500"}, Enumerable.Range(2, 6).Select(Function(k) Col(g, k)).ToArray())
        ' クレジット is m_torihiki code 2. It is expected only in columns 6 and 7 (駅前店), the store
        ' whose 2010 row has tensban 2.
        Assert.Equal({"3", "1,500"}, {Col(Row("クレジット"), 6), Col(Row("クレジット"), 7)})
        Assert.Contains("集計期間：2024/03/01～2024/03/02", mod00MAIN.SYS_REPORT_JOKEN)
    End Sub

    <Fact>
    Public Sub OneStoreReadsOnlyThatStoreInEveryReport()
        Seed()
        Assert.True(Build("店舗会計レポート", 2, 4002))
        ' With one store chosen there is a single store column, so column 4 is left Nothing.
        Assert.Equal("002 駅前店", mod00MAIN.SYS_REPORT_KOUTB(0, 2).KNAME)
        Assert.Equal({"3", "1,500", Nothing}, {Col(Row("売上"), 2), Col(Row("売上"), 3), Col(Row("売上"), 4)})
        Assert.True(Build("部門売上レポート", 1, 4001))
        Assert.Equal({"3", "900"}, {Col(Row("医薬品"), 2), Col(Row("医薬品"), 3)})
        ' 本店 alone: 3 + 2 + 5 = 10 and 900 + 400 + 10,000 = 11,300, with the doubled 調剤 row again
        ' counted once.
        Assert.Equal({"10", "11,300"}, {Col(Row("合計"), 2), Col(Row("合計"), 3)})
        Assert.True(Build("ＯＴＣ商品売上レポート", 2, 4002))
        ' Store 2 sold only 4900001 in range: 1 unit for 980.
        Assert.Equal({"1", "980"}, {Col(0, 2), Col(0, 3)})
        Assert.True(Build("時間帯売上レポート", 2, 4002))
        ' Store 2 has no hour-9 data, so its first row is the hour-10 slot: 1 and 500. This report
        ' has no code column, so count and amount sit in columns 1 and 2.
        Assert.Equal({"1", "500"}, {Col(0, 1), Col(0, 2)})
    End Sub

    <Fact>
    Public Sub DepartmentReportSumsGroupsAndTotals()
        Seed()
        Assert.True(Build("部門売上レポート"))
        ' 医薬品: 3 + 1 = 4 and 900 + 300 = 1,200 in total, then the 本店 and 駅前店 pairs.
        Assert.Equal({"4", "1,200", "3", "900", "1", "300"}, Enumerable.Range(2, 6).Select(Function(k) Col(Row("医薬品"), k)).ToArray())
        ' The line right after 調剤 is expected to be its 社保 line, labelled with a trailing
        ' full-width space.
        Assert.Equal("社保　", Col(Row("調剤") + 1, 1))
        ' 【ＯＴＣ合計】 adds the group-2 departments: 4 + 2 = 6 and 1,200 + 400 = 1,600.
        Assert.Equal({"6", "1,600"}, {Col(Row("【ＯＴＣ合計】"), 2), Col(Row("【ＯＴＣ合計】"), 3)})
        ' 6 + 5 = 11 and 1,600 + 10,000 = 11,600, taking the 調剤 pair once.
        Assert.Equal({"11", "11,600"}, {Col(Row("合計"), 2), Col(Row("合計"), 3)})
        ' The upload writes back the departments as read, not their per-insurance rows.
        Assert.True(mod92MYSQL.M_BUMON_UPLORD())
        ' Three m_bumon rows were seeded for chain 4, so 3 after the upload shows that nothing
        ' extra was written.
        Assert.Equal("3", Scalar(R, "SELECT COUNT(*) FROM m_bumon WHERE bmnchcd = 4").ToString())
    End Sub

    <Fact>
    Public Sub OtcReportOneRowPerItemWithItemMasterName()
        Seed()
        Assert.True(Build("ＯＴＣ商品売上レポート"))
        Assert.Equal(2, mod00MAIN.SYS_REPORT_GYOSU)
        ' Code, the m_item name with a leading space, then total 2 + 1 = 3 and 1,960 + 980 =
        ' 2,940, then one pair per store.
        Assert.Equal({"4900001", " 風邪薬Ａ", "3", "2,940", "2", "1,960", "1", "980"}, Enumerable.Range(0, 8).Select(Function(k) Col(0, k)).ToArray())
        ' Seventy more items: three pages down.
        Dim items = "WITH RECURSIVE n AS (SELECT 1 AS i UNION ALL SELECT i + 1 FROM n WHERE i < 70) "
        ' LPAD builds codes 4910001 to 4910070, all in department 10, so with the two seeded items
        ' there are 72 rows.
        Exec(R, "INSERT INTO m_syohin (itmcode, itmname, itmbumon) " & items & "SELECT CONCAT('491', LPAD(i, 4, '0')), CONCAT('品', i), 10 FROM n")
        Exec(R, "INSERT INTO d_tanpin (chain, userid, edate, plucd, d0010, d0020) " & items & "SELECT 4, 4001, '20240301', CONCAT('491', LPAD(i, 4, '0')), 1, i FROM n")
        ' Cleared first so the check below sees only what this build reports.
        ZALVITIA.ERROR_MESSAGE_DATA = ""
        Assert.True(Build("ＯＴＣ商品売上レポート"))
        Assert.Equal("", ZALVITIA.ERROR_MESSAGE_DATA)
        Assert.Equal({72, 3}, {mod00MAIN.SYS_REPORT_GYOSU, mod00MAIN.SYS_REPORT_YOKO_PAGESU})
    End Sub

    <Fact>
    Public Sub HourlyReportTotalsStartAgainOnEachRun()
        Seed()
        Assert.True(Build("時間帯売上レポート"))
        ' Built twice on purpose: the totals below must be those of one run, with nothing carried
        ' over from the first.
        Assert.True(Build("時間帯売上レポート"))
        ' Hour 10 is the last clock slot, so its label is open-ended, and hour 99 comes as 自動未収計上
        ' before 合計.
        Assert.Equal({"　 9時～10時", "　10時～", "　自動未収計上", "　合　計"}, Enumerable.Range(0, 4).Select(Function(g) Col(g, 0)).ToArray())
        ' 合計: 5 + 2 + 1 + 1 = 9 and 3,000 + 1,200 + 500 + 700 = 5,400; 本店 7 / 4,200; 駅前店 2 /
        ' 1,200.
        Assert.Equal({"9", "5,400", "7", "4,200", "2", "1,200"}, Enumerable.Range(1, 6).Select(Function(k) Col(3, k)).ToArray())
    End Sub

    <Fact>
    Public Sub HourReportWithoutAutomaticSlotsEndsOnAnOpenSlot()
        Seed()
        ' Once hour 99 is gone and an hour-15 row is added, 15 is the last clock slot, expected as
        ' 15時～ with no end.
        Exec(R, "DELETE FROM d_jikan WHERE chain = 4 AND jikan = 99")
        Exec(R, "INSERT INTO d_jikan (chain, userid, edate, jikan, d0010, d0030) VALUES (4, 4002, '20240302', 15, 2, 800)")
        Using frm = OpenForm("時間帯売上レポート")
            Preview(frm)
            Assert.Equal("", frm.lblERRMSG.Text)
            Assert.Equal({"　 9時～10時", "　10時～15時", "　15時～", "　合　計"}, Enumerable.Range(0, 4).Select(Function(g) Col(g, 0)).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub DepartmentWithoutSalesInTheRangeIsLeftOutAfterAnEarlierRun()
        Seed()
        Using frm = OpenForm("部門売上レポート")
            Preview(frm)
            ' Moving the start to 2024/03/02 leaves 調剤, whose rows are all on 03/01, without
            ' sales. Its 社保 line must not linger from the first preview.
            Assert.NotEqual(-1, Row("社保"))
            frm.dtpDATE1.Value = New Date(2024, 3, 2)
            Preview(frm)
            Assert.Equal(-1, Row("社保"))
        End Using
    End Sub

    <Fact>
    Public Sub StoreReportPrintedAfterItsPreviewLiesOnThePage()
        Seed()
        Using frm = OpenForm("店舗会計レポート")
            Preview(frm)
            ' One second back, so a PDF written within the same second still counts as newer.
            Dim started = Now.AddSeconds(-1)
            Assert.True(PrintWithOk(frm))
            ' -bbox output lists each word with its coordinates.
            Dim bbox = PrintedPdf(started, "-bbox")
            ' pdftotext leaves out what lies off the page: the page number is the rightmost text.
            Assert.Contains(">駅前店</word>", bbox)
            Assert.Contains(">Page</word>", bbox)
        End Using
    End Sub

    <Fact>
    Public Sub StoreReportAfterOtcReportStillBuilds()
        Seed()
        Assert.True(Build("ＯＴＣ商品売上レポート"))
        ' The OTC build leaves its globals behind, and the store report built on top of them must
        ' still give 17 for 売上.
        Assert.True(Build("店舗会計レポート"))
        Assert.Equal("17", Col(Row("売上"), 2))
    End Sub

    <Fact>
    Public Sub FormListsMonthsDownToTheFirstAndShowsNoDataMessage()
        Seed()
        Using frm = OpenForm("時間帯売上レポート")
            ' The test expects a single month entry, 2024年03月.
            Assert.Equal({"2024年03月"}, frm.cmbYYMM1.Items.Cast(Of String)().ToArray())
            ' No hourly rows fall between 03/05 and 03/02, nor between 03/05 and 03/01 below. Both
            ' preview and print must show the no-data message.
            frm.dtpDATE1.Value = New Date(2024, 3, 5)
            Click(frm, "btnPREVIEW_Click")
            Assert.Equal("印刷データがありません。", frm.lblERRMSG.Text)
            frm.dtpDATE2.Value = New Date(2024, 3, 1)
            Click(frm, "btnPRINT_Click")
            Assert.Equal("印刷データがありません。", frm.lblERRMSG.Text)
        End Using
    End Sub

    ''' <summary>CSV出力 as the button does, the save dialog answered with a temporary file; returns its lines.</summary>
    Private Shared Function ExportCsv(title As String) As String()
        ' A fresh name per call, so an earlier file is never read by mistake.
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "regi_" & Guid.NewGuid().ToString("N") & ".csv")
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Using frm = OpenForm(title)
            ' Ticks every 300 ms, including inside the modal loops that the CSV button opens.
            Dim t As New System.Windows.Forms.Timer With {.Interval = 300}
            AddHandler t.Tick, Sub()
                                   ' ToArray takes a copy first because closing a form changes
                                   ' Application.OpenForms during the loop.
                                   For Each f As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form)().Where(AddressOf Shown).ToArray()
                                       ' owner is a private field of the WinForms implementation
                                       ' in use; a save dialog's form holds its SaveFileDialog
                                       ' there.
                                       Dim owner = f.GetType().GetField("owner", flags)
                                       If TypeOf f Is frm91確認 Then
                                           f.Close()
                                       ElseIf owner IsNot Nothing AndAlso TypeOf owner.GetValue(f) Is System.Windows.Forms.SaveFileDialog Then
                                           Dim dlg = owner.GetValue(f)
                                           ' Types the path into the dialog's own name box and
                                           ' presses its save button, as a user would.
                                           CType(GetType(System.Windows.Forms.FileDialog).GetField("fileNameComboBox", flags).GetValue(dlg), System.Windows.Forms.Control).Text = path
                                           CType(GetType(System.Windows.Forms.FileDialog).GetField("openSaveButton", flags).GetValue(dlg), System.Windows.Forms.Button).PerformClick()
                                       End If
                                   Next
                               End Sub
            t.Start()
            Click(frm, "btnCSVFILE_Click")
            ' Click returns only after the button handler has finished, so the timer stops once
            ' the export is done.
            t.Stop()
        End Using
        Dim lines = IO.File.ReadAllLines(path, Text.Encoding.GetEncoding("shift_jis"))
        IO.File.Delete(path)
        Return lines
    End Function

    <Fact>
    Public Sub CsvExportWritesShiftJisLines()
        Seed()
        ' Eight stores, more than a printed page holds side by side, and a seven-digit amount.
        For s As Integer = 3 To 8
            ' Stores 3 to 8, with user ids 4003 to 4008 and names 店3 to 店8.
            Exec(R, "INSERT INTO m_tenp (chain, D0010, D0020, D0030, D0040) VALUES (4, @p0, @p1, @p1, @p2)", s, "店" & s, 4000 + s)
        Next
        ' Store 8's 1,234,567 raises the 医薬品 total to 4 + 1 = 5 and 1,200 + 1,234,567 = 1,235,767,
        ' written without separators.
        Exec(R, "INSERT INTO d_bumon (chain, userid, edate, bumon, d0010, d0020, d0040) VALUES (4, 4008, '20240301', 10, '', 1, 1234567)")
        Exec(R, "INSERT INTO d_jikan (chain, userid, edate, jikan, d0010, d0030) VALUES (4, 4008, '20240301', 9, 1, 100)")
        Dim lines = ExportCsv("部門売上レポート")
        Assert.Equal("部門売上レポート", lines(0))
        ' The fourth line holds the headings: code, name, then a two-column pair for the total and
        ' for each of the eight stores.
        Assert.Equal("ｺｰﾄﾞ,部門名,   全店合計,,001 本店,,002 駅前店,,003 店3,,004 店4,,005 店5,,006 店6,,007 店7,,008 店8,,", lines(3))
        Assert.Contains(lines, Function(l) l.StartsWith("10,医薬品,5,1235767,3,900,1,300,") AndAlso l.EndsWith(",1,1234567,"))
        lines = ExportCsv("時間帯売上レポート")
        Assert.EndsWith(",008 店8,,", lines(3))
        ' Hour 9: 本店 5 / 3,000 plus 店8 1 / 100 gives 6 / 3,100.
        Assert.Contains(lines, Function(l) l.StartsWith("　 9時～10時,6,3100,5,3000,") AndAlso l.EndsWith(",1,100,"))
    End Sub

End Class
