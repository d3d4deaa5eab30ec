Imports MySqlConnector

''' <summary>
''' Test data goes straight into the stand-in MariaDB that start.sh runs; the program itself always
''' goes through its relay forms. Each test class works in a chain (and register user ids) of its
''' own, so classes do not see each other's rows.
''' </summary>
Public Module TestDb

    Public Const RelayUrl As String = "http://www.dbrelay-host.example"

    ''' <summary>Runs one statement on database db ("zalvitia_vendor" or "zalvitia_regi"); values are @p0, @p1, ...</summary>
    Public Function Exec(db As String, sql As String, ParamArray values() As Object) As Integer
        Using cmd = Command(db, sql, values)
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    Public Function Scalar(db As String, sql As String, ParamArray values() As Object) As Object
        Using cmd = Command(db, sql, values)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Private Function Command(db As String, sql As String, values() As Object) As MySqlCommand
        Dim con As New MySqlConnection("Server=/run/mysqld/mysqld.sock;Protocol=Unix;User ID=root;Database=" & db & ";CharSet=utf8mb4")
        con.Open()
        Dim cmd As New MySqlCommand(sql, con)
        For i As Integer = 0 To values.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, values(i))
        Next
        AddHandler cmd.Disposed, Sub() con.Dispose()
        Return cmd
    End Function

    ''' <summary>
    ''' Provisions chain code as the vendor does (its m_chain row, pointing at the relay, and its
    ''' M_SYSF function rows 1-300, row 7 holding the screen layout, row 71 the printer), empties the chain's register rows, and sets the program's
    ''' state as frm00MAIN does after the password: M_ONPHRUSR.CHAIN, M_CHAIN, SYS_CHAIN_CODE,
    ''' M_SYSF_TB and M_TENP_TB.
    ''' </summary>
    Public Sub UseChain(code As Integer, Optional password As String = "pass")
        ' As in the program, what the browser engine posts comes back on this (the forms') thread,
        ' not through the test runner's own context.
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Exec("zalvitia_vendor", "DELETE FROM m_chain WHERE chacode = @p0", code)
        Exec("zalvitia_vendor", "INSERT INTO m_chain (chacode, chaname, chapswd, chasver, chabkbn) VALUES (@p0, @p1, @p2, @p3, '1')",
             code, "テストチェーン" & code, password, RelayUrl)
        For Each table As String In {"m_sysf", "m_tenp", "m_tant", "m_bumn", "m_bskb", "m_brui", "m_bru2", "m_bru3", "m_item",
                                     "m_riyu", "m_nebi", "m_tori", "m_sire", "m_pset", "m_bump"}
            Exec("zalvitia_regi", "DELETE FROM " & table & " WHERE chain = @p0", code)
        Next
        Exec("zalvitia_regi", "DELETE FROM m_mstupd WHERE updchcd = @p0", code)
        Exec("zalvitia_regi", "INSERT INTO m_mstupd (updchcd) VALUES (@p0)", code)
        Exec("zalvitia_regi", "INSERT INTO m_sysf (chain, D0010) WITH RECURSIVE n AS (SELECT 1 AS i UNION ALL SELECT i + 1 FROM n WHERE i < 300) SELECT @p0, i FROM n", code)
        Exec("zalvitia_regi", "UPDATE m_sysf SET D0040 = 'CENTER', D0050 = 'NONE', D0060 = '1366', D0070 = '768' WHERE chain = @p0 AND D0010 = 7", code)
        Exec("zalvitia_regi", "UPDATE m_sysf SET D0040 = 'PDF' WHERE chain = @p0 AND D0010 = 71", code)

        ZALVITIA.mod00MAIN.SYS_SYS_PATH = IO.Path.GetFullPath("ZALVITIA")
        ZALVITIA.mod00MAIN.SYS_LOG_PATH = ZALVITIA.mod00MAIN.SYS_SYS_PATH & "\LOG"
        ZALVITIA.mod00MAIN.SYS_UPD_PATH = ZALVITIA.mod00MAIN.SYS_SYS_PATH & "\UPD"
        ZALVITIA.mod92MYSQL.M_ONPHRUSR.CHAIN = code
        Assert.True(ZALVITIA.mod92MYSQL.M_CHAIN_GET(code))
        ZALVITIA.mod00MAIN.SYS_CHAIN_CODE = ZALVITIA.mod92MYSQL.M_CHAIN.CHACODE
        ZALVITIA.mod70MPOSMST.M_SYSF_GETALL()
        ZALVITIA.mod70MPOSMST.M_TENP_GETALL()
    End Sub

    ''' <summary>
    ''' True once form f has been shown and its Load has returned. Mono lists a form and makes it
    ''' Visible before its Load runs (a Load that waits for the relay pumps messages, so a timer
    ''' can see it then), and raises Shown right after Load returns, noting it in shown_raised.
    ''' The helpers that act on the forms the program opens wait for this.
    ''' </summary>
    Public Function Shown(f As Form) As Boolean
        Return f.Visible AndAlso CBool(GetType(Form).GetField("shown_raised", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f))
    End Function

    ''' <summary>Once a form of type T is shown (a dialog the code opens), runs act on it.</summary>
    Public Function WhenShown(Of T As Form)(act As Action(Of T), Optional pick As Func(Of T, Boolean) = Nothing) As Timer
        Dim tm As New Timer With {.Interval = 200}
        AddHandler tm.Tick, Sub()
                                Dim f = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) Shown(x) AndAlso (pick Is Nothing OrElse pick(x)))
                                If f Is Nothing Then Exit Sub
                                tm.Dispose()
                                act(f)
                            End Sub
        tm.Start()
        Return tm
    End Function

    ''' <summary>Calls a form's own (private) handler or routine.</summary>
    Public Function Invoke(target As Object, name As String, ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).Invoke(target, args)
    End Function

    ''' <summary>A form's own (private) field.</summary>
    Public Function Field(target As Object, name As String) As Object
        Return target.GetType().GetField(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(target)
    End Function

    Public Sub Click(target As Object, handler As String)
        Invoke(target, handler, target, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Clicks a report form's プレビュー and closes the preview dialog once it shows.
    ''' </summary>
    Public Sub Preview(frm As Form)
        Using WhenShown(Of PrintPreviewDialog)(Sub(d) d.Close())
            Click(frm, "btnPREVIEW_Click")
        End Using
    End Sub

    ''' <summary>Clicks a report form's 印刷 and answers its print dialog with OK; False when no dialog showed.</summary>
    Public Function PrintWithOk(frm As Form) As Boolean
        Dim answered As Boolean = False
        Using WhenShown(Of Form)(Sub(dlg)
                                     answered = True
                                     dlg.AcceptButton.PerformClick()
                                 End Sub, Function(x) x.GetType().Namespace <> "ZALVITIA")
            Click(frm, "btnPRINT_Click")
        End Using
        Return answered
    End Function

    ''' <summary>
    ''' Waits for the PDF that the PDF printer writes for a job sent after started (cups-pdf puts
    ''' root's jobs in /root/PDF, others in its ANONYMOUS spool) and returns what pdftotext, run
    ''' with options, reads from it.
    ''' </summary>
    Public Function PrintedPdf(started As Date, options As String) As String
        Dim pdf As String = Nothing
        For waited As Integer = 1 To 30
            pdf = {"/root/PDF", "/var/spool/cups-pdf/ANONYMOUS"}.Where(Function(d) Directory.Exists(d)).SelectMany(Function(d) Directory.GetFiles(d, "*.pdf")).FirstOrDefault(Function(f) File.GetLastWriteTime(f) >= started)
            If pdf IsNot Nothing Then Exit For
            Threading.Thread.Sleep(1000)
        Next
        Assert.NotNull(pdf)
        Threading.Thread.Sleep(1000)
        Return Process.Start(New ProcessStartInfo("pdftotext", options & " """ & pdf & """ -") With {.RedirectStandardOutput = True, .UseShellExecute = False}).StandardOutput.ReadToEnd()
    End Function

End Module
