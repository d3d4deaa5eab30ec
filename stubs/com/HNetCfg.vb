' Stand-in for the Windows Firewall COM objects HNetCfg.FwPolicy2 and HNetCfg.FWRule, which have
' no host outside Windows. CreateObject finds these classes by their ProgId. Only the members
' that the Installer's FireWallAddNewRule uses. Rules.Add keeps each rule in the registry under
' HKEY_CURRENT_USER\Software\HNetCfg\FirewallRules\<Name>, where a run can read it.
Namespace HNetCfg

    <System.Runtime.InteropServices.ProgId("HNetCfg.FwPolicy2")>
    Public Class FwPolicy2
        Public ReadOnly Property CurrentProfileTypes As Integer = 1
        Public ReadOnly Property Rules As New FwRules
    End Class

    Public Class FwRules
        Public Sub Add(ByVal rule As Object)
            Using key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\HNetCfg\FirewallRules\" & rule.Name)
                key.SetValue("Applicationname", rule.Applicationname)
                key.SetValue("Protocol", rule.Protocol)
                key.SetValue("Profiles", rule.Profiles)
                key.SetValue("Enabled", rule.Enabled.ToString())
                key.SetValue("Action", rule.Action)
            End Using
        End Sub
    End Class

    <System.Runtime.InteropServices.ProgId("HNetCfg.FWRule")>
    Public Class FWRule
        Public Property Name As String
        Public Property Applicationname As String
        Public Property Protocol As Integer
        Public Property Profiles As Integer
        Public Property Enabled As Boolean
        Public Property Action As Integer
    End Class

End Namespace
