Imports System.Reflection
Imports System.Windows.Forms
Imports ZALVITIA

''' <summary>
''' 基礎情報設定 (1): 基本設定, 担当者 (and its barcode stickers), 部門 and 集計区分, 商品分類 and
''' ＯＴＣ商品 (and its import), through the forms' own handlers, the relay and MariaDB, in chain 7.
''' </summary>
Public Class MasterSettingsTests

    ''' <summary>
    ''' Every query and the UseChain call in the constructor use this chain.
    ''' </summary>
    Private Const Chain As Integer = 7

    ''' <summary>
    ''' xUnit builds a new instance for each test, so UseChain runs before every test.
    ''' </summary>
    Public Sub New()
        UseChain(Chain)
    End Sub

    ' --- helpers --------------------------------------------------------------------------------

    ''' <summary>Shows a form (so its Load runs) without blocking.</summary>
    Private Shared Function Open(Of T As {Form, New})() As T
        ' Show raises Load before it returns, and DoEvents then handles the messages queued while
        ' the form opened.
        Dim f As New T
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' Runs action while a timer answers the modal dialogs it opens: onDialog gets each open form
    ''' other than the relay forms and returns True when it has dealt with it; the confirmations
    ''' frm92 / frm91 are answered "yes" otherwise.
    ''' </summary>
    Private Shared Sub WithDialogs(action As Action, Optional onDialog As Func(Of Form, Boolean) = Nothing)
        ' Clicking a dialog can start a nested modal loop in which this timer ticks again; busy
        ' makes those ticks return at once until the outer pass has finished.
        Dim busy As Boolean = False
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick,
            Sub()
                If busy Then Exit Sub
                busy = True
                Try
                    ' The list is copied because answering a dialog closes forms and changes
                    ' OpenForms.
                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                        If Not Shown(f) OrElse TypeOf f Is frm09OnRegiDB OrElse TypeOf f Is frm01BACKFORM Then Continue For
                        ' When onDialog returns False, the form falls through to the default yes
                        ' answer.
                        If onDialog IsNot Nothing AndAlso onDialog(f) Then Continue For
                        ' Forms other than the two confirmations are left alone when onDialog does
                        ' not handle them.
                        If TypeOf f Is frm92選択 OrElse TypeOf f Is frm91確認 Then Click(f, "btnYES_Click")
                    Next
                Finally
                    busy = False
                End Try
            End Sub
        t.Start()
        Try
            action()
        Finally
            ' The timer is stopped in Finally so that it does not answer dialogs opened by later
            ' code in the test.
            t.Stop()
        End Try
    End Sub

    ''' <summary>Renders a print document to preview pages and returns how many there were.</summary>
    Private Shared Function PageCount(doc As Drawing.Printing.PrintDocument) As Integer
        Dim preview As New Drawing.Printing.PreviewPrintController
        ' PreviewPrintController renders into memory instead of sending output to a printer.
        doc.PrintController = preview
        doc.Print()
        ' GetPreviewPageInfo has one entry for each page rendered by the Print call.
        Return preview.GetPreviewPageInfo().Length
    End Function

    Private Shared Function Regi(sql As String, ParamArray values() As Object) As Object
        ' values are bound by position as @p0, @p1 and so on, as the queries in this class use
        ' them.
        Return Scalar("zalvitia_regi", sql, values)
    End Function

    Private Shared Function Stamp(column As String) As String
        ' column is joined into the SQL text and is only given fixed column names here; the tests
        ' expect the stamp to be non-empty after each save.
        Return CStr(Regi("SELECT " & column & " FROM m_mstupd WHERE updchcd = @p0", Chain))
    End Function

    ' --- 基本設定 -------------------------------------------------------------------------------

    <Fact>
    Public Sub BasicSettingsSaveReportOptionsAndAccountingLink()
        Exec("zalvitia_regi", "UPDATE m_sysf SET D0040 = '1' WHERE chain = @p0 AND D0010 = 139", Chain)
        ' The settings table is reloaded after the update and before Open, so the form loads with
        ' the changed row.
        mod70MPOSMST.M_SYSF_GETALL()
        Dim f = Open(Of frm70MNT_KIHON)()
        Assert.True(f.chkREPO1.Checked = False)
        f.chkREPO9.Checked = True
        f.cmbSIWAKE.Text = mod47日報_仕訳.KAIKEI_MF
        Click(f, "btnUPDATE_Click")
        Assert.Equal("1", Regi("SELECT D0040 FROM m_sysf WHERE chain = @p0 AND D0010 = 149", Chain))
        Assert.Equal("1", Regi("SELECT D0040 FROM m_sysf WHERE chain = @p0 AND D0010 = 139", Chain))
        Assert.Equal(mod47日報_仕訳.KAIKEI_MF, Regi("SELECT D0040 FROM m_sysf WHERE chain = @p0 AND D0010 = 113", Chain))
        Assert.NotEqual("", Stamp("updsysf"))
    End Sub

    ' --- 担当者 ---------------------------------------------------------------------------------

    <Fact>
    Public Sub StaffAddShowChangeDelete()
        Dim f = Open(Of frm71MNT_担当)()
        f.txtCODE.Text = "12"
        ' Code 12 is not registered, so display switches to new-entry mode and shows Panel1.
        Click(f, "btnHYOJI_Click")
        Assert.Equal("新規登録", f.lblUPDKBN.Text)
        Assert.True(f.Panel1.Visible)
        f.txtNAME.Text = "薬局太郎"
        f.txtPSWD.Text = "1234"
        f.txtKENGEN.Text = "2"
        f.dtpBDAY.Value = New Date(1980, 5, 6)
        Click(f, "btnUPDATE_Click")
        Assert.Equal("薬局太郎", Regi("SELECT D0020 FROM m_tant WHERE chain = @p0 AND D0010 = 12", Chain))
        Assert.NotEqual("", Stamp("updtant"))
        Assert.Equal(1, f.lvwICHIRAN.Items.Count)
        Assert.True(f.btnBCLIST.Visible)

        ' a click on the listed staff
        Dim b = f.lvwICHIRAN.Items(0).Bounds
        ' The point is 5 px inside the row's left edge and at half its height, so it falls on item
        ' 0 when the handler hits-tests it.
        Invoke(f, "lvwTANTOU_MouseDown", f.lvwICHIRAN, New MouseEventArgs(MouseButtons.Left, 1, b.X + 5, b.Y + b.Height \ 2, 0))
        Assert.Equal("変更", f.lblUPDKBN.Text)
        Assert.True(f.Panel1.Visible And f.btnDELETE.Visible)
        Assert.Equal("2", f.txtKENGEN.Text)
        Assert.Equal(New Date(1980, 5, 6), f.dtpBDAY.Value.Date)
        f.txtNAME.Text = "薬局次郎"
        Click(f, "btnUPDATE_Click")
        Assert.Equal("薬局次郎", Regi("SELECT D0020 FROM m_tant WHERE chain = @p0 AND D0010 = 12", Chain))
        ' The birthday is stored as yyyy/MM/dd text.
        Assert.Equal("1980/05/06", Regi("SELECT D0080 FROM m_tant WHERE chain = @p0 AND D0010 = 12", Chain))

        ' the code and Enter
        f.txtCODE.Text = "12"
        ' Chr(13) is Enter, and it opens the record just as the display button does.
        Invoke(f, "txtCODE_KeyPress", f.txtCODE, New KeyPressEventArgs(Chr(13)))
        Assert.True(f.btnDELETE.Visible)
        ' The delete confirmation is answered yes by WithDialogs' default.
        WithDialogs(Sub() Click(f, "btnDELETE_Click"))
        ' COUNT(*) comes back as a 64-bit value, so it is converted with CLng before being
        ' compared with 0L.
        Assert.Equal(0L, CLng(Regi("SELECT COUNT(*) FROM m_tant WHERE chain = @p0", Chain)))
        f.Close()
    End Sub

    <Fact>
    Public Sub StaffChecksRefuseBadCodeAndLevel()
        Dim f = Open(Of frm71MNT_担当)()
        ' An eight-digit code is refused before any entry opens.
        f.txtCODE.Text = "99999999"
        Click(f, "btnHYOJI_Click")
        Assert.Equal("99999999 は登録できません。", f.lblERRMSG.Text)
        f.txtCODE.Text = "13"
        Click(f, "btnHYOJI_Click")
        f.txtNAME.Text = "薬局花子"
        ' Level 5 is refused on update, and the count below shows nothing was written.
        f.txtKENGEN.Text = "5"
        Click(f, "btnUPDATE_Click")
        Assert.Equal("操作権限区分が不正です。", f.lblERRMSG.Text)
        Assert.Equal(0L, CLng(Regi("SELECT COUNT(*) FROM m_tant WHERE chain = @p0", Chain)))
        f.Close()
    End Sub

    <Fact>
    Public Sub StaffListPrintsThroughFrm59()
        ' The second name contains a comma, which the CSV check at the end relies on.
        Exec("zalvitia_regi", "INSERT INTO m_tant (chain, D0010, D0020, D0040, D0050, D0060) VALUES (@p0, 1, '甲', '1', '2020/01/01', '2099/12/31'), (@p0, 2, '乙,二', '3', '2020/01/01', '2099/12/31')", Chain)
        Dim f = Open(Of frm71MNT_担当)()
        Dim pages As Integer = 0
        Dim csv As String = IO.Path.Combine(IO.Path.GetTempPath(), "staff_list.csv")
        ' A leftover file from an earlier run is removed first; File.Delete does not throw when
        ' the file is missing.
        IO.File.Delete(csv)
        ' The list is previewed, then written to CSV from the same screen.
        WithDialogs(Sub() Click(f, "btnPRINT_Click"),
                    Function(d)
                        ' AnswerFileDialog returns False for anything that is not the save dialog,
                        ' so confirmations still get the default yes.
                        If TypeOf d IsNot frm59帳票印刷 Then Return AnswerFileDialog(d, csv)
                        ' The print form stays open across several ticks; only the first sighting
                        ' counts pages and queues the CSV step.
                        If pages = 0 Then
                            pages = PageCount(CType(d, frm59帳票印刷).PrintDocument1)
                            ' BeginInvoke runs the CSV click after this tick returns, when busy is
                            ' False again, so the save dialog it opens can be answered by later
                            ' ticks.
                            d.BeginInvoke(Sub()
                                              Click(d, "btnCSVFILE_Click")
                                              d.Close()
                                          End Sub)
                        End If
                        ' Returning True keeps the default from clicking yes on the print form.
                        Return True
                    End Function)
        Assert.Equal("担当者マスタ一覧", mod00MAIN.SYS_PRINT_TITLE)
        Assert.Equal(2, mod00MAIN.SYS_PRINT_GYOSU)
        ' The row index is zero-based, so (1, 1) is the second staff's name column.
        Assert.Equal("乙,二", mod00MAIN.SYS_PRINT_GYOTB(1, 1))
        Assert.Equal(1, pages)
        ' A name with a comma stays one field.
        Dim lines = IO.File.ReadAllLines(csv, Text.Encoding.GetEncoding("shift_jis"))
        ' One header line plus the two staff rows gives three lines.
        Assert.Equal(3, lines.Length)
        ' The comma in the name makes it a quoted field after code 2.
        Assert.StartsWith("2,""乙,二"",", lines(2))
        f.Close()
    End Sub

    <Fact>
    Public Sub BarcodeStickersPrintOneSheetPer24Staff()
        Exec("zalvitia_regi", "UPDATE m_sysf SET D0050 = '20' WHERE chain = @p0 AND D0010 = 132", Chain)
        For i As Integer = 1 To 25
            ' Staff 1 to 25 are added, plus code 999; the count asserted later is 25, so 999 is
            ' not among the stickers.
            Exec("zalvitia_regi", "INSERT INTO m_tant (chain, D0010, D0020) VALUES (@p0, @p1, @p2)", Chain, i, "担当" & i)
        Next
        Exec("zalvitia_regi", "INSERT INTO m_tant (chain, D0010, D0020) VALUES (@p0, 999, '履歴')", Chain)
        mod70MPOSMST.M_SYSF_GETALL()
        Dim f = Open(Of frm71MNT_担当)()
        Dim pages As Integer = 0
        Dim kensu As String = ""
        Dim dialog As Boolean = False
        Dim started = Now.AddSeconds(-1)
        WithDialogs(Sub() Click(f, "btnBCLIST_Click"),
                    Function(d)
                        ' Returning False for other forms leaves confirmations to the default yes.
                        If TypeOf d IsNot frm83バーコードシール Then Return False
                        Dim seal = CType(d, frm83バーコードシール)
                        kensu = seal.lblKENSU.Text
                        ' The private LOGIN_BARCODE is reached by reflection; the expected value
                        ' is 20, then 12 zero-padded, then EAN-13 check digit 1 (odd digits 2+1=3,
                        ' even digits 2×3=6, total 9, 10−9=1).
                        Assert.Equal("2000000000121", seal.GetType().GetMethod("LOGIN_BARCODE", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(seal, {12}))
                        pages = PageCount(seal.PrintDocument1)
                        ' 印刷 (it closes the form)
                        dialog = PrintWithOk(seal)
                        Return True
                    End Function)
        Assert.Equal("ログイン", mod00MAIN.frm83バーコードシール_KUBUN)
        ' 25 stickers at 24 per sheet need 2 pages, which both the label and the rendered page
        ' count show.
        Assert.Equal("25 枚  (2 ページ)", kensu)
        Assert.Equal(2, pages)
        Assert.True(dialog)
        Dim text = PrintedPdf(started, "-layout")
        Assert.Contains("担当1", text)
        ' The first and last staff names must both appear in the printed PDF text.
        Assert.Contains("担当25", text)
        f.Close()
    End Sub

    ' --- 部門 and 集計区分 ----------------------------------------------------------------------

    <Fact>
    Public Sub DepartmentAddChangeDeleteAndPrint()
        Dim f = Open(Of frm72MNT_部門)()
        ' Among other things, the department screen is expected to show the summary-category
        ' button.
        Assert.True(f.btnSYUKEI.Visible)
        f.txtCODE.Text = "20"
        Click(f, "btnHYOJI_Click")
        Assert.Equal("新規登録", f.lblUPDKBN.Text)
        f.txtNAME.Text = "雑貨"
        ' Index 1 of the group list is saved as 2 in D0020, as the assert below checks.
        f.cmbBGRP.SelectedIndex = 1
        f.txtZEIKUBUN.Text = "0"
        f.cmbZEIRITSU.Text = "10"
        f.txtKINOU01.Text = "0"
        f.txtKINOU02.Text = "1"
        Click(f, "btnUPDATE_Click")
        Assert.Equal(2, CInt(Regi("SELECT D0020 FROM m_bumn WHERE chain = @p0 AND D0010 = 20", Chain)))
        Assert.NotEqual("", Stamp("updbumn"))

        f.txtCODE.Text = "20"
        Click(f, "btnHYOJI_Click")
        Assert.Equal("変更", f.lblUPDKBN.Text)
        f.txtNAME.Text = "日用雑貨"
        Click(f, "btnUPDATE_Click")
        Assert.Equal("日用雑貨", Regi("SELECT D0030 FROM m_bumn WHERE chain = @p0 AND D0010 = 20", Chain))

        Dim pages As Integer = 0
        ' PerformClick raises the button's Click event as a user's click would.
        WithDialogs(Sub() f.btnPRINT.PerformClick(),
                    Function(d)
                        If TypeOf d IsNot frm59帳票印刷 Then Return False
                        pages = PageCount(CType(d, frm59帳票印刷).PrintDocument1)
                        d.Close()
                        Return True
                    End Function)
        Assert.Equal("部門マスタ一覧", mod00MAIN.SYS_PRINT_TITLE)
        ' Row 0, column 1 holds the changed name.
        Assert.Equal("日用雑貨", mod00MAIN.SYS_PRINT_GYOTB(0, 1))
        Assert.Equal(1, pages)

        f.txtCODE.Text = "20"
        Click(f, "btnHYOJI_Click")
        ' The delete confirmation is answered yes by default, and afterwards no department is
        ' left.
        WithDialogs(Sub() Click(f, "btnDELETE_Click"))
        Assert.Equal(0L, CLng(Regi("SELECT COUNT(*) FROM m_bumn WHERE chain = @p0", Chain)))
        f.Close()
    End Sub

    <Fact>
    Public Sub DepartmentChecksRefuseFixedCodesAndKeepLowCodes()
        ' Only 3 and 991 are seeded; 999 is refused below without any row, by its code alone.
        Exec("zalvitia_regi", "INSERT INTO m_bumn (chain, D0010, D0020, D0030) VALUES (@p0, 3, 1, '調剤'), (@p0, 991, 1, '調剤売掛')", Chain)
        Dim f = Open(Of frm72MNT_部門)()
        f.txtCODE.Text = "991"
        Click(f, "btnHYOJI_Click")
        Assert.Equal("調剤売掛は変更・削除できません。", f.lblERRMSG.Text)
        f.txtCODE.Text = "999"
        Click(f, "btnHYOJI_Click")
        Assert.Equal("調剤入金は変更・削除できません。", f.lblERRMSG.Text)
        f.txtCODE.Text = "3"
        Click(f, "btnHYOJI_Click")
        Assert.Equal("変更", f.lblUPDKBN.Text)
        ' Code 3 opens for change but without the delete button.
        Assert.False(f.btnDELETE.Visible)
        ' 991 clicked in the list while 3 is being edited: F12 writes nothing onto 調剤売掛
        f.cmbBGRP.SelectedIndex = 1 : f.txtZEIKUBUN.Text = "0" : f.cmbZEIRITSU.Text = "10" : f.txtKINOU01.Text = "0" : f.txtKINOU02.Text = "0"
        ' FindIndex on M_BUMN_TB gives the list row of 991, which relies on the list showing the
        ' rows in that table's order.
        f.lvwICHIRAN.Items(Array.FindIndex(M_BUMN_TB, Function(b) b.D0010 = 991)).Selected = True
        Click(f, "lvwICHIRAN_Click")
        Assert.Equal("調剤売掛は変更・削除できません。", f.lblERRMSG.Text)
        ' F12 goes through the form's KeyDown handler, and the assert checks that row 991 kept its
        ' name.
        Invoke(f, "frm72MNT_部門_KeyDown", f, New KeyEventArgs(Keys.F12))
        Assert.Equal("調剤売掛", Regi("SELECT D0030 FROM m_bumn WHERE chain = @p0 AND D0010 = 991", Chain))
        f.txtCODE.Text = "3"
        Click(f, "btnHYOJI_Click")
        f.txtZEIKUBUN.Text = "5"
        ' Tax class 5 is refused on update.
        Click(f, "btnUPDATE_Click")
        Assert.Equal("税区分が不正です。", f.lblERRMSG.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub SummaryCategoryAddChangeDelete()
        Dim f = Open(Of frm72MNT_部門集計区分)()
        f.txtCODE.Text = "5"
        Click(f, "btnHYOJI_Click")
        f.txtNAME.Text = "化粧品"
        Click(f, "btnUPDATE_Click")
        Assert.Equal("化粧品", Regi("SELECT D0020 FROM m_bskb WHERE chain = @p0 AND D0010 = 5", Chain))
        ' The summary categories set the same updbumn stamp as departments.
        Assert.NotEqual("", Stamp("updbumn"))
        f.txtCODE.Text = "5"
        Click(f, "btnHYOJI_Click")
        Assert.Equal("変更", f.lblUPDKBN.Text)
        f.txtNAME.Text = "化粧品・香水"
        Click(f, "btnUPDATE_Click")
        Assert.Equal("化粧品・香水", Regi("SELECT D0020 FROM m_bskb WHERE chain = @p0 AND D0010 = 5", Chain))
        f.txtCODE.Text = "5"
        Click(f, "btnHYOJI_Click")
        WithDialogs(Sub() Click(f, "btnDELETE_Click"))
        Assert.Equal(0L, CLng(Regi("SELECT COUNT(*) FROM m_bskb WHERE chain = @p0", Chain)))
        f.Close()
    End Sub

    ' --- 商品分類 -------------------------------------------------------------------------------

    <Fact>
    Public Sub CategoryThreeLevelsAddChangeDeleteAndPrint()
        Dim f = Open(Of frm72MNT_分類)()
        ' The import buttons stay hidden unless the settings row set in
        ' CategoryImportButtonsOnlyInTestMode says otherwise.
        Assert.False(f.btnIMPORT1.Visible)
        f.txtCODE.Text = "1"
        Click(f, "btnHYOJI_Click")
        f.txtNAME.Text = "かぜ薬"
        Click(f, "btnUPDATE_Click")
        Assert.Equal("かぜ薬", Regi("SELECT D0020 FROM m_brui WHERE chain = @p0 AND D0010 = 1", Chain))
        Assert.NotEqual("", Stamp("updbrui"))

        f.txtCODE.Text = "1"
        Click(f, "btnHYOJI_Click")
        Click(f, "btnCHUADD_Click")
        f.txtCHUCODE.Text = "10"
        f.txtCHUNAME.Text = "総合かぜ薬"
        Click(f, "btnCHUUPD_Click")
        Assert.Equal("総合かぜ薬", Regi("SELECT D0030 FROM m_bru2 WHERE chain = @p0 AND D0010 = 1 AND D0020 = 10", Chain))
        ' The stamp is cleared here so the next assert proves that the middle-level change sets it
        ' again.
        Exec("zalvitia_regi", "UPDATE m_mstupd SET updbrui = '' WHERE updchcd = @p0", Chain)
        f.lvwCHUBUN.Items(0).Selected = True
        Click(f, "lvwCHUBUN_Click")
        f.txtCHUNAME.Text = "総合感冒薬"
        Click(f, "btnCHUUPD_Click")
        Assert.Equal("総合感冒薬", Regi("SELECT D0030 FROM m_bru2 WHERE chain = @p0 AND D0010 = 1 AND D0020 = 10", Chain))
        Assert.NotEqual("", Stamp("updbrui"))

        ' The middle row must be selected before a detail row can be added under it.
        f.lvwCHUBUN.Items(0).Selected = True
        Click(f, "lvwCHUBUN_Click")
        Click(f, "btnSAIADD_Click")
        f.txtSAICODE.Text = "100"
        f.txtSAINAME.Text = "錠剤"
        Click(f, "btnSAIUPD_Click")
        Assert.Equal("錠剤", Regi("SELECT D0040 FROM m_bru3 WHERE chain = @p0 AND D0010 = 1 AND D0020 = 10 AND D0030 = 100", Chain))
        f.lvwSAIBUN.Items(0).Selected = True
        Click(f, "lvwSAIBUN_Click")
        WithDialogs(Sub() Click(f, "btnSAIDEL_Click"))
        Assert.Equal(0L, CLng(Regi("SELECT COUNT(*) FROM m_bru3 WHERE chain = @p0", Chain)))
        ' The detail row is deleted first, then the middle row, and each count drops to zero.
        WithDialogs(Sub() Click(f, "btnCHUDEL_Click"))
        Assert.Equal(0L, CLng(Regi("SELECT COUNT(*) FROM m_bru2 WHERE chain = @p0", Chain)))
        Click(f, "btnCANCEL_Click")

        Dim rows As Integer = 0
        Dim pages As Integer = 0
        WithDialogs(Sub() Click(f, "btnPRINT_Click"),
                    Function(d)
                        If TypeOf d IsNot frm59帳票印刷 Then Return False
                        rows = mod00MAIN.SYS_PRINT_GYOSU
                        pages = PageCount(CType(d, frm59帳票印刷).PrintDocument1)
                        d.Close()
                        Return True
                    End Function)
        ' After those deletes only the top category remains, so one row is printed on one page.
        Assert.Equal(1, rows)
        Assert.Equal(1, pages)

        f.txtCODE.Text = "1"
        Click(f, "btnHYOJI_Click")
        WithDialogs(Sub() Click(f, "btnDELETE_Click"))
        Assert.Equal(0L, CLng(Regi("SELECT COUNT(*) FROM m_brui WHERE chain = @p0", Chain)))
        f.Close()
    End Sub

    <Fact>
    Public Sub CategoryListsFollowADeleteAndCancelOnAnEmptyListIsHarmless()
        Dim f = Open(Of frm72MNT_分類)()
        f.txtCODE.Text = "2"
        Click(f, "btnHYOJI_Click")
        f.txtNAME.Text = "胃腸薬"
        Click(f, "btnUPDATE_Click")
        f.txtCODE.Text = "2"
        Click(f, "btnHYOJI_Click")
        ' Add followed by cancel on an empty middle list must go through without error.
        Click(f, "btnCHUADD_Click")
        Click(f, "btnCHUCAN_Click")
        For Each code As String In {"10", "20"}
            Click(f, "btnCHUADD_Click")
            f.txtCHUCODE.Text = code
            f.txtCHUNAME.Text = "中" & code
            Click(f, "btnCHUUPD_Click")
        Next
        ' Items(1) is middle code 20, so details 100 and 200 go under it.
        f.lvwCHUBUN.Items(1).Selected = True
        Click(f, "lvwCHUBUN_Click")
        Click(f, "btnSAIADD_Click")
        Click(f, "btnSAICAN_Click")
        For Each code As String In {"100", "200"}
            Click(f, "btnSAIADD_Click")
            f.txtSAICODE.Text = code
            f.txtSAINAME.Text = "細" & code
            Click(f, "btnSAIUPD_Click")
        Next
        ' After a delete the row below moves up, and a click on it opens that row.
        f.lvwSAIBUN.Items(0).Selected = True
        Click(f, "lvwSAIBUN_Click")
        WithDialogs(Sub() Click(f, "btnSAIDEL_Click"))
        f.lvwSAIBUN.Items(0).Selected = True
        Click(f, "lvwSAIBUN_Click")
        ' Once 100 is deleted, 200 moves to row 0 and opens on click.
        Assert.Equal("200", f.txtSAICODE.Text)
        f.lvwCHUBUN.Items(0).Selected = True
        Click(f, "lvwCHUBUN_Click")
        WithDialogs(Sub() Click(f, "btnCHUDEL_Click"))
        f.lvwCHUBUN.Items(0).Selected = True
        Click(f, "lvwCHUBUN_Click")
        ' Once 10 is deleted, 20 is the only middle row left.
        Assert.Equal("20", f.txtCHUCODE.Text)
        Assert.Equal(1, f.lvwCHUBUN.Items.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub CategoryImportButtonsOnlyInTestMode()
        Exec("zalvitia_regi", "UPDATE m_sysf SET D0040 = 'TEST' WHERE chain = @p0 AND D0010 = 9", Chain)
        ' The reload must come before Open for the form to see the changed row.
        mod70MPOSMST.M_SYSF_GETALL()
        Dim f = Open(Of frm72MNT_分類)()
        Assert.True(f.btnIMPORT1.Visible)
        Assert.True(f.btnIMPORT2.Visible)
        f.Close()
    End Sub

    ' --- ＯＴＣ商品 -----------------------------------------------------------------------------

    Private Shared Function OpenItems() As frm74MNT_商品
        ' Departments 10 and 11 and category 1 are seeded for the item tests; the JAN setting is
        ' cleared just before the form opens.
        Exec("zalvitia_regi", "INSERT INTO m_bumn (chain, D0010, D0020, D0030) VALUES (@p0, 10, 2, '医薬品'), (@p0, 11, 2, '雑貨')", Chain)
        Exec("zalvitia_regi", "INSERT INTO m_brui (chain, D0010, D0020) VALUES (@p0, 1, 'かぜ薬')", Chain)
        mod00MAIN.frm74MNT_JAN = ""
        Return Open(Of frm74MNT_商品)()
    End Function

    <Fact>
    Public Sub ItemAddChangeDeleteAndJanChange()
        Dim f = OpenItems()
        f.txtCODE.Text = "4901234567894"
        Click(f, "btnHYOJI_Click")
        Assert.Equal("新規登録", f.lblUPDKBN.Text)
        f.txtNAME.Text = "かぜ薬Ａ"
        f.txtKANA.Text = "ｶｾﾞｸｽﾘA"
        f.txtBAIKA.Text = "980"
        f.cmbBUMON.SelectedIndex = 0
        ' Index 1 of the category list is saved as category 1 in D0075.
        f.cmbBUNRUI.SelectedIndex = 1
        Click(f, "btnUPDATE_Click")
        Assert.Equal("かぜ薬Ａ", Regi("SELECT D0020 FROM m_item WHERE chain = @p0 AND D0010 = '4901234567894'", Chain))
        Assert.Equal(1, CInt(Regi("SELECT D0075 FROM m_item WHERE chain = @p0 AND D0010 = '4901234567894'", Chain)))
        Assert.NotEqual("", Stamp("upditem"))

        f.txtCODE.Text = "4901234567894"
        Click(f, "btnHYOJI_Click")
        Assert.Equal("変更", f.lblUPDKBN.Text)
        f.txtBAIKA.Text = "1080"
        Click(f, "btnUPDATE_Click")
        Assert.Equal(1080, CInt(Regi("SELECT D0050 FROM m_item WHERE chain = @p0 AND D0010 = '4901234567894'", Chain)))

        ' JAN change: the shown item is saved under a new code.
        f.txtCODE.Text = "4901234567894"
        Click(f, "btnHYOJI_Click")
        ' In JAN-change mode, the next update saves the shown item under the code typed after it.
        Click(f, "btnJAN_HENKO_Click")
        f.txtCODE.Text = "4987654321094"
        Click(f, "btnUPDATE_Click")
        ' The new code carries the changed price of 1080.
        Assert.Equal(1080, CInt(Regi("SELECT D0050 FROM m_item WHERE chain = @p0 AND D0010 = '4987654321094'", Chain)))

        f.txtCODE.Text = "4901234567894"
        Click(f, "btnHYOJI_Click")
        WithDialogs(Sub() Click(f, "btnDELETE_Click"))
        ' Only the old code is counted, so the item saved under the new code is untouched by this
        ' delete.
        Assert.Equal(0L, CLng(Regi("SELECT COUNT(*) FROM m_item WHERE chain = @p0 AND D0010 = '4901234567894'", Chain)))
        f.Close()
    End Sub

    <Fact>
    Public Sub ItemKeepsItsSubcategoryWhenTheListShowsAnotherCategory()
        Exec("zalvitia_regi", "INSERT INTO m_brui (chain, D0010, D0020) VALUES (@p0, 2, '胃腸薬')", Chain)
        Exec("zalvitia_regi", "INSERT INTO m_bru2 (chain, D0010, D0020, D0030) VALUES (@p0, 1, 10, '総合かぜ薬'), (@p0, 2, 20, '胃薬'), (@p0, 2, 21, '整腸剤')", Chain)
        ' The item is in category 1, middle code 10, which the combo shows after display.
        Exec("zalvitia_regi", "INSERT INTO m_item (chain, D0010, D0020, D0050, D0070, D0075, D0076, D0090, D0100, D0110) VALUES " &
             "(@p0, '4901234567894', 'かぜ薬Ａ', 980, 10, 1, 10, '0000000000000000', '20200101', '20991231')", Chain)
        Dim f = OpenItems()
        f.txtCODE.Text = "4901234567894"
        Click(f, "btnHYOJI_Click")
        Assert.Equal("10 総合かぜ薬", f.cmbBUNRUI2.Text)
        ' Changing the list filter to another category must not change the item's own middle code,
        ' which stays 10 after the update.
        f.cmbBUNRUI20.SelectedIndex = 2
        Click(f, "btnUPDATE_Click")
        Assert.Equal(10, CInt(Regi("SELECT D0076 FROM m_item WHERE chain = @p0 AND D0010 = '4901234567894'", Chain)))
        f.Close()
    End Sub

    <Fact>
    Public Sub ItemChecksRefuseBadCheckDigitAndDuplicateCode()
        Exec("zalvitia_regi", "INSERT INTO m_item (chain, D0010, D0020) VALUES (@p0, '4987654321094', '既存')", Chain)
        Dim f = OpenItems()
        f.txtCODE.Text = "4901234567890"
        Click(f, "btnHYOJI_Click")
        ' 490123456789 has check digit 4 (odd digits 4+0+2+4+6+8=24, even digits
        ' (9+1+3+5+7+9)×3=102, total 126, 10−6=4), so the typed 0 is refused and lblCD shows 4.
        Assert.Equal("チェックディジットが違います。", f.lblERRMSG.Text)
        Assert.Equal("4", f.lblCD.Text)

        f.txtCODE.Text = "4901234567894"
        Click(f, "btnHYOJI_Click")
        Click(f, "btnJAN_HENKO_Click")
        f.txtCODE.Text = "4987654321094"
        f.txtNAME.Text = "重複"
        ' Changing the JAN onto a code that already exists is refused.
        Click(f, "btnUPDATE_Click")
        Assert.Equal("この商品コードは登録されています。", f.lblERRMSG.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub ItemInStoreCodeGetsPrefixAndCheckDigit()
        Dim f = OpenItems()
        f.txtCODE.Text = "123"
        Click(f, "btnINST_ADD_Click")
        ' 123 becomes 200000000123 plus check digit 4 (odd digits 2+2=4, even digits (1+3)×3=12,
        ' total 16, 10−6=4).
        Assert.Equal("2000000001234", f.txtCODE.Text)
        Assert.Equal("新規登録", f.lblUPDKBN.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub ItemListByDepartmentCategoryAndNameThenPrintWithBarcodes()
        Exec("zalvitia_regi", "INSERT INTO m_item (chain, D0010, D0020, D0040, D0070, D0075, D0090, D0110) VALUES " &
             "(@p0, '4901234567894', 'かぜ薬Ａ', 'ｶｾﾞｸｽﾘA', 10, 1, '0000000000000000', '20991231'), " &
             "(@p0, '4987654321094', 'ハブラシ', 'ﾊﾌﾞﾗｼ', 11, 0, '0000000000000000', '20991231')", Chain)
        Dim f = OpenItems()
        ' Index 2 lists only ハブラシ, whose department is 11.
        f.cmbBUMON2.SelectedIndex = 2
        Assert.Equal(1, f.lvwICHIRAN.Items.Count)
        Assert.Equal("ハブラシ", f.lvwICHIRAN.Items(0).SubItems(2).Text)
        f.cmbBUMON2.SelectedIndex = -1
        f.cmbBUNRUI20.SelectedIndex = 1
        Assert.Equal(1, f.lvwICHIRAN.Items.Count)
        Assert.Equal("かぜ薬Ａ", f.lvwICHIRAN.Items(0).SubItems(2).Text)
        ' The half-width kana search matches the kana column, so only ハブラシ is listed.
        f.txtKENSAKU.Text = "ﾊ"
        Click(f, "btnKENSAKU_Click")
        Assert.Equal(1, f.lvwICHIRAN.Items.Count)
        Assert.Equal("ハブラシ", f.lvwICHIRAN.Items(0).SubItems(2).Text)

        Dim pages As Integer = 0
        WithDialogs(Sub() Click(f, "btnPRINT_Click"),
                    Function(d)
                        If TypeOf d IsNot frm59帳票印刷 Then Return False
                        Click(d, "picPRINT_OFF_Click")
                        ' After picPRINT_OFF is clicked, the private PRINT_SYUKEI is called by
                        ' reflection before the pages are counted.
                        d.GetType().GetMethod("PRINT_SYUKEI", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(d, Nothing)
                        pages = PageCount(CType(d, frm59帳票印刷).PrintDocument1)
                        d.Close()
                        Return True
                    End Function)
        Assert.Equal("商品マスタ一覧表", mod00MAIN.SYS_PRINT_TITLE)
        ' Row 0, column 4 holds the code of ハブラシ, the item left listed by the search.
        Assert.Equal("4987654321094", mod00MAIN.SYS_PRINT_GYOTB(0, 4))
        Assert.Equal(1, pages)
        f.Close()
    End Sub

    ''' <summary>Answers a file dialog (Mono's own form): types the name and presses its accept button.</summary>
    Private Shared Function AnswerFileDialog(d As Form, path As String) As Boolean
        ' Forms that are not the save dialog are declined, so they get the default handling.
        If d.GetType().Name <> "DialogForm" Then Return False
        Dim all As New List(Of Control)
        ' walk is declared first and assigned after, so that the lambda can call itself for nested
        ' controls.
        Dim walk As Action(Of Control) = Nothing
        walk = Sub(c)
                   all.Add(c)
                   For Each k As Control In c.Controls
                       walk(k)
                   Next
               End Sub
        walk(d)
        ' The first editable combo box takes the file name.
        all.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
        ' The accept button is found by its English or Japanese text.
        all.OfType(Of Button)().First(Function(b) b.Text.Contains("Save") OrElse b.Text.Contains("保存")).PerformClick()
        Return True
    End Function

    <Fact>
    Public Sub ItemExportWritesEveryItemToCsv()
        Exec("zalvitia_regi", "INSERT INTO m_item (chain, D0010, D0020, D0050, D0070, D0090) VALUES " &
             "(@p0, '4901234567894', 'かぜ薬Ａ', 980, 10, '1010000000000000'), (@p0, '4987654321094', 'ハブラシ', 200, 11, '0000000000000000')", Chain)
        Dim f = OpenItems()
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "test_M_ITEM.csv")
        IO.File.Delete(file)
        WithDialogs(Sub() Click(f, "btnEXPORT_Click"), Function(d) AnswerFileDialog(d, file))
        Dim lines = IO.File.ReadAllLines(file, Text.Encoding.GetEncoding("shift_jis"))
        ' One header line plus the two items gives three lines.
        Assert.Equal(3, lines.Length)
        Assert.StartsWith("4901234567894,かぜ薬Ａ,,,980,0,10,0,0,0,1,0,1,0,", lines(1))
        Assert.StartsWith("4987654321094,ハブラシ,", lines(2))
        f.Close()
    End Sub

    ''' <summary>Answers frm86IMPORT with file and the two choices, as a user would.</summary>
    Private Shared Function AnswerImport(d As Form, file As String, deleteFirst As Boolean, changeExisting As Boolean) As Boolean
        If TypeOf d IsNot frm86IMPORT Then Return False
        Dim imp = CType(d, frm86IMPORT)
        ' The title assert confirms the import form was opened for item CSV import.
        Assert.Equal("商品マスタ CSVファイル インポート", imp.lblTITLE.Text)
        imp.txtFILE.Text = file
        imp.chkKBN1.Checked = deleteFirst
        imp.chkKBN2.Checked = changeExisting
        Click(imp, "btnOK_Click")
        Return True
    End Function

    <Fact>
    Public Sub ItemImportAddsAndWithEachChoiceChangesOrDeletesFirst()
        ' 4500000000003 is not in the file, so only a delete-first import removes it.
        Exec("zalvitia_regi", "INSERT INTO m_item (chain, D0010, D0020, D0050) VALUES (@p0, '4901234567894', '旧名', 100), (@p0, '4500000000003', '消える', 1)", Chain)
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "test_import.csv")
        ' The file is written in Shift_JIS, with a header line and two items: one already
        ' registered, one new.
        IO.File.WriteAllLines(file, {"ＪＡＮコード,商品名",
                                     "4901234567894,新名,,ｼﾝ,150,90,10,1,0,0,0,0,0,0,,,,,,,,,0,",
                                     "4987654321094,ハブラシ,,ﾊﾌﾞﾗｼ,200,100,11,0,0,0,0,0,0,0,,,,,,,,,0,"}, Text.Encoding.GetEncoding("shift_jis"))
        Dim f = OpenItems()
        ' item returns Nothing when no row exists, which the Null assert relies on.
        Dim item = Function(code As String) Regi("SELECT D0020 FROM m_item WHERE chain = @p0 AND D0010 = @p1", Chain, code)

        ' Neither choice: new items are added, existing ones stay.
        WithDialogs(Sub() Click(f, "btnIMPORT_Click"), Function(d) AnswerImport(d, file, False, False))
        ' With neither box checked, the existing name stays while the new item is added.
        Assert.Equal("旧名", item("4901234567894"))
        Assert.Equal("ハブラシ", item("4987654321094"))
        Assert.NotEqual("", Stamp("upditem"))
        ' The new item runs from today to 2099/12/31 as one added on the screen: it is listed and opens.
        mod00MAIN.SYS_EDATE = Now.ToString("yyyyMMdd")
        f.txtKENSAKU.Text = "ﾊ"
        Click(f, "btnKENSAKU_Click")
        Assert.Equal("ハブラシ", f.lvwICHIRAN.Items(0).SubItems(2).Text)
        f.txtCODE.Text = "4987654321094"
        Click(f, "btnHYOJI_Click")
        Assert.True(f.Panel1.Visible)
        Assert.Equal(New Date(2099, 12, 31), f.dtpEDATE.Value.Date)
        Click(f, "btnCANCEL_Click")

        ' Change existing: the existing item takes the file's values.
        WithDialogs(Sub() Click(f, "btnIMPORT_Click"), Function(d) AnswerImport(d, file, False, True))
        ' With change-existing checked, the registered item takes the file's name, and the item
        ' missing from the file stays.
        Assert.Equal("新名", item("4901234567894"))
        Assert.Equal("消える", item("4500000000003"))

        ' Delete all first (answered yes): only the file's items remain.
        WithDialogs(Sub() Click(f, "btnIMPORT_Click"), Function(d) AnswerImport(d, file, True, False))
        Assert.Null(item("4500000000003"))
        Assert.Equal(2L, CLng(Regi("SELECT COUNT(*) FROM m_item WHERE chain = @p0", Chain)))
        f.Close()
    End Sub

    <Fact>
    Public Sub ImportFormRefusesMissingFileAndCancelReturnsNothing()
        mod00MAIN.SYS_IMP_NAME = "テスト"
        ' The file path does not exist, so OK is refused with the error label.
        mod00MAIN.SYS_IMP_FILE = "/nonexistent/none.csv"
        Dim f = Open(Of frm86IMPORT)()
        Click(f, "btnOK_Click")
        Assert.Equal("インポートするファイルがありません。", f.lblERRMSG.Text)
        Assert.Equal("", mod00MAIN.SYS_IMP_RET)
        Click(f, "btnCANCEL_Click")
        ' Cancel also leaves the return value empty.
        Assert.Equal("", mod00MAIN.SYS_IMP_RET)
    End Sub

End Class
