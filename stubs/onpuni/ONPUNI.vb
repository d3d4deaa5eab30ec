' Stand-in for ONPUNI.exe, the uninstaller that the Installer registers (UNINSTALL_PROG_TOUROKU).
' The real uninstaller is not part of this source; this one only says so.
Module ONPUNI
    Sub Main()
        Console.WriteLine("ONPUNI stand-in: the uninstaller is not part of this source.")
    End Sub
End Module
