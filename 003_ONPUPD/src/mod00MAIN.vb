''' <summary>
''' Start of the updater. ZALVITIA starts it as "ONPUPD2.exe UPDATE" after frm06VERSIONUP has
''' unpacked the new version into UPD\Down\ZALVITIA.
''' </summary>
Module mod00MAIN

    Public Sub Main()
        'システムフォルダを設定（Binの上）
        Dim sPATH As String = My.Application.Info.DirectoryPath
        ' Run from a Bin folder, the system path is its parent: the last four characters, "\Bin",
        ' are cut. Other spellings such as "bin" fall back to the fixed default.
        If Strings.Right(sPATH, 3) = "BIN" Or Strings.Right(sPATH, 3) = "Bin" Then
            SYS_SYS_PATH = Strings.Left(sPATH, sPATH.Length - 4)
        Else
            SYS_SYS_PATH = "C:\ZALVITIA"
        End If
        SYS_PARA_KBN = If(Environment.GetCommandLineArgs().Length > 1, Environment.GetCommandLineArgs()(1), "")
        TraceOut("◆ONPUPD 開始 " & SYS_PARA_KBN)

        If SYS_PARA_KBN = "UPDATE" Then
            Try
                Dim strDOWN As String = SYS_SYS_PATH & "\UPD\Down"
                For Each strFILE As String In System.IO.Directory.GetFiles(strDOWN & "\ZALVITIA", "*", System.IO.SearchOption.AllDirectories)
                    ' Each file keeps its path below the package folder, so
                    ' Down\<package>\Bin\x.dll lands in <system>\Bin\x.dll, overwriting the old
                    ' file.
                    Dim strDEST As String = SYS_SYS_PATH & strFILE.Substring((strDOWN & "\ZALVITIA").Length)
                    System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName(strDEST))
                    System.IO.File.Copy(strFILE, strDEST, True)
                    TraceOut("COPY " & strDEST)
                Next
                '同じバージョンを再度取得しないように
                System.IO.File.Copy(strDOWN & "\version.txt", strDOWN & "\version.old", True)
                TraceOut("◆バージョンアップ完了")
            Catch ex As Exception
                Call ERROR_MESSAGE("ONPUPD", ex.Message)
            End Try
            ' The main program is restarted even when copying failed.
            Process.Start(System.IO.Path.Combine(SYS_SYS_PATH, "Bin", "ZALVITIA.exe"))
        End If
    End Sub

End Module
