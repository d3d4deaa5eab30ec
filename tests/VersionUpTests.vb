''' <summary>
''' The version-up: VERSION_UP_SYORI reads version.txt from the update server,
''' frm06VERSIONUP downloads and unpacks the zip it names, and ONPUPD2.exe UPDATE copies it over
''' the program folder. Each test lays out its own program folder (VersionUp\ZALVITIA) and its own
''' update folder on the HTTP stand-in (stubs/www/update/ZALVITIA10, UPDKBN "10"), and removes both.
''' </summary>
Public Class VersionUpTests
    Implements IDisposable

    Private ReadOnly SysPath As String = Path.GetFullPath(Path.Combine("VersionUp", "ZALVITIA"))
    Private ReadOnly WwwPath As String = Path.GetFullPath(Path.Combine("..", "..", "..", "stubs", "www", "update", "ZALVITIA10"))
    Private ReadOnly OnpupdExe As String = GetType(ONPUPD.mod10COMMON).Assembly.Location
    Private ReadOnly Saved() As String = {ZALVITIA.mod00MAIN.SYS_SYS_PATH, ZALVITIA.mod00MAIN.SYS_UPD_PATH,
                                          ZALVITIA.mod00MAIN.SYS_LOG_PATH, ZALVITIA.mod92MYSQL.M_ONPHRUSR.UPDKBN}

    Public Sub New()
        For Each folder In {"UPD\Back", "UPD\Down", "Bin"}
            Directory.CreateDirectory(Path.Combine(SysPath, folder.Replace("\", Path.DirectorySeparatorChar)))
        Next
        Directory.CreateDirectory(WwwPath)
        ZALVITIA.mod00MAIN.SYS_SYS_PATH = SysPath
        ZALVITIA.mod00MAIN.SYS_UPD_PATH = SysPath & "\UPD"
        ZALVITIA.mod00MAIN.SYS_LOG_PATH = SysPath & "\LOG"
        ZALVITIA.mod92MYSQL.M_ONPHRUSR.UPDKBN = "10"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Path.GetDirectoryName(SysPath), True)
        Directory.Delete(WwwPath, True)
        ZALVITIA.mod00MAIN.SYS_SYS_PATH = Saved(0)
        ZALVITIA.mod00MAIN.SYS_UPD_PATH = Saved(1)
        ZALVITIA.mod00MAIN.SYS_LOG_PATH = Saved(2)
        ZALVITIA.mod92MYSQL.M_ONPHRUSR.UPDKBN = Saved(3)
    End Sub

    ''' <summary>
    ''' Runs VERSION_UP_SYORI of a main form while a UI timer presses the buttons of
    ''' frm06VERSIONUP as they show: 次へ, then 終了 once unpacked, or 戻る after a failure. Each
    ''' press is noted in pages with the message shown.
    ''' </summary>
    Private Function VersionUp(pages As List(Of String)) As Boolean
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                Dim f = System.Windows.Forms.Application.OpenForms.OfType(Of ZALVITIA.frm06VERSIONUP)().FirstOrDefault()
                If f Is Nothing OrElse Not Shown(f) Then Return
                Dim button = If(f.btnEND.Visible, f.btnEND, If(f.btnNEXT.Enabled, f.btnNEXT, If(f.btnBACK.Visible, f.btnBACK, Nothing)))
                If button Is Nothing Then Return
                pages.Add(button.Name & " " & f.lblMSG1.Text)
                button.PerformClick()
            End Sub
        timer.Start()
        Using main As New ZALVITIA.frm00MAIN
            VersionUp = main.VERSION_UP_SYORI()
        End Using
        timer.Dispose()
    End Function

    Private Sub ServerVersion(fileName As String)
        File.WriteAllText(Path.Combine(WwwPath, "version.txt"), fileName)
    End Sub

    Private Function LogLines(Optional contains As String = "") As String()
        Dim log = Path.Combine(SysPath, "LOG", "LOG" & Format(Now, "dd") & ".txt")
        Return If(File.Exists(log), File.ReadAllLines(log).Where(Function(l) l.Contains(contains)).ToArray(), {})
    End Function

    ''' <summary>Waits until ONPUPD2.exe UPDATE has run and the Bin\ZALVITIA.exe it starts again has logged its start.</summary>
    Private Sub WaitForRestart()
        For i = 1 To 300
            If LogLines("◆ONPUPD 開始").Length = 2 Then Return
            Threading.Thread.Sleep(100)
        Next
        Assert.Fail("ONPUPD did not start Bin\ZALVITIA.exe: " & String.Join(vbLf, LogLines()))
    End Sub

    <Fact>
    Public Sub NoNewerVersionStartsNormally()
        Dim pages As New List(Of String)
        Assert.False(VersionUp(pages))   'version.txt unreachable
        ServerVersion("ZALVITIA_10.0.zip")
        File.WriteAllText(Path.Combine(SysPath, "UPD", "Down", "version.old"), "ZALVITIA_10.0.zip")
        Assert.False(VersionUp(pages))
        Assert.Empty(pages)
    End Sub

    <Fact>
    Public Sub NewerVersionIsDownloadedUnpackedAndAppliedByOnpupd()
        ' The new version holds a marked file and, as its ZALVITIA.exe, a copy of ONPUPD, which
        ' only logs its start when ONPUPD starts it again.
        Dim package = Path.Combine(Path.GetDirectoryName(SysPath), "package")
        Directory.CreateDirectory(Path.Combine(package, "Bin"))
        File.WriteAllText(Path.Combine(package, "Bin", "VersionUp.txt"), "new")
        File.Copy(OnpupdExe, Path.Combine(package, "Bin", "ZALVITIA.exe"))
        Process.Start(New ProcessStartInfo("zip", "-qr " & Path.Combine(WwwPath, "ZALVITIA_10.1.zip") & " Bin") With
                      {.WorkingDirectory = package, .UseShellExecute = False}).WaitForExit()
        File.Copy(OnpupdExe, Path.Combine(SysPath, "Bin", "ONPUPD.exe"))
        ServerVersion("ZALVITIA_10.1.zip")

        Dim pages As New List(Of String)
        Assert.True(VersionUp(pages))
        Assert.Equal({"btnNEXT チェーン店舗管理システム ZALVITIA の新しいプログラムが存在します。",
                      "btnEND チェーン店舗管理システム ZALVITIA のバージョンアップを完了しました。"}, pages)
        WaitForRestart()
        Assert.Single(LogLines("◆ONPUPD 開始 UPDATE"))
        Assert.Equal("new", File.ReadAllText(Path.Combine(SysPath, "Bin", "VersionUp.txt")))
        Assert.False(VersionUp(pages))   'the next start finds no newer version
        Assert.Equal(2, pages.Count)
    End Sub

    <Fact>
    Public Sub FailedDownloadOrUnpackShowsItsMessageAndGoesBack()
        ServerVersion("ZALVITIA_10.9.zip")   'not on the server
        Dim pages As New List(Of String)
        Assert.False(VersionUp(pages))
        Assert.Equal("btnBACK チェーン店舗管理システム ZALVITIA のバージョンアップに失敗しました", pages.Last())
        Assert.False(File.Exists(Path.Combine(SysPath, "Bin", "ONPUPD2.exe")))
        File.WriteAllText(Path.Combine(WwwPath, "ZALVITIA_10.8.zip"), "not a zip")
        ServerVersion("ZALVITIA_10.8.zip")
        Assert.False(VersionUp(pages))
        Assert.Equal("btnBACK チェーン店舗管理システム ZALVITIA のバージョンアップに失敗しました", pages.Last())
        Assert.False(File.Exists(Path.Combine(SysPath, "Bin", "ONPUPD2.exe")))
    End Sub

    <Fact>
    Public Sub BackupsBeyondTenAreRemovedOldestFirst()
        For i = 1 To 12
            File.WriteAllText(Path.Combine(SysPath, "UPD", "Back", "ZALVITIA_" & (20240100 + i) & ".zip"), "")
        Next
        VersionUp(New List(Of String))
        Dim left = Directory.GetFiles(Path.Combine(SysPath, "UPD", "Back")).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f)
        Assert.Equal(Enumerable.Range(3, 10).Select(Function(i) "ZALVITIA_" & (20240100 + i) & ".zip"), left)
    End Sub

    <Fact>
    Public Sub OnpupdWithoutUnpackedFilesLogsTheErrorKeepsTheOldVersionAndStartsZalvitia()
        File.Copy(OnpupdExe, Path.Combine(SysPath, "Bin", "ONPUPD2.exe"))
        File.Copy(OnpupdExe, Path.Combine(SysPath, "Bin", "ZALVITIA.exe"))
        Process.Start(SysPath & "\Bin\ONPUPD2.exe", "UPDATE")
        WaitForRestart()
        Assert.Single(LogLines("ONPUPD ERROR"))
        Assert.False(File.Exists(Path.Combine(SysPath, "UPD", "Down", "version.old")))
    End Sub

    <Fact>
    Public Sub OnpupdLogOfTheDayOfMonthIsEmptiedWhenLastWrittenOnAnotherDate()
        ONPUPD.mod10COMMON.SYS_SYS_PATH = SysPath
        Dim log = Path.Combine(SysPath, "LOG", "LOG" & Format(Now, "dd") & ".txt")
        Directory.CreateDirectory(Path.GetDirectoryName(log))
        File.WriteAllText(log, "last month" & vbCrLf)
        File.SetLastWriteTime(log, Now.AddMonths(-1))
        ONPUPD.mod10COMMON.TraceOut("first")
        ONPUPD.mod10COMMON.TraceOut("second")
        Assert.Equal({",first", ",second"}, File.ReadAllLines(log).Select(Function(l) l.Substring(l.LastIndexOf(","))))
    End Sub

End Class
