''' <summary>The Installer (001_Install): the terms page and the install steps of frm10MEISAI.</summary>
Public Class InstallTests

    ''' <summary>
    ''' Rules.Add stores each firewall rule under a key named after the rule; this is the one the
    ''' installer adds.
    ''' </summary>
    Private Const RuleKey As String = "Software\HNetCfg\FirewallRules\薬局チェーン店管理システム【ZALVITIA】"

    ''' <summary>Closes the first open form of type formType as soon as a modal loop shows it.</summary>
    Private Shared Sub CloseWhenOpen(formType As Type)
        ' A Windows Forms timer ticks on the UI thread, so it still runs while a modal dialog
        ' holds the caller; it stops after closing one form.
        Dim t As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms
                                   If f.GetType() Is formType AndAlso Shown(f) Then t.Stop() : f.Close() : Exit For
                               Next
                           End Sub
        t.Start()
    End Sub

    <Fact>
    Public Sub TermsMustBeReadBeforeNextIsEnabled()
        Dim page As New Install.frm02PAGE2
        page.Show()
        ' Ticking the box before the terms were opened is undone: the error label shows and Next
        ' stays off.
        page.chkKIYAKU.Checked = True
        Assert.True(page.lblERRMSG.Visible)
        Assert.False(page.chkKIYAKU.Checked)
        Assert.False(page.btnNEXT.Enabled)

        ' Armed first, since opening the terms is modal and would block the test until closed.
        CloseWhenOpen(GetType(Install.frm30KIYAKU))
        Invoke(page, "picKIYAKU_Click", Nothing, EventArgs.Empty)
        page.chkKIYAKU.Checked = True
        Assert.False(page.lblERRMSG.Visible)
        Assert.True(page.btnNEXT.Enabled)

        Invoke(page, "btnBACK_Click", Nothing, EventArgs.Empty)
        Assert.True(page.IsDisposed)
    End Sub

    <Fact>
    Public Sub InstallExtractsThePackageAndRegistersIt()
        Dim work = Path.Combine(Path.GetTempPath(), "install-" & Guid.NewGuid().ToString("N"))
        Dim source = Path.Combine(work, "src"), setup = Path.Combine(work, "setup"), target = Path.Combine(work, "target")
        Dim exe = GetType(ZALVITIA.mod00MAIN).Assembly.Location
        Directory.CreateDirectory(Path.Combine(source, "Bin"))
        Directory.CreateDirectory(setup)
        ' The packaged program is this build's main assembly, so its file version is what the
        ' uninstall entry must carry.
        File.Copy(exe, Path.Combine(source, "Bin", "ZALVITIA.exe"))
        File.WriteAllText(Path.Combine(source, "Bin", "ONPUNI.exe"), "uninstaller")
        IO.Compression.ZipFile.CreateFromDirectory(source, Path.Combine(setup, "ZALVITIA_9.zip"))
        ' Shortcut creation needs the desktop folder to exist.
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory))
        ' Removes a rule left by an earlier run, so the checks see only this run's rule.
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(RuleKey, False)

        Dim here = Directory.GetCurrentDirectory()
        ' The installer runs with setup as the current directory, where the package zip lies.
        Directory.SetCurrentDirectory(setup)
        Try
            Install.mod00MAIN.SYS_PATH_FORM = target
            CloseWhenOpen(GetType(Install.frm20END))
            ' Fires the install steps directly; frm20END, shown at the end, is closed by the timer
            ' armed above.
            Invoke(New Install.frm10MEISAI, "Timer1_Tick", Nothing, EventArgs.Empty)
        Finally
            Directory.SetCurrentDirectory(here)
        End Try

        Dim bin = target & "\ZALVITIA\Bin\"
        Assert.True(File.Exists(bin & "ZALVITIA.exe"))
        Assert.Equal(target, Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\RalreVo\ONRegi").GetValue("Path"))
        For Each link In {Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory) & "\薬局チェーン店管理.lnk",
                          Environment.GetFolderPath(Environment.SpecialFolder.StartMenu) & "\薬局チェーン店管理【ZALVITIA】.lnk"}
            ' Each shortcut is a text file of lines, so its target shows up as a TargetPath line.
            Assert.Contains("TargetPath=" & bin & "ZALVITIA.exe", File.ReadAllLines(link))
        Next
        Dim programs = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\RalreVo\ONPUNI.exe"
        Assert.Equal("uninstaller", File.ReadAllText(programs))
        Dim uninstall = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\ZALVITIA")
        Assert.Equal(Diagnostics.FileVersionInfo.GetVersionInfo(exe).FileVersion, uninstall.GetValue("DisplayVersion"))
        Assert.Equal("""" & programs & """", uninstall.GetValue("UninstallString"))
        Dim rule = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(RuleKey)
        ' The rule's application path is compared in lower case, unlike the install path.
        Assert.Equal(target & "\zalvitia\bin\zalvitia.exe", rule.GetValue("Applicationname"))
        Assert.Equal(6, rule.GetValue("Protocol"))
        Assert.Equal("True", rule.GetValue("Enabled"))
        Directory.Delete(work, True)
    End Sub

End Class
