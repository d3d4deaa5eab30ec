Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' 基礎情報設定 (2): 値引, 理由, 支払方法, 仕入先, 店舗, 仕訳設定 and プリセット, through the forms'
''' own handlers, the relay forms and MariaDB. Chain 8; register users 8000-8999.
''' </summary>
Public Class MastersTests

    ''' <summary>
    ''' Every SQL literal "chain = 8" below and the "updchcd = 8" in Stamp must match this value.
    ''' Register users are kept to 8000-8999, and a temporary chain 8008 is used by the store test.
    ''' </summary>
    Private Const Chain As Integer = 8

    ''' <summary>
    ''' Runs before each test, because xUnit builds a new instance for every test. The range
    ''' 8000-8999 is cleared first, so each test starts with exactly one register user from this
    ''' class.
    ''' </summary>
    Public Sub New()
        UseChain(Chain)
        Exec("zalvitia_vendor", "DELETE FROM m_onregiusr1 WHERE userid BETWEEN 8000 AND 8999")
        ' User 8001 starts with chain '0'. The store test expects it to move to chain 8, store 1,
        ' and the checks test expects it to stay '0' after refused saves. The name is passed as a
        ' parameter and is later read back in lblUSERNAME.
        Exec("zalvitia_vendor", "INSERT INTO m_onregiusr1 (userid, chain, username, password) VALUES (8001, '0', @p0, 'pw8001')", "ドラッグ八号店PC")
    End Sub

    ' ---------------------------------------------------------------- helpers

    ''' <summary>Calls a Private handler of a form, e.g. Run(frm, "btnHYOJI_Click").</summary>
    Private Shared Sub Run(frm As Object, name As String, ParamArray args() As Object)
        ' Private handlers are found as well as public ones. A misspelt name gives Nothing, and
        ' the Invoke below then throws.
        Dim m = frm.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
        ' With no arguments given, a two-parameter handler gets (frm, EventArgs.Empty) as sender
        ' and e. Any other handler is called with exactly the arguments passed.
        If args.Length = 0 AndAlso m.GetParameters().Length = 2 Then args = {frm, EventArgs.Empty}
        ' An exception thrown inside the handler comes back wrapped in a
        ' TargetInvocationException.
        m.Invoke(frm, args)
    End Sub

    Private Shared Sub Enter(frm As Object, handler As String)
        ' Simulates pressing Enter (character 13) by calling the KeyPress handler directly. The
        ' sender is the form, not the text box.
        Run(frm, handler, frm, New KeyPressEventArgs(ChrW(13)))
    End Sub

    ''' <summary>
    ''' Answers the modal dialogs the code opens: each step waits until a form of its type is
    ''' shown, then runs (posted, so a dialog it opens gets the timer again).
    ''' </summary>
    Private Class Driver
        ''' <summary>
        ''' Steps run strictly in the order they were added, because each tick looks only at the
        ''' first step.
        ''' </summary>
        Private ReadOnly steps As New List(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
        ''' <summary>
        ''' A Windows Forms timer ticks on the UI thread, including while a modal dialog's message
        ''' loop runs. That is how it reaches a dialog opened by ShowDialog inside the handler under
        ''' test. It checks every 100 ms.
        ''' </summary>
        Private ReadOnly timer As New Timer With {.Interval = 100}
        Public Sub New()
            AddHandler timer.Tick, AddressOf Tick
        End Sub
        Public Function [Then](Of T As Form)(act As Action(Of T)) As Driver
            ' Matches any open form of type T and passes it to the action already cast.
            Return [When](Function(f) TypeOf f Is T, Sub(f) act(DirectCast(f, T)))
        End Function
        ' A dialog of the framework (Mono's file dialog), not of the program.
        Public Function ThenFileDialog(act As Action(Of Form)) As Driver
            ' The program's own forms share the assembly of frm82MNT_色割付, so any form from another
            ' assembly counts as the file dialog.
            Return [When](Function(f) f.GetType().Assembly IsNot GetType(ZALVITIA.frm82MNT_色割付).Assembly, act)
        End Function
        ''' <summary>
        ''' Appends the step and starts the timer, which may already be running. Returning Me lets
        ''' calls be chained in the order the dialogs will appear.
        ''' </summary>
        Private Function [When](match As Func(Of Form, Boolean), act As Action(Of Form)) As Driver
            steps.Add(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(match, act))
            timer.Start()
            Return Me
        End Function
        Private Sub Tick(sender As Object, e As EventArgs)
            ' With the queue empty the timer stops, and the next step added restarts it.
            If steps.Count = 0 Then timer.Stop() : Return
            ' Only a form that has been shown and matches the first step qualifies. If several
            ' match, the last one in OpenForms is taken.
            Dim f = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) Shown(x) AndAlso steps(0).Key(x))
            If f Is Nothing Then Return
            Dim act = steps(0).Value
            ' The step is removed before its action is posted, so a later tick cannot run it a
            ' second time.
            steps.RemoveAt(0)
            ' The action is posted rather than called from inside Tick. It may click a button that
            ' opens another modal dialog (frm81 opening frm82, for example). Posting lets Tick
            ' return, so the timer keeps firing inside the new dialog's loop.
            f.BeginInvoke(act, f)
        End Sub
        ''' <summary>
        ''' Tests assert this after the handler returns, which proves each expected dialog actually
        ''' appeared and was answered.
        ''' </summary>
        Public ReadOnly Property Done As Boolean
            Get
                Return steps.Count = 0
            End Get
        End Property
    End Class

    Private Shared Function ConfirmYes() As Driver
        ' Answers one frm92選択 with YES. It must be created before the handler that opens the
        ' dialog is run.
        Return New Driver().Then(Of ZALVITIA.frm92選択)(Sub(f) f.btnYES.PerformClick())
    End Function

    Private Shared Function Regi(sql As String, ParamArray values() As Object) As Object
        ' Reads a single value from the zalvitia_regi database. COUNT results come back as Long,
        ' hence the 0L, 1L and 2L in the asserts.
        Return Scalar("zalvitia_regi", sql, values)
    End Function

    Private Shared Function Stamp(column As String) As String
        ' Reads one update-stamp column of chain 8's m_mstupd row. The tests only check that it is
        ' not empty after a save or delete.
        Return CStr(Regi("SELECT " & column & " FROM m_mstupd WHERE updchcd = 8"))
    End Function

    ' ---------------------------------------------------------------- jobs

    <Fact>
    Public Sub DiscountsAreAddedChangedAndDeleted()
        Dim frm As New ZALVITIA.frm77MNT_値引
        ' Show runs the form's Load, so the handlers below work on a loaded form.
        frm.Show()
        ' 単品値引 3: 金額固定 100 円, a name with a quote
        frm.txtKUBUN.Text = "1"
        ' The kind is confirmed with Enter before the code is looked up, because btnHYOJI searches
        ' within the current kind.
        Enter(frm, "txtKUBUN_KeyPress")
        frm.txtKEYDATA.Text = "3"
        Run(frm, "btnHYOJI_Click")
        ' A code with no row opens as 新規登録; an existing one opens as 変更 (see below).
        Assert.Equal("新規登録", frm.lblUPDKBN.Text)
        ' Index 0 is stored as D0040 = 0, and index 2 below as 2. The second assert confirms that
        ' the selected index itself is saved.
        frm.cmbHOUHOU.SelectedIndex = 0
        ' The single quote checks that the name is stored exactly as typed.
        frm.txtNAME.Text = "社員'割"
        frm.txtKINGAKU.Text = "100"
        Run(frm, "btnUPDATE_Click")
        ' 小計値引 1: 割引率固定 10 %
        frm.txtKUBUN.Text = "2"
        Enter(frm, "txtKUBUN_KeyPress")
        frm.txtKEYDATA.Text = "1"
        Run(frm, "btnHYOJI_Click")
        frm.cmbHOUHOU.SelectedIndex = 2
        frm.txtNAME.Text = "会員割引"
        frm.txtKINGAKU.Text = "10"
        Run(frm, "btnUPDATE_Click")
        ' The columns are name, method index, D0050 (expected 0) and amount, giving
        ' "社員'割|0|0|100".
        Assert.Equal("社員'割|0|0|100", Regi("SELECT CONCAT_WS('|', D0030, D0040, D0050, D0060) FROM m_nebi WHERE chain = 8 AND D0010 = 1 AND D0020 = 3"))
        Assert.Equal("会員割引|2|0|10", Regi("SELECT CONCAT_WS('|', D0030, D0040, D0050, D0060) FROM m_nebi WHERE chain = 8 AND D0010 = 2 AND D0020 = 1"))
        ' Two discounts exist by now, yet the list holds one row, with kind 2 entered last.
        Assert.Equal(1, frm.lvwMasterList.Items.Count)
        ' change: 売価変更 (method 4, kind 1 only)
        frm.txtKUBUN.Text = "1"
        Enter(frm, "txtKUBUN_KeyPress")
        frm.txtKEYDATA.Text = "3"
        Run(frm, "btnHYOJI_Click")
        Assert.Equal("変更", frm.lblUPDKBN.Text)
        ' Only the method changes here, and no amount is typed. The row must then read method 4
        ' with D0060 = 0.
        frm.cmbHOUHOU.SelectedIndex = 4
        Run(frm, "btnUPDATE_Click")
        Assert.Equal("4|0", Regi("SELECT CONCAT_WS('|', D0040, D0060) FROM m_nebi WHERE chain = 8 AND D0010 = 1 AND D0020 = 3"))
        ' delete
        frm.txtKEYDATA.Text = "3"
        Run(frm, "btnHYOJI_Click")
        ' The Driver is set up before the delete handler runs, so the confirmation it opens is
        ' answered with YES.
        Dim d = ConfirmYes()
        Run(frm, "btnDelete_Click")
        Assert.True(d.Done)
        ' Only code 3 of kind 1 existed, so none remain after the delete.
        Assert.Equal(0L, Regi("SELECT COUNT(*) FROM m_nebi WHERE chain = 8 AND D0010 = 1"))
        Assert.NotEqual("", Stamp("updnebi"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub ReasonsAreAddedChangedAndDeleted()
        Dim frm As New ZALVITIA.frm75MNT_理由
        frm.Show()
        ' Three reasons of kinds 3, 4 and 1 are each added as new under codes 1, 2 and 3.
        For Each r In {New With {.Kind = "3", .Code = "1", .Name = "釣銭両替"}, New With {.Kind = "4", .Code = "2", .Name = "備品購入"}, New With {.Kind = "1", .Code = "3", .Name = "未収金"}}
            frm.txtKUBUN.Text = r.Kind
            Enter(frm, "txtKUBUN_KeyPress")
            frm.txtCODE.Text = r.Code
            Run(frm, "btnHYOJI_Click")
            Assert.Equal("新規登録", frm.lblUPDKBN.Text)
            frm.txtNAME.Text = r.Name
            ' Only the kind 4 reason gets tax settings. Tax kind 1, rate 8 and input kind 1 should
            ' come back as D0110, D0120 and D0130.
            If r.Kind = "4" Then frm.txtZEIKUBUN.Text = "1" : frm.cmbZEIRITSU.Text = "8" : frm.txtINPKBN.Text = "1"
            Run(frm, "btnUPDATE_Click")
        Next
        ' the tax settings of a new 出金 reason are kept
        Assert.Equal("備品購入|0|1|8|1", Regi("SELECT CONCAT_WS('|', D0030, D0050, D0110, D0120, D0130) FROM m_riyu WHERE chain = 8 AND D0010 = '4' AND D0020 = 2"))
        frm.txtKUBUN.Text = "3"
        Enter(frm, "txtKUBUN_KeyPress")
        frm.txtCODE.Text = "1"
        Run(frm, "btnHYOJI_Click")
        Assert.Equal("変更", frm.lblUPDKBN.Text)
        frm.txtNAME.Text = "両替"
        Run(frm, "btnUPDATE_Click")
        Assert.Equal("両替", Regi("SELECT D0030 FROM m_riyu WHERE chain = 8 AND D0010 = '3' AND D0020 = 1"))
        ' Kind 3 is still current, so only the code is re-entered before the delete.
        frm.txtCODE.Text = "1"
        Run(frm, "btnHYOJI_Click")
        Dim d = ConfirmYes()
        Run(frm, "btnDELETE_Click")
        Assert.True(d.Done)
        ' Of the three reasons added, two remain after deleting kind 3, code 1.
        Assert.Equal(2L, Regi("SELECT COUNT(*) FROM m_riyu WHERE chain = 8"))
        Assert.NotEqual("", Stamp("updriyu"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub PaymentMethodsAreAddedChangedAndDeleted()
        Dim frm As New ZALVITIA.frm78MNT_取引
        frm.Show()
        ' Payment methods are keyed by code alone, with no kind field.
        frm.txtKEYDATA.Text = "10"
        Run(frm, "btnHYOJI_Click")
        frm.txtNAME.Text = "QR'決済"
        frm.txtRYAKU.Text = "QR"
        ' Method index 1 becomes D0040 = 1, connection index 2 becomes D0080 = 2, and 500 becomes
        ' D0090.
        frm.cmbHOUHOU.SelectedIndex = 1
        frm.txtKINGAKU.Text = "500"
        frm.cmbSETSUZOKU.SelectedIndex = 2
        Run(frm, "btnUPDATE_Click")
        frm.txtKEYDATA.Text = "11"
        Run(frm, "btnHYOJI_Click")
        frm.txtNAME.Text = "売掛"
        ' Code 11 sets only a name and a connection index of 1, so D0040 and D0090 are expected as
        ' 0.
        frm.cmbSETSUZOKU.SelectedIndex = 1
        Run(frm, "btnUPDATE_Click")
        Assert.Equal("QR'決済|1|2|500", Regi("SELECT CONCAT_WS('|', D0020, D0040, D0080, D0090) FROM m_tori WHERE chain = 8 AND D0010 = 10"))
        Assert.Equal("売掛|0|1|0", Regi("SELECT CONCAT_WS('|', D0020, D0040, D0080, D0090) FROM m_tori WHERE chain = 8 AND D0010 = 11"))
        frm.txtKEYDATA.Text = "10"
        Run(frm, "btnHYOJI_Click")
        Assert.Equal("変更", frm.lblUPDKBN.Text)
        frm.txtNAME.Text = "QR決済"
        Run(frm, "btnUPDATE_Click")
        Assert.Equal("QR決済", Regi("SELECT D0020 FROM m_tori WHERE chain = 8 AND D0010 = 10"))
        frm.txtKEYDATA.Text = "11"
        Run(frm, "btnHYOJI_Click")
        Dim d = ConfirmYes()
        Run(frm, "btnDelete_Click")
        Assert.True(d.Done)
        ' After code 11 is deleted, the list keeps a single row.
        Assert.Equal(1, frm.lvwICHIRAN.Items.Count)
        Assert.NotEqual("", Stamp("updtori"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub SuppliersAreAddedChangedAndDeleted()
        Dim frm As New ZALVITIA.frm79MNT_仕入
        frm.Show()
        frm.txtCODE.Text = "1"
        Run(frm, "btnHYOJI_Click")
        frm.txtNAME.Text = "薬品卸'A"
        ' Ticking the first purchase flag without choosing its tax kind makes the save stop with a
        ' message. The next save, after a tax kind is chosen, goes through.
        frm.chkKUBUN1.Checked = True
        ' a purchase flag without its tax kind is refused
        Run(frm, "btnUPDATE_Click")
        Assert.Equal("薬品仕入の税区分を選択して下さい。", frm.lblERRMSG.Text)
        frm.cmbTAXKBN1.SelectedIndex = 1
        Run(frm, "btnUPDATE_Click")
        frm.txtCODE.Text = "2"
        Run(frm, "btnHYOJI_Click")
        frm.txtNAME.Text = "OTC問屋"
        frm.chkKUBUN2.Checked = True
        frm.cmbTAXKBN2.SelectedIndex = 2
        Run(frm, "btnUPDATE_Click")
        ' D0030/D0031 hold flag and tax kind 1, and D0040/D0041 flag and tax kind 2. Supplier 1,
        ' for example, is "1|1|0|0".
        Assert.Equal("薬品卸'A|1|1|0|0", Regi("SELECT CONCAT_WS('|', D0020, D0030, D0031, D0040, D0041) FROM m_sire WHERE chain = 8 AND D0010 = 1"))
        Assert.Equal("OTC問屋|0|0|1|2", Regi("SELECT CONCAT_WS('|', D0020, D0030, D0031, D0040, D0041) FROM m_sire WHERE chain = 8 AND D0010 = 2"))
        frm.txtCODE.Text = "2"
        Run(frm, "btnHYOJI_Click")
        Assert.Equal("変更", frm.lblUPDKBN.Text)
        ' Going back to index 0 stores tax kind 0 for the second flag.
        frm.cmbTAXKBN2.SelectedIndex = 0
        Run(frm, "btnUPDATE_Click")
        Assert.Equal(0, Regi("SELECT D0041 FROM m_sire WHERE chain = 8 AND D0010 = 2"))
        frm.txtCODE.Text = "1"
        Run(frm, "btnHYOJI_Click")
        Dim d = ConfirmYes()
        Run(frm, "btnDELETE_Click")
        Assert.True(d.Done)
        Assert.Equal(1L, Regi("SELECT COUNT(*) FROM m_sire WHERE chain = 8"))
        Assert.NotEqual("", Stamp("updsire"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub StoresAreAddedChangedAndDeletedAndLinkARegisterUser()
        ' another chain's store with the same code must survive the delete
        Exec("zalvitia_regi", "DELETE FROM m_tenp WHERE chain = 8008")
        Exec("zalvitia_regi", "INSERT INTO m_tenp (chain, D0010, D0020) VALUES (8008, 2, 'よそ')")
        Dim frm As New ZALVITIA.frm84MNT_店舗
        frm.Show()
        frm.txtCODE.Text = "1"
        Run(frm, "btnHYOJI_Click")
        frm.txtNAME.Text = "八号店"
        frm.txtRYAK.Text = "八号"
        ' The user id is typed as 18001, but the row stores 8001 in D0040 and vendor user 8001
        ' gets chain 8 and store 1 (see the asserts below).
        frm.txtUSERID.Text = "18001"
        ' This must match the password stored for user 8001 in the constructor.
        frm.txtPASSWORD.Text = "pw8001"
        Run(frm, "btnUPDATE_Click")
        frm.txtCODE.Text = "2"
        Run(frm, "btnHYOJI_Click")
        frm.txtNAME.Text = "九号店"
        ' Store 2 is saved with a name only and no register user.
        Run(frm, "btnUPDATE_Click")
        Assert.Equal("八号店|八号|8001", Regi("SELECT CONCAT_WS('|', D0020, D0030, D0040) FROM m_tenp WHERE chain = 8 AND D0010 = 1"))
        Assert.Equal("8|1", Scalar("zalvitia_vendor", "SELECT CONCAT_WS('|', chain, tenpo) FROM m_onregiusr1 WHERE userid = 8001"))
        ' change: the linked user shows with its name; same user, no password needed
        frm.txtCODE.Text = "1"
        Run(frm, "btnHYOJI_Click")
        Assert.Equal("18001", frm.txtUSERID.Text)
        Assert.Equal("ドラッグ八号店PC", frm.lblUSERNAME.Text)
        frm.txtNAME.Text = "八号本店"
        ' No password is typed, because the linked user has not changed.
        Run(frm, "btnUPDATE_Click")
        Assert.Equal("八号本店", Regi("SELECT D0020 FROM m_tenp WHERE chain = 8 AND D0010 = 1"))
        frm.txtCODE.Text = "2"
        Run(frm, "btnHYOJI_Click")
        Dim d = ConfirmYes()
        Run(frm, "btnDELETE_Click")
        Assert.True(d.Done)
        Assert.Equal(1L, Regi("SELECT COUNT(*) FROM m_tenp WHERE chain = 8"))
        ' The delete of code 2 for chain 8 left chain 8008's code 2 in place.
        Assert.Equal(1L, Regi("SELECT COUNT(*) FROM m_tenp WHERE chain = 8008"))
        Assert.NotEqual("", Stamp("updtenp"))
        frm.Close()
        ' Removes the chain 8008 row again so it does not stay behind for other tests.
        Exec("zalvitia_regi", "DELETE FROM m_tenp WHERE chain = 8008")
    End Sub

    <Fact>
    Public Sub JournalAccountsAreEditedSavedResetExportedAndImported()
        ' With 25 departments and 20 rows a page, the 売上 list needs a second page holding
        ' departments 21-25.
        For i = 1 To 25
            Exec("zalvitia_regi", "INSERT INTO m_bumn (chain, D0010, D0030) VALUES (8, @p0, @p1)", i, "部門" & i)
        Next
        ' The comma in "現金,小口" checks CSV quoting on export (see below).
        Exec("zalvitia_regi", "INSERT INTO m_tori (chain, D0010, D0020) VALUES (8, 1, '現金,小口'), (8, 2, 'クレジット')")
        Exec("zalvitia_regi", "INSERT INTO m_riyu (chain, D0010, D0020, D0030, D0040) VALUES (8, '3', 1, '両替', '0'), (8, '4', 1, '切手', '0')")
        Dim frm As New ZALVITIA.frm80MNT_仕訳基本
        frm.Show()
        ' 売上: 25 departments, 20 rows a page
        frm.cmbKUBUN.SelectedIndex = 0
        Assert.True(frm.btnDOWN.Visible)
        ' Page 2 starts at department 21 and fills rows 1-5, so row 6 is hidden.
        Run(frm, "btnDOWN_Click")
        Assert.Equal("21", frm.lblFLD_A01.Text)
        Assert.False(frm.lblFLD_A06.Visible)
        ' Row 1 of page 2 is department 21.
        frm.txtFLD_C01.Text = "4110"
        ' 支払: editing a row and moving on saves it
        frm.cmbKUBUN.SelectedIndex = 1
        Assert.Equal("4110|売上", Regi("SELECT CONCAT_WS('|', D0110, D0120) FROM m_bumn WHERE chain = 8 AND D0010 = 21"))
        ' Row 2 of the 支払 page is payment code 2.
        frm.txtFLD_C02.Text = "1130"
        frm.txtFLD_D02.Text = "売掛金"
        frm.txtFLD_E02.Text = "01"
        ' Switching to index 3 saves payment 2. The row 1 edit on that page then lands on reason
        ' kind 4, code 1 once index 4 is chosen.
        frm.cmbKUBUN.SelectedIndex = 3
        Assert.Equal("1130|売掛金|01", Regi("SELECT CONCAT_WS('|', D0110, D0120, D0130) FROM m_tori WHERE chain = 8 AND D0010 = 2"))
        frm.txtFLD_C01.Text = "7450"
        ' 現金在高 saves to M_SYSF rows 191-194
        frm.cmbKUBUN.SelectedIndex = 4
        Assert.Equal("7450", Regi("SELECT D0070 FROM m_riyu WHERE chain = 8 AND D0010 = '4' AND D0020 = 1"))
        ' Row 8 of the 現金在高 page saves to m_sysf row 193, and btnCLOSE writes it.
        frm.txtFLD_D08.Text = "当座預金"
        Run(frm, "btnCLOSE_Click")
        Assert.Equal("当座預金", Regi("SELECT D0050 FROM m_sysf WHERE chain = 8 AND D0010 = 193"))
        Assert.NotEqual("", Stamp("updswak"))

        ' reset to defaults, then export, change the file and import it
        Dim csv = IO.Path.Combine(IO.Path.GetTempPath(), "masters", "仕訳科目.csv")
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(csv))
        ' The export starts with no file at that path.
        IO.File.Delete(csv)
        ' A new instance is needed because the first one was closed above.
        frm = New ZALVITIA.frm80MNT_仕訳基本
        frm.Show()
        frm.cmbKUBUN.SelectedIndex = 1
        ' Reset sets the 支払 page back to defaults: row 2's code is empty and its name is the
        ' payment's own name.
        Run(frm, "btnRESET_Click")
        Assert.Equal("", frm.txtFLD_C02.Text)
        Assert.Equal("クレジット", frm.txtFLD_D02.Text)
        ' Leaving the page saves the reset, so all three columns of payment 2 are blank ("||").
        frm.cmbKUBUN.SelectedIndex = 0
        Assert.Equal("||", Regi("SELECT CONCAT_WS('|', D0110, D0120, D0130) FROM m_tori WHERE chain = 8 AND D0010 = 2"))
        ' Export opens the file dialog first and then a frm91確認 confirmation. Both are answered in
        ' that order.
        Dim d = New Driver().ThenFileDialog(Sub(f) Choose(f, csv)).Then(Of ZALVITIA.frm91確認)(Sub(f) f.btnYES.PerformClick())
        Run(frm, "btnEXPORT_Click")
        Assert.True(d.Done)
        Dim lines = IO.File.ReadAllLines(csv, Text.Encoding.GetEncoding("shift_jis"))
        ' 1 header + 25 departments + 2 payments + 2 reasons (kinds 3 and 4) + 4 現金在高 rows gives
        ' 34 lines.
        Assert.Equal(1 + 25 + 2 + 1 + 1 + 4, lines.Length)
        Assert.Contains("支払方法,2,クレジット,,クレジット,,", lines)
        ' The name with a comma is written in double quotes in both name columns.
        Assert.Contains("支払方法,1,""現金,小口"",,""現金,小口"",,", lines)
        Assert.Contains("現金在高,8,銀行入金,,当座預金,,", lines)
        ' Only the line for payment 1 gets account 1110. The file is written back in shift_jis
        ' like the export.
        IO.File.WriteAllLines(csv, lines.Select(Function(l) If(l.StartsWith("支払方法,1,"), "支払方法,1,""現金,小口"",1110,""現金,小口"",,", l)), Text.Encoding.GetEncoding("shift_jis"))
        ' imported with 支払方法 on screen: the screen shows the file's rows and 閉じる keeps them
        frm.cmbKUBUN.SelectedIndex = 1
        d = New Driver().ThenFileDialog(Sub(f) Choose(f, csv)).Then(Of ZALVITIA.frm91確認)(Sub(f) f.btnYES.PerformClick())
        Run(frm, "btnIMPORT_Click")
        Assert.True(d.Done)
        ' The import refreshes the page on screen, so row 1 already shows 1110 before anything is
        ' saved.
        Assert.Equal("1110", frm.txtFLD_C01.Text)
        Run(frm, "btnCLOSE_Click")
        Assert.Equal("1110", Regi("SELECT D0110 FROM m_tori WHERE chain = 8 AND D0010 = 1"))
    End Sub

    ''' <summary>Types a path into Mono's file dialog and presses its Open/Save button.</summary>
    Private Shared Sub Choose(dialog As Form, path As String)
        ' Collects the dialog and all nested controls depth-first, because the name box and
        ' buttons sit inside containers.
        Dim all = New List(Of Control)
        Dim walk As Action(Of Control) = Sub(c)
                                             all.Add(c)
                                             For Each k As Control In c.Controls : walk(k) : Next
                                         End Sub
        walk(dialog)
        ' The first editable (DropDown) combo box is taken as the file name box.
        all.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
        ' The "&" of the mnemonic is removed before comparing, so "&Open" matches "Open".
        all.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Open" OrElse b.Text.Replace("&", "") = "Save").PerformClick()
    End Sub

    <Fact>
    Public Sub PresetKeyIsAssignedWithColoursAndReleasedAndTabRenamed()
        ' Department 5, payment 3, a preset in tab 1 with colour "0,0,255", and tab 1's name in
        ' m_sysf row 150.
        Exec("zalvitia_regi", "INSERT INTO m_bumn (chain, D0010, D0030) VALUES (8, 5, 'かぜ薬')")
        Exec("zalvitia_regi", "INSERT INTO m_tori (chain, D0010, D0020) VALUES (8, 3, 'クレジット')")
        Exec("zalvitia_regi", "INSERT INTO m_pset (chain, D0010, D0020, D0030, D0040, D0050, D0060, D0070) VALUES (8, 1, 92, 1, '5', '3', 'クレジット', '0,0,255')")
        Exec("zalvitia_regi", "UPDATE m_sysf SET D0040 = 'よく使う' WHERE chain = 8 AND D0010 = 150")
        Dim frm As New ZALVITIA.frm88MNT_プリセット
        frm.Show()
        ' Loading shows tab 1's name and key 01's caption and background from that preset row.
        Assert.Equal("よく使う", frm.lblTABKEY1.Text)
        Assert.Equal("クレジット", frm.btnTRIKEY01.Text)
        Assert.Equal(Drawing.Color.FromArgb(0, 0, 255).ToArgb(), frm.btnTRIKEY01.BackColor.ToArgb())

        ' tab 1, key 3: 部門 5, red background, yellow text
        ZALVITIA.mod74DBマスタ定義.M_PKEY_SEL = 2
        ' The dialogs alternate between frm81 and frm82. Background colour 03 is chosen, then text
        ' colour 05, then a third visit picks 02 but cancels, and finally 変更 saves. The saved
        ' colours show that 03 is stored as 255,0,0 and 05 as 255,255,0.
        Dim d = New Driver().Then(Of ZALVITIA.frm81MNT_キー割付)(
            Sub(f)
                f.txtCODE.Text = "5"
                f.txtKEYTOP.Text = "かぜ薬"
                f.btnCOLOR_SETTEI1.PerformClick()
            End Sub).Then(Of ZALVITIA.frm82MNT_色割付)(
            Sub(f)
                Run(f, "lblCOLOR_Click", f.lblCOLOR03, EventArgs.Empty)
                f.btnKETTEI.PerformClick()
            End Sub).Then(Of ZALVITIA.frm81MNT_キー割付)(Sub(f) f.btnCOLOR_SETTEI2.PerformClick()).Then(Of ZALVITIA.frm82MNT_色割付)(
            Sub(f)
                Run(f, "lblCOLOR_Click", f.lblCOLOR05, EventArgs.Empty)
                f.btnKETTEI.PerformClick()
            End Sub).Then(Of ZALVITIA.frm81MNT_キー割付)(Sub(f) f.btnCOLOR_SETTEI2.PerformClick()).Then(Of ZALVITIA.frm82MNT_色割付)(
            Sub(f)
                ' 中止 keeps the colour chosen before
                Run(f, "lblCOLOR_Click", f.lblCOLOR02, EventArgs.Empty)
                f.btnCANCEL.PerformClick()
            End Sub).Then(Of ZALVITIA.frm81MNT_キー割付)(Sub(f) f.btnHENKO.PerformClick())
        ' The menu click alone does not open the key dialog here; the tick handler is run directly
        ' afterwards.
        Run(frm, "ToolStripMenuItem1_Click")
        Run(frm, "timPSET_MENU_Tick")
        Assert.True(d.Done)
        ' Tab 1, key 3 is expected as D0040 2, department 5, caption "かぜ薬", background "255,0,0"
        ' and text "255,255,0".
        Assert.Equal("1|2|5|かぜ薬|255,0,0|255,255,0", Regi("SELECT CONCAT_WS('|', D0020, D0040, D0050, D0060, D0070, D0080) FROM m_pset WHERE chain = 8 AND D0020 = 1 AND D0030 = 3"))
        Assert.Equal("かぜ薬", frm.btnSHO03.Text)
        Assert.Equal(Drawing.Color.Red.ToArgb(), frm.btnSHO03.BackColor.ToArgb())

        ' release it
        d = ConfirmYes()
        ' Release uses the same menu-then-tick order and asks for a YES confirmation.
        Run(frm, "ToolStripMenuItem3_Click")
        Run(frm, "timPSET_MENU_Tick")
        Assert.True(d.Done)
        Assert.Equal(0L, Regi("SELECT COUNT(*) FROM m_pset WHERE chain = 8 AND D0020 = 1"))
        Assert.Equal("", frm.btnSHO03.Text)

        ' rename tab 2
        Run(frm, "lblTABKEY_Click", frm.lblTABKEY2, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        frm.txtTABNAME.Text = "季節"
        Run(frm, "btnTABNAME_UPD_Click")
        ' Tab 2's name is m_sysf row 151, one after tab 1's row 150.
        Assert.Equal("季節", Regi("SELECT D0040 FROM m_sysf WHERE chain = 8 AND D0010 = 151"))
        Assert.Equal("季節", frm.lblTABKEY2.Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub ReasonTextIsStoredAsTypedAndALockedReasonIsNotOverwritten()
        ' D0050 = '1' marks reason 9 as locked.
        Exec("zalvitia_regi", "INSERT INTO m_riyu (chain, D0010, D0020, D0030, D0040, D0050) VALUES (8, '1', 9, '調剤未収', '0', '1')")
        Dim frm As New ZALVITIA.frm75MNT_理由
        frm.Show()
        frm.txtKUBUN.Text = "1"
        Enter(frm, "txtKUBUN_KeyPress")
        ' The quote, "#", "+" and "%" in these names check that the text is stored exactly as
        ' typed.
        For Each name In {"O'Neil #1", "O'Neil+2 %41"}
            frm.txtCODE.Text = "3"
            Run(frm, "btnHYOJI_Click")
            frm.txtNAME.Text = name
            Run(frm, "btnUPDATE_Click")
            Assert.Equal(name, Regi("SELECT D0030 FROM m_riyu WHERE chain = 8 AND D0010 = '1' AND D0020 = 3"))
        Next
        ' 3 is open when the greyed 9 is clicked in the list: saving leaves 9 as it was
        frm.txtCODE.Text = "3"
        Run(frm, "btnHYOJI_Click")
        ' Item 1 of the list is the locked code 9, after code 3.
        frm.lvwICHIRAN.Items(1).Selected = True
        Run(frm, "lvwICHIRAN_Click")
        Assert.Equal("調剤未収は変更・削除できません。", frm.lblERRMSG.Text)
        ' Code 3 stays open, so saving writes code 3 and leaves reason 9's name and lock flag
        ' unchanged.
        Run(frm, "btnUPDATE_Click")
        Assert.Equal("調剤未収|1", Regi("SELECT CONCAT_WS('|', D0030, D0050) FROM m_riyu WHERE chain = 8 AND D0010 = '1' AND D0020 = 9"))
        frm.Close()
    End Sub

    ' ---------------------------------------------------------------- checks

    <Fact>
    Public Sub MasterFormsRefuseWhatTheyCheck()
        ' 支払方法: codes 0 and 99 are refused
        Dim tori As New ZALVITIA.frm78MNT_取引
        tori.Show()
        For Each code In {"0", "99"}
            tori.txtKEYDATA.Text = code
            Run(tori, "btnHYOJI_Click")
            ' The message shows the code in full-width digits, and the input panel stays hidden.
            Assert.Equal("取引コード" & If(code = "0", "０", "９９") & "は登録できません。", tori.lblERRMSG.Text)
            Assert.False(tori.Panel1.Visible)
        Next
        tori.Close()

        ' 値引: codes 1-8 only
        Dim nebi As New ZALVITIA.frm77MNT_値引
        nebi.Show()
        ' A 小計値引 code of 9 is outside 1-8.
        nebi.txtKUBUN.Text = "2"
        nebi.txtKEYDATA.Text = "9"
        Run(nebi, "btnHYOJI_Click")
        Assert.Equal("小計値引コードは１～８を入力してください", nebi.lblERRMSG.Text)
        nebi.Close()

        ' 理由: a locked reason cannot be opened
        Exec("zalvitia_regi", "INSERT INTO m_riyu (chain, D0010, D0020, D0030, D0040, D0050) VALUES (8, '1', 9, '調剤未収', '0', '1')")
        Dim riyu As New ZALVITIA.frm75MNT_理由
        riyu.Show()
        riyu.txtKUBUN.Text = "1"
        Enter(riyu, "txtKUBUN_KeyPress")
        ' The locked reason is listed first and greyed.
        Assert.Equal(Drawing.Color.LightGray, riyu.lvwICHIRAN.Items(0).BackColor)
        riyu.txtCODE.Text = "9"
        Run(riyu, "btnHYOJI_Click")
        Assert.Equal("調剤未収は変更・削除できません。", riyu.lblERRMSG.Text)
        Assert.False(riyu.pnlNAIYO.Visible)
        riyu.Close()

        ' 店舗: the register user must exist and its password must match
        Dim tenp As New ZALVITIA.frm84MNT_店舗
        tenp.Show()
        tenp.txtCODE.Text = "3"
        Run(tenp, "btnHYOJI_Click")
        tenp.txtNAME.Text = "三号店"
        ' No register user matches this id.
        tenp.txtUSERID.Text = "18999"
        Run(tenp, "btnUPDATE_Click")
        Assert.Equal("ユーザーIDが未登録です。", tenp.lblERRMSG.Text)
        tenp.txtUSERID.Text = "18001"
        tenp.txtPASSWORD.Text = "wrong"
        Run(tenp, "btnUPDATE_Click")
        Assert.Equal("パスワードが一致しません。", tenp.lblERRMSG.Text)
        ' Neither refused save created a store row or linked the user.
        Assert.Equal(0L, Regi("SELECT COUNT(*) FROM m_tenp WHERE chain = 8"))
        Assert.Equal("0", Scalar("zalvitia_vendor", "SELECT chain FROM m_onregiusr1 WHERE userid = 8001"))
        tenp.Close()
    End Sub

    <Fact>
    Public Sub KeyAssignmentShowsTheNameOfTheDiscountOnTheKey()
        ' Both discounts have code 3, so the name shown depends on the kind.
        Exec("zalvitia_regi", "INSERT INTO m_nebi (chain, D0010, D0020, D0030, D0040) VALUES (8, 1, 3, '見切り', '1'), (8, 2, 3, '小計三', '3')")
        ' The key to show has code "3" and no caption or colours.
        ZALVITIA.mod74DBマスタ定義.M_PSET = New ZALVITIA.mod74DBマスタ定義.M_PSET_REC With {.D0050 = "3", .D0060 = "", .D0070 = "", .D0080 = ""}
        For Each k In {New With {.Kind = "単品値引", .Name = "見切り"}, New With {.Kind = "小計値引", .Name = "小計三"}}
            ZALVITIA.mod74DBマスタ定義.frm81MNT_キー割付_KUBUN = k.Kind
            Dim frm As New ZALVITIA.frm81MNT_キー割付
            frm.Show()
            ' Kind 単品値引 must show 見切り and kind 小計値引 must show 小計三 for the same code.
            Assert.Equal(k.Name, frm.lblNAME.Text)
            frm.Close()
        Next
    End Sub

End Class
