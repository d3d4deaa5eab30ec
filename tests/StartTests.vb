Imports ZALVITIA

''' <summary>The start sequence of frm00MAIN against the relay (chain 3).</summary>
Public Class StartTests

    ''' <summary>
    ''' Database holding m_chain and m_onphrusr.
    ''' </summary>
    Private Const Vendor As String = "zalvitia_vendor"

    ''' <summary>Moves this PC's own m_onphrusr rows aside for the test and back afterwards.</summary>
    ' Outside a Bin folder the program looks for C:\ZALVITIA\BIN\belsanix.txt, a name that Mono's
    ' File.Exists takes literally.
    Private Const DevelopmentFlag As String = "C:\ZALVITIA\BIN\belsanix.txt"

    ''' <summary>
    ''' Removes the development flag, then prefixes 'saved:' to every m_onphrusr row for this PC's
    ''' MAC addresses so the PC looks unregistered. Even when body fails, it deletes the rows body
    ''' registered and strips the 6-character prefix (SUBSTRING from position 7).
    ''' </summary>
    Private Sub AsUnregisteredPc(body As Action)
        ' -f lets this succeed when the flag file is absent.
        Process.Start("rm", "-f '" & DevelopmentFlag & "'").WaitForExit()
        ' Fills MAC_ADDR; only its first MAC_ADDR_CNT entries are used.
        GET_MACADDR()
        Dim macs = String.Join(",", MAC_ADDR.Take(MAC_ADDR_CNT).Select(Function(m) "'" & m & "'"))
        Exec(Vendor, "UPDATE m_onphrusr SET macaddr = CONCAT('saved:', macaddr) WHERE macaddr IN (" & macs & ")")
        Try
            body()
        Finally
            Exec(Vendor, "DELETE FROM m_onphrusr WHERE macaddr IN (" & macs & ")")
            Exec(Vendor, "UPDATE m_onphrusr SET macaddr = SUBSTRING(macaddr, 7) WHERE macaddr LIKE 'saved:%'")
        End Try
    End Sub

    <Fact>
    Public Sub FirstStartRegistersThePcAndTheMenuShowsChainAndUserUntilEscCloses()
        ' Chain 3 with password pass3, the one the dialog is given below.
        UseChain(3, "pass3")
        AsUnregisteredPc(
            Sub()
                Dim messages As New List(Of String)
                ' Set up before the main form opens, because its Load shows this dialog and the
                ' timer acts from inside that dialog's loop.
                WhenShown(Of frm93ユーザーＩＤ取得)(
                    Sub(f)
                        ' Tries empty fields, then chain 3 with a wrong password, then the right
                        ' one, keeping each error text.
                        Click(f, "btnUPDATE_Click") : messages.Add(f.lblERRMSG.Text)
                        f.txtCHAIN.Text = "3" : f.txtPSWD.Text = "wrong"
                        Click(f, "btnUPDATE_Click") : messages.Add(f.lblERRMSG.Text)
                        f.txtPSWD.Text = "pass3"
                        Click(f, "btnUPDATE_Click")
                    End Sub)
                Dim main As New frm00MAIN
                main.Show()
                ' Stops the start timer so nothing further runs after Load.
                main.timSTART.Enabled = False
                Assert.Equal({"チェーンＩＤを入力してください", "チェーンＩＤ又はパスワードに誤りがあります。"}, messages)
                ' Registration wrote a row for this PC's address in chain 3. The menu is expected
                ' to show its userid plus 10000.
                Dim userid = CInt(Scalar(Vendor, "SELECT userid FROM m_onphrusr WHERE macaddr = @p0 AND chain = 3", M_ONPHRUSR.MACADDR))
                Assert.Equal("3 テストチェーン3", main.lblCHAIN.Text)
                Assert.Equal(CStr(10000 + userid), main.lblUSERID.Text)

                ' With no store in M_TENP the register reports refuse to open.
                M_TENP_CNT = 0
                ' Records and answers the confirmation that F1 brings up.
                WhenShown(Of frm91確認)(Sub(f)
                                            messages.Add(f.lblMSG1.Text)
                                            Click(f, "btnYES_Click")
                                        End Sub)
                Click(main, "btnFKEY01_Click")
                Assert.StartsWith("管理する店舗が登録されていないため", messages.Last())

                ' 終了 asks first; yes closes and writes the output settings back.
                M_ONPHRUSR.OUTPRT = "PDF" : M_ONPHRUSR.OUTDIR = "/tmp/out"
                ' Answers 終了's question with yes.
                WhenShown(Of frm92選択)(Sub(f) Click(f, "btnYES_Click"))
                Click(main, "btnESC_Click")
                Assert.True(main.IsDisposed)
                ' The output settings set above are expected in this user's row.
                Assert.Equal("PDF /tmp/out", Scalar(Vendor, "SELECT CONCAT(outprt, ' ', outdir) FROM m_onphrusr WHERE userid = @p0", userid))
            End Sub)
    End Sub

    <Fact>
    Public Sub DevelopmentModeLetsTheChainBeChosen()
        UseChain(3, "pass3")
        AsUnregisteredPc(
            Sub()
                ' Adds a registration for chain 1, so chain 3 can only come from the choice made
                ' in the chain switch form.
                Exec(Vendor, "INSERT INTO m_onphrusr (macaddr, chain) VALUES (@p0, 1)", MAC_ADDR(0))
                ' The flag file puts the program in development mode.
                Process.Start("touch", "'" & DevelopmentFlag & "'").WaitForExit()
                Try
                    WhenShown(Of frm90チェーン切替)(
                        Sub(f)
                            ' Chooses the entry whose text begins with '3 '.
                            f.cmbDBPATH.SelectedIndex = f.cmbDBPATH.Items.Cast(Of String).ToList().FindIndex(Function(s) s.StartsWith("3 "))
                            Click(f, "btnSTART_Click")
                        End Sub)
                    Dim main As New frm00MAIN
                    main.Show()
                    main.timSTART.Enabled = False
                    Assert.Equal("3 テストチェーン3", main.lblCHAIN.Text)
                    main.Dispose()
                Finally
                    ' Removed in every case so later tests start outside development mode.
                    Process.Start("rm", "'" & DevelopmentFlag & "'").WaitForExit()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub PasswordIsSetAtFirstStartAndCheckedLater()
        UseChain(3)
        ' TEST-3 is used as the PC's address, in a chain-3 row with no password yet.
        Exec(Vendor, "DELETE FROM m_onphrusr WHERE macaddr = 'TEST-3'")
        Exec(Vendor, "INSERT INTO m_onphrusr (macaddr, chain) VALUES ('TEST-3', 3)")
        ' With PASSWD empty, the form is expected to take a new password and mail address rather
        ' than check one.
        M_ONPHRUSR.MACADDR = "TEST-3" : M_ONPHRUSR.PASSWD = ""

        Dim first As New frm02PSWDIN
        first.Show()
        first.txtPSWD2.Text = "abcd" : first.txtPSWD3.Text = "abcd" : first.txtMAILADR.Text = "owner3@example.com"
        Click(first, "btnOK_Click")
        Assert.True(first.IsDisposed)
        Assert.Equal("abcd owner3@example.com", Scalar(Vendor, "SELECT CONCAT(passwd, ' ', mailadr) FROM m_onphrusr WHERE macaddr = 'TEST-3'"))

        Dim later As New frm02PSWDIN
        later.Show()
        ' A wrong password keeps the form open and shows an error.
        later.txtPSWD1.Text = "abce"
        Click(later, "btnOK_Click")
        Assert.Equal("パスワードが違います", later.lblERRMSG.Text)
        later.txtPSWD1.Text = "abcd"
        Click(later, "btnOK_Click")
        Assert.True(later.IsDisposed)
        ' The right password closes the form and sets SYS_TANTOU_KEKKA to OK.
        Assert.Equal("OK", SYS_TANTOU_KEKKA)

        ' A new password reaches the database as typed and the mail address stays.
        Dim change As New frm02PSWDIN
        change.Show()
        change.txtPSWD1.Text = "abcd"
        ' Gives the current password first, then switches the form to taking a new one.
        Click(change, "btnNEWPSWD_Click")
        ' +, # and % followed by hex digits are characters that form and URL encoding treat
        ' specially.
        change.txtPSWD2.Text = "a+b#c%41" : change.txtPSWD3.Text = "a+b#c%41"
        Click(change, "btnOK_Click")
        Assert.True(change.IsDisposed)
        Assert.Equal("a+b#c%41 owner3@example.com", Scalar(Vendor, "SELECT CONCAT(passwd, ' ', mailadr) FROM m_onphrusr WHERE macaddr = 'TEST-3'"))
    End Sub

    <Fact>
    Public Sub RelayAnswersAreReadAsHeaderRowsAndStatus()
        UseChain(3)
        ' Header and status line only: no store, and an unknown chain is not found.
        Assert.Equal(0, M_TENP_CNT)
        Assert.False(M_CHAIN_GET(99999))
        ' A write answers ＳＱＬ実行完了; the same key again fails and is not taken for done.
        M_TENP.D0010 = 1 : M_TENP.D0020 = "本店" : M_TENP.D0030 = "" : M_TENP.D0040 = 3001 : M_TENP.D0050 = ""
        ' The first insert of store 1 succeeds; the second, with the same key, fails.
        Assert.True(M_TENP_INS())
        Assert.False(M_TENP_INS())
        Assert.StartsWith("ERROR", MySQL_REC(0))
        ' Reloading finds exactly the one row written.
        M_TENP_GETALL()
        Assert.Equal(1, M_TENP_CNT)
        Assert.Equal("本店", M_TENP_TB(0).D0020)
    End Sub

End Class
