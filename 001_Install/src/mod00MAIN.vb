''' <summary>
''' Holds shared installer state and the steps that register the application: a desktop shortcut, a
''' Start-menu shortcut, an Add/Remove Programs entry with a copied uninstaller, and a firewall
''' rule. Each registration step builds its paths from SYS_PATH_FORM, so the install root must be
''' stored there first. The registry step also expects ZALVITIA.exe and ONPUNI.exe to exist under
''' ZALVITIA\Bin. frm20_MSG and frm20_RET pass a message into frm90MSGBOX and carry its answer back.
''' </summary>
Module mod00MAIN
    Public SYS_FROM As String
    Public SYS_BLACKBACK_FORM As String
    Public SYS_ACCESS_INST As String
    Public SYS_PATH_FORM As String
    ''' <summary>
    ''' The caller sets this before showing frm90MSGBOX, and that form displays it.
    ''' </summary>
    Public frm20_MSG As String
    ''' <summary>
    ''' Reads "NO" after the dialog loads, and "YES" only if OK was clicked; the caller checks it
    ''' after the dialog closes.
    ''' </summary>
    Public frm20_RET As String
    Public SYS_END As String = ""
    Public SYS_PAGE As Int32 = 1
    '---------------------------------------------------------------------------------------
    '   Beep
    '   Windows のスピーカーを鳴らす
    '   int Beep( DWORD dwFreq , DWORD dWDlong )
    '   dwFreq As Long   ' 周波数
    '   dwDlong As long  ' 検証時間
    '---------------------------------------------------------------------------------------
    Private Declare Function Beep Lib "KERNEL32.DLL" _
  (ByVal dwFlags As Integer, _
   ByVal dwDuration As Integer) As Integer

    Public Sub ERROR_MESSAGE(ByVal strNAME As String, ByVal strMSG As String)

        ' Plays a 900 Hz tone for 900 ms, then shows the message titled with strNAME plus "
        ' ERROR", e.g. "SETUP" gives "SETUP ERROR".
        Beep(900, 900)
        MsgBox(strMSG, , strNAME & " ERROR")

    End Sub
    Public Sub SHORT_CUT_SAKUSEI()

        Dim strPathDesk As String
        Dim strPathMenu As String


        strPathDesk = System.Environment.GetFolderPath(System.Environment.SpecialFolder.DesktopDirectory)
        Dim fullPathDesk As String = strPathDesk & "\" & "薬局チェーン店管理.lnk"
        Dim s As New IWshRuntimeLibrary.WshShell
        Dim w As IWshRuntimeLibrary.WshShortcut = CType(s.CreateShortcut(fullPathDesk),
                                                        IWshRuntimeLibrary.WshShortcut)

        ' SYS_PATH_FORM must be set before this runs; the shortcut points to ZALVITIA\Bin\ZALVITIA.exe
        ' beneath it.
        w.TargetPath = SYS_PATH_FORM & "\ZALVITIA\Bin\ZALVITIA.exe"
        ' The ", 0" suffix selects the first icon stored in the executable.
        w.IconLocation = SYS_PATH_FORM & "\ZALVITIA\Bin\ZALVITIA.exe" & ", 0"
        w.Description = "薬局チェーン店管理"
        ' The working directory is the desktop folder, not the Bin folder that holds the
        ' executable.
        w.WorkingDirectory = strPathDesk
        w.Save()

        strPathMenu = System.Environment.GetFolderPath(System.Environment.SpecialFolder.StartMenu)

    End Sub

    Public Sub STRAT_MENU_SAKUSEI()
        Dim w As IWshRuntimeLibrary.WshShortcut
        Dim strMenuPath As String
        Dim s As New IWshRuntimeLibrary.WshShell

        ' StartMenu is the current user's Start menu root, so the shortcut appears for this user
        ' only.
        strMenuPath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.StartMenu)
        Dim onfullPathDesk As String = strMenuPath & "\" & "薬局チェーン店管理【ZALVITIA】.lnk"
        w = CType(s.CreateShortcut(onfullPathDesk), IWshRuntimeLibrary.WshShortcut)

        w.TargetPath = SYS_PATH_FORM & "\ZALVITIA\Bin\ZALVITIA.exe"
        w.IconLocation = SYS_PATH_FORM & "\ZALVITIA\Bin\ZALVITIA.exe" & ", 0"
        w.Description = "薬局チェーン店管理【ZALVITIA】"
        w.WorkingDirectory = strMenuPath
        w.Save()
    End Sub
    Public Sub UNINSTALL_PROG_TOUROKU()


        Dim strProgPath As String
        Dim strUninPath As String
        Dim strUNInsPath As String

        strProgPath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ProgramFiles)

        ' Writing under Program Files and, below, under HKLM needs administrator rights, so these
        ' calls fail otherwise.
        If Not System.IO.Directory.Exists(strProgPath & "\RalreVo") Then
            System.IO.Directory.CreateDirectory(strProgPath & "\RalreVo")
        End If

        strUNInsPath = SYS_PATH_FORM & "\ZALVITIA\Bin\ONPUNI.exe"
        strUninPath = strProgPath & "\RalreVo\ONPUNI.exe"

        ' Overwrite is True, so a reinstall replaces an earlier copy; the call throws if
        ' ONPUNI.exe is missing from the source folder.
        System.IO.File.Copy(strUNInsPath, strUninPath, True)

        ' Throws if ZALVITIA.exe is not yet at this path, before any registry value is written.
        Dim version As FileVersionInfo = FileVersionInfo.GetVersionInfo(SYS_PATH_FORM & "\ZALVITIA\Bin\ZALVITIA.exe")

        'アンインストール用のレジストリを作成
        Dim regkey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey( _
            "SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\ZALVITIA", True)


        regkey.SetValue("DisplayIcon", strProgPath & "\RalreVo\ONPUNI.exe" & ",0")
        regkey.SetValue("DisplayName", "薬局チェーン店管理【ZALVITIA】")
        '[アプリケーションの追加と削除]に表示されるバージョン情報
        'キー"DisplayVersion"に値を書き込む
        regkey.SetValue("DisplayVersion", version.FileVersion)
        regkey.SetValue("Publisher", "RalreVo")

        'アンインストールプログラムのパスを書き込み
        'キー名"UninstallString"に値を書き込むと、
        '[アプリケーションの追加と削除]での「削除ボタン」から実行されるアンインストールプログラム
        'のパスを登録できる

        regkey.SetValue("UninstallString", """" & strProgPath & "\RalreVo\ONPUNI.exe" & """")
        regkey.Close()

    End Sub

    ''' <summary>
    ''' Uses late-bound COM objects, so a misspelled property name only fails at run time. The rule
    ''' allows TCP for the given executable path.
    ''' </summary>
    Public Sub FireWallAddNewRule(ByVal strProgramPath As String)
        Dim objFirewall As Object
        Dim objNewRule As Object

        objFirewall = CreateObject("HNetCfg.FwPolicy2")

        objNewRule = CreateObject("HNetCfg.FWRule")

        objNewRule.Name = "薬局チェーン店管理システム【ZALVITIA】"
        objNewRule.Applicationname = strProgramPath
        objNewRule.Protocol = 6 'NET_FW_IP_PROTOCOL_TCP
        ' Only the profiles active at install time are covered, e.g. on a private network only the
        ' private profile gets the rule.
        objNewRule.Profiles = objFirewall.CurrentProfileTypes
        objNewRule.Enabled = True
        objNewRule.Action = 1 'Allow

        objFirewall.Rules.Add(objNewRule)
    End Sub

End Module
