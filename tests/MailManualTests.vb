''' <summary>
''' Password mail (frm02PSWDIN → SEND_MAIL → the stand-in mail server) and the operation manual
''' (HELP_GAMEN → frm07OperationManual → the HTTP stand-in). The stand-ins' folders are the ones
''' their own settings name (ZALVITIA_MAIL_INBOX, ZALVITIA_WWW, ZALVITIA_RELAY_LOG), else their defaults.
''' </summary>
Public Class MailManualTests

    ''' <summary>
    ''' Repo is three folders above the working directory, so the default inbox and web folders
    ''' depend on where the test runner starts; these Shared ReadOnly values are worked out once,
    ''' when the class is first used.
    ''' </summary>
    Private Shared ReadOnly Repo As String = Path.GetFullPath(Path.Combine("..", "..", ".."))
    ''' <summary>
    ''' If takes the environment variable when it is set and falls back to the folder under Repo
    ''' when it is Nothing.
    ''' </summary>
    Private Shared ReadOnly Inbox As String = If(Environment.GetEnvironmentVariable("ZALVITIA_MAIL_INBOX"), Path.Combine(Repo, "stubs", "mail", "inbox"))
    Private Shared ReadOnly Www As String = If(Environment.GetEnvironmentVariable("ZALVITIA_WWW"), Path.Combine(Repo, "stubs", "www"))
    ''' <summary>
    ''' The relay log default is an absolute path, not one under Repo, so it does not follow the
    ''' working directory.
    ''' </summary>
    Private Shared ReadOnly RelayLog As String = If(Environment.GetEnvironmentVariable("ZALVITIA_RELAY_LOG"), "/tmp/zalvitia-relay.log")

    <Fact>
    Public Sub PasswordMailReachesTheRegisteredAddress()
        ' SetUpLogin makes a new random address for each call, so MailTo can only match a message
        ' sent by this test.
        Dim addr = SetUpLogin("pw11-yes")
        ' Answering btnYES lets the send go ahead, and notice collects the three lines of the
        ' confirmation that follows.
        Dim notice = SendPassword("btnYES_Click")
        Dim mail = MailTo(addr)
        Assert.NotNull(mail)
        ' The message is parsed before the .eml file is deleted, and the assertions run on the
        ' parsed copy.
        Dim message = MimeKit.MimeMessage.Load(mail)
        File.Delete(mail)
        Assert.Equal("zalvitia@vendor-mail.example", message.From.Mailboxes.Single().Address)
        Assert.Equal(addr, message.To.Mailboxes.Single().Address)
        Assert.Equal("パスワードのお知らせ", message.Subject)
        Assert.Contains("pw11-yes", message.TextBody)
        ' The second line starts with a full-width space before the address, so the label texts
        ' must match exactly.
        Assert.Equal({"あなたのパスワードを", "　" & addr, "に送りました。"}, notice)
    End Sub

    <Fact>
    Public Sub PasswordMailAnsweredNoSendsNothing()
        Dim addr = SetUpLogin("pw11-no")
        ' With btnNO, frm91確認 never opens, so notice stays Nothing and no .eml file carries the
        ' address.
        Dim notice = SendPassword("btnNO_Click")
        Assert.Null(MailTo(addr))
        Assert.Null(notice)
    End Sub

    <Fact>
    Public Sub HelpOpensTheManualPageOfTheScreen()
        Dim name = "担当者設定"
        Dim page = Path.Combine(Www, "help", name & ".pdf")
        ' The help subfolder may not exist yet, and CreateDirectory does nothing when it already
        ' does.
        Directory.CreateDirectory(Path.GetDirectoryName(page))
        File.WriteAllText(page, "%PDF-1.4 test manual " & name)
        ' The log length is taken before the call so that LogSince reads only the lines added
        ' during this test; the log file must already exist.
        Dim before = New FileInfo(RelayLog).Length
        Dim loaded As String = Nothing
        Try
            loaded = ShowManual(Sub() ZALVITIA.mod05COMMON.HELP_GAMEN(name, "H10_02"))
        Finally
            File.Delete(page)
        End Try
        Assert.Contains("test manual " & name, loaded)
        ' AbsolutePath gives the path with the non-ASCII screen name percent-escaped, and the
        ' assertion looks for that form of the request line in the log.
        Assert.Contains("GET " & New Uri("http://pos-docs.example/help/" & name & ".pdf").AbsolutePath & " -> 200", LogSince(before))
    End Sub

    <Fact>
    Public Sub DocumentTitleOpensTheDownloadIndex()
        Dim page = Path.Combine(Www, "download2.htm")
        ' Nothing creates Www here, so that folder must already exist.
        File.WriteAllText(page, "<html><body>test index</body></html>")
        Dim loaded As String = Nothing
        Try
            loaded = ShowManual(Sub() ZALVITIA.mod05COMMON.HELP_GAMEN("ＯＮレジ　ドキュメント", ""))
        Finally
            File.Delete(page)
        End Try
        Assert.Contains("test index", loaded)
    End Sub

    ' ---------------------------------------------------------------- helpers

    ''' <summary>The login state of frm02PSWDIN in memory (the GUI machine's own row stays as it is).</summary>
    Private Shared Function SetUpLogin(password As String) As String
        UseChain(11)
        ' The "N" format has no hyphens, and its first 8 hex digits make the local part unique for
        ' each run.
        Dim addr = "owner-" & Guid.NewGuid().ToString("N").Substring(0, 8) & "@example.com"
        ZALVITIA.mod92MYSQL.M_ONPHRUSR.PASSWD = password
        ZALVITIA.mod92MYSQL.M_ONPHRUSR.MAILADR = addr
        ZALVITIA.mod00MAIN.SYS_MAILADDR = "zalvitia@vendor-mail.example"   ' frm00MAIN_Load, CHABKBN 1
        Return addr
    End Function

    ''' <summary>Clicks パスワード送信, answers frm92選択 with answer and returns the lines of frm91確認 (Nothing when it did not open).</summary>
    Private Shared Function SendPassword(answer As String) As String()
        ' notice stays Nothing unless a tick finds frm91確認 open.
        Dim notice As String() = Nothing
        Dim f As New ZALVITIA.frm02PSWDIN
        ' The Windows Forms timer ticks on the UI thread, and it keeps ticking inside the modal
        ' loops that Click starts, which is how the dialogs get answered; disposing the timer at
        ' End Using stops it.
        Using t As New System.Windows.Forms.Timer With {.Interval = 100}
            AddHandler t.Tick,
                Sub()
                    ' ToArray takes a snapshot, because the clicks close forms and would otherwise
                    ' change OpenForms while it is being enumerated.
                    For Each open As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form).Where(AddressOf Shown).ToArray()
                        If TypeOf open Is ZALVITIA.frm92選択 Then
                            Click(open, answer)
                        ElseIf TypeOf open Is ZALVITIA.frm91確認 Then
                            ' Find searches nested controls too, and (0) requires each of the
                            ' three labels to exist.
                            notice = {"lblMSG1", "lblMSG2", "lblMSG3"}.Select(Function(n) open.Controls.Find(n, True)(0).Text).ToArray()
                            Click(open, "btnYES_Click")
                        End If
                    Next
                End Sub
            t.Start()
            ' This call returns only after the dialogs it opened have been answered and closed.
            Click(f, "btnSENDPSWD_Click")
        End Using
        f.Dispose()
        Return notice
    End Function

    ''' <summary>Runs open (which shows frm07OperationManual modally), closes the manual once its page has loaded (or after 10 s), and returns the page.</summary>
    Private Shared Function ShowManual(open As Action) As String
        Dim loaded As String = Nothing
        ' ticks counts the 100 ms ticks, so more than 100 of them gives the 10-second limit, after
        ' which whatever text is loaded gets taken.
        Dim ticks = 0
        Using t As New System.Windows.Forms.Timer With {.Interval = 100}
            AddHandler t.Tick,
                Sub()
                    ticks += 1
                    For Each manual In System.Windows.Forms.Application.OpenForms.OfType(Of ZALVITIA.frm07OperationManual).Where(AddressOf Shown).ToArray()
                        Dim browser = CType(manual.Controls.Find("WebBrowser1", True)(0), System.Windows.Forms.WebBrowser)
                        ' A page counts as loaded when the browser is Complete and has a Url.
                        If (browser.ReadyState = System.Windows.Forms.WebBrowserReadyState.Complete AndAlso browser.Url IsNot Nothing) OrElse ticks > 100 Then
                            loaded = browser.DocumentText
                            Click(manual, "btnCANCEL_Click")
                        End If
                    Next
                End Sub
            t.Start()
            ' open blocks while the manual is shown modally, and it returns once the tick has
            ' clicked btnCANCEL.
            open()
        End Using
        Return loaded
    End Function

    ''' <summary>The message the stand-in stored for addr (its envelope header), or Nothing.</summary>
    Private Shared Function MailTo(addr As String) As String
        ' Reads every .eml file in full and returns the first whose header names addr; GetFiles
        ' gives no set order, which is why each test uses a unique address.
        Return Directory.GetFiles(Inbox, "*.eml").FirstOrDefault(Function(f) File.ReadAllText(f).Contains("X-Envelope-To: " & addr))
    End Function

    Private Shared Function LogSince(offset As Long) As String
        ' FileShare.ReadWrite lets the log be opened while the relay still has it open for
        ' writing.
        Using s As New FileStream(RelayLog, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            ' Seeking to the earlier length skips what was logged before the test.
            s.Seek(offset, SeekOrigin.Begin)
            Return New StreamReader(s).ReadToEnd()
        End Using
    End Function

End Class
