' Appends timestamped trace records to a day-of-month log file under SYS_SYS_PATH\LOG, and offers
' Shift_JIS byte-length and byte-substring helpers. ERROR_MESSAGE writes through TraceOut, which
' reads the module's path and application name on each call.
Option Explicit On
Module mod10COMMON

    Public SYS_SYS_PATH As String
    Public SYS_PARA_KBN As String
    Public SYS_APP_NAME As String = "ONRUPD"

    Public Sub TraceOut(ByVal strMSG As String, Optional ByVal intKUBUN As Integer = 0, Optional ByVal intDBWRT As Integer = 0)
        Try
            Dim i As Integer
            Dim strFNAME As String
            Dim strSAVE As String
            Dim LineCount As Integer

            LineCount = Math.Ceiling(strMSG.Length / 100)

            ' Creates the LOG folder on first use; this and any later failure is ignored by the
            ' empty Catch.
            If Dir(SYS_SYS_PATH & "\LOG", FileAttribute.Directory) = "" Then MkDir(SYS_SYS_PATH & "\LOG")

            strSAVE = ""
            strSAVE = strSAVE & Format(Now, "MM/dd HH:mm:ss") & ","
            ' The Mid statement overwrites each CR LF pair in place with "<>" without changing the
            ' length, so each record stays on one line.
            For i = 1 To Len(strMSG)
                If Mid(strMSG, i, 2) = vbCrLf Then
                    Mid(strMSG, i, 2) = "<>"
                End If
            Next
            ' Pads, then cuts, to a fixed width: "PC1" becomes "PC1" followed by seven spaces.
            strSAVE = strSAVE & Microsoft.VisualBasic.Left(My.Computer.Name & Space(10), 10) & ","
            strSAVE = strSAVE & Microsoft.VisualBasic.Left(SYS_APP_NAME & Space(8), 8) & ","
            strSAVE = strSAVE & strMSG

            ' Only the day of the month is in the name, so LOG05.txt is reused every month.
            strFNAME = "LOG" & Format(Now, "dd") & ".txt"
            Dim strFPathName = SYS_SYS_PATH & "\LOG\" & strFNAME
            If System.IO.File.Exists(strFPathName) Then
                ' A file last written on an earlier date is emptied first, so it holds only
                ' today's records.
                If Format(System.IO.File.GetLastWriteTime(strFPathName), "yyyy/MM/dd") <> Format(Now, "yyyy/MM/dd") Then
                    FileOpen(66, strFPathName, OpenMode.Output)
                    FileClose(66)
                End If
            Else
                FileOpen(66, strFPathName, OpenMode.Output)
                FileClose(66)
            End If

            FileOpen(66, strFPathName, OpenMode.Append)
            PrintLine(66, strSAVE)
            FileClose(66)

        Catch ex As Exception

        End Try

    End Sub

    Public Sub ERROR_MESSAGE(ByVal strNAME As String, ByVal strMSG As String)
        Call TraceOut(strNAME & " ERROR", 1, 1)
        Call TraceOut(strMSG, 1, 1)
    End Sub

    Public Function LenB(ByVal strTEXT As String) As Integer
        Return System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(strTEXT)
    End Function

    Public Function MidB(ByVal strTEXT As String, intSTART As Integer, intByteSize As Integer) As String
        With System.Text.Encoding.GetEncoding("Shift_JIS")
            Dim byteStrTEXT() As Byte = .GetBytes(strTEXT)
            ' intSTART is 1-based, and the size is clamped to the bytes left: 10 bytes, start 8,
            ' size 5 returns 3 bytes.
            If intByteSize > (byteStrTEXT.Length - intSTART + 1) Then intByteSize = (byteStrTEXT.Length - intSTART + 1)
            Return .GetString(byteStrTEXT, intSTART - 1, intByteSize)
        End With
    End Function

End Module
