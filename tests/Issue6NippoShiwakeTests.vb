''' <summary>
''' Issue 6: 日報・仕訳. Chain 6, register user ids 6001-6003: store 1 (D0040 6001) has reports on
''' 2025/11/10, 2025/11/20 and 2025/12/05, store 2 (D0040 16002, so user id 6002) on 2025/12/14,
''' store 3 (6003) none.
''' </summary>
Public Class Issue6NippoShiwakeTests

    Private Const Chain As Integer = 6

    Public Sub New()
        UseChain(Chain)
        ' Row 7 sizes frm01BACKFORM; row 71 names the printer of frm59.
        Exec("zalvitia_regi", "UPDATE m_sysf SET D0040 = @p0, D0050 = @p1, D0060 = @p2, D0070 = @p3 WHERE chain = @p4 AND D0010 = 7", "CENTER", "NONE", "1366", "768", Chain)
        Exec("zalvitia_regi", "UPDATE m_sysf SET D0040 = @p0 WHERE chain = @p1 AND D0010 = 71", "PDF", Chain)
        Exec("zalvitia_regi", "INSERT INTO m_tenp (chain, D0010, D0020, D0040) VALUES (@p0, 1, @p1, 6001), (@p0, 2, @p2, 16002), (@p0, 3, @p3, 6003)", Chain, "本店", "駅前店", "新店")
        Exec("zalvitia_regi", "DELETE FROM d_nipo WHERE chain = @p0 AND userid BETWEEN 6000 AND 6999", Chain)
        Nipo(6001, "20251110", 1, 1, "現金売上", "OTC医薬品", 1000, 100, "現金", "", "売上", "OTC", "", 10)
        Nipo(6001, "20251110", 1, 2, "現金売上", "日用品", 540, 40, "現金", "", "売上", "雑貨", "", 8)
        Nipo(6001, "20251110", 9, 7, "現金在高", "売掛", 300, 0, "売掛金", "", "売上", "", "施設A", 0)
        Nipo(6001, "20251110", 50, 1, "仕入", "医薬品", 2000, 200, "仕入高", "", "現金", "", "卸A", 10)
        Nipo(6001, "20251120", 1, 1, "現金売上", "OTC医薬品", 800, 80, "現金", "", "売上", "OTC", "", 10)
        Nipo(6001, "20251205", 1, 1, "現金売上", "OTC医薬品", 1200, 120, "現金", "", "売上", "OTC", "", 10)
        Nipo(6002, "20251214", 1, 1, "現金売上", "OTC医薬品", 700, 70, "現金", "500", "売上高", "OTC", "OTC売上", 10)
        Nipo(6002, "20251214", 1, 2, "現金売上", "日用品", -100, -10, "現金", "500", "売上高", "雑貨", "返品", 10)
        ZALVITIA.mod70MPOSMST.M_SYSF_GETALL()
        ZALVITIA.mod70MPOSMST.M_TENP_GETALL()
        ZALVITIA.mod00MAIN.SYS_EDATE = Now.ToString("yyyyMMdd")
    End Sub

    ''' <summary>One D_NIPO row; D0015 and D0020 take the same category, a rate of 0 leaves the tax kinds blank.</summary>
    Private Sub Nipo(userid As Integer, day As String, kubun As Integer, d0030 As Integer, d0070 As String, d0080 As String,
                     amount As Integer, tax As Integer, d0105 As String, d0120 As String, d0125 As String, d0135 As String, d0150 As String, rate As Integer)
        Dim kind As String = If(rate = 0, "", "1")
        Exec("zalvitia_regi", "INSERT INTO d_nipo (chain, userid, D0010, D0015, D0020, D0030, D0070, D0080, D0090, D0095, D0105, D0120, D0125, D0135, D0150, D0180, D0185, D0190, D0195) " &
             "VALUES (@p0, @p1, @p2, @p3, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13, @p14, @p15, @p14, @p15)",
             Chain, userid, day, kubun, d0030, d0070, d0080, amount, tax, d0105, d0120, d0125, d0135, d0150, kind, rate)
    End Sub

    Private Shared Function Invoke(target As Object, name As String, ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).Invoke(target, args)
    End Function

    Private Shared Function Field(target As Object, name As String) As Object
        Return target.GetType().GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(target)
    End Function

    ''' <summary>Runs act on the first shown form of type T, from a timer that ticks inside the modal loop that shows it.</summary>
    Private Shared Sub WhenShown(Of T As Windows.Forms.Form)(act As Action(Of T))
        Dim tm As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler tm.Tick, Sub()
                                Dim found As T = Windows.Forms.Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
                                If found Is Nothing Then Return
                                tm.Stop()
                                tm.Dispose()
                                act(found)
                            End Sub
        tm.Start()
    End Sub

    ''' <summary>frm45 with its Load run and the store of combo index store chosen.</summary>
    Private Shared Function OpenNippo(store As Integer) As ZALVITIA.frm45日報
        Dim frm As New ZALVITIA.frm45日報
        Invoke(frm, "frm10NIPPO_Load", frm, EventArgs.Empty)
        frm.cmbTENPO.SelectedIndex = store
        Return frm
    End Function

    ''' <summary>The print rows that frm45 hands to frm59, one string per row, columns joined by "|".</summary>
    Private Shared Function PrintRows() As String()
        Return Enumerable.Range(0, ZALVITIA.mod00MAIN.SYS_PRINT_GYOSU).Select(
            Function(r) ZALVITIA.mod00MAIN.SYS_PRINT_SEIGYO(r) & ":" & String.Join("|", Enumerable.Range(0, 6).Select(Function(c) ZALVITIA.mod00MAIN.SYS_PRINT_GYOTB(r, c)))).ToArray()
    End Function

    <Fact>
    Public Sub DailyReportListsLatestDayAndMonthlyReportSumsTheMonth()
        Dim frm = OpenNippo(0)
        Assert.Equal("2025/12/05", frm.lblDATE.Text)
        Assert.Equal({"2025年12月", "2025年11月"}, frm.cmbNENGETSU.Items.Cast(Of String)().ToArray())
        Assert.Equal({"H:現金入出金|項　　目||金　額|消費税|摘　　要",
                      "H:現金売上|OTC医薬品||1,200|120|",
                      "SL:|【現金売上　合計】||1,200|120|",
                      "H:|||||"}, PrintRows())

        frm.radTSUKIKEI.Checked = True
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
        WhenShown(Of ZALVITIA.frm48日報_カレンダ)(
            Sub(cal)
                Invoke(cal, "btnBACK_Click", cal, EventArgs.Empty)
                Dim days = DirectCast(Field(cal, "strDATE"), String())
                Dim marks = DirectCast(Field(cal, "picKAKU"), Windows.Forms.PictureBox())
                For i As Integer = 0 To 41
                    If marks(i).Visible Then marked.Add(days(i))
                Next
                Invoke(cal, "lblDATE_Click", DirectCast(Field(cal, "lblDATE"), Windows.Forms.Label())(Array.IndexOf(days, "20251120")), EventArgs.Empty)
            End Sub)
        Invoke(frm, "btnHENKOU_Click", frm, EventArgs.Empty)

        Assert.Equal({"20251110", "20251120"}, marked.ToArray())
        Assert.Equal("2025/11/20", frm.lblDATE.Text)
        Assert.Equal("店舗：1 本店　　　営業日：2025/11/20", ZALVITIA.mod00MAIN.SYS_PRINT_JOKEN)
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
        Assert.Equal({"20251214"}, marked.ToArray())
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub StoreWithoutReportsShowsNoDateAndTheCalendarIsRefused()
        Dim frm = OpenNippo(2)
        Assert.Equal("", frm.lblDATE.Text)
        Invoke(frm, "btnHENKOU_Click", frm, EventArgs.Empty)
        Assert.Equal("表示するデータがありません。", frm.lblERRMSG.Text)
        frm.Dispose()
    End Sub

End Class
