' Reads and writes a Shift_JIS settings file at a fixed path into the INI_FILE array. Each line
' has the form "NNN:value", and the three-digit number selects the array slot.
Option Strict On
Option Explicit On

Imports System.Text
Imports System.IO

Module mod99システム設定
    ''' <summary>
    ''' Indexes run from 0 to 100. Saving writes slots 1–100, so slot 0 is never written.
    ''' </summary>
    Public INI_FILE(100) As String
    Private INFILE_PATH As String = "C:\ZALVITIA\Bin\ZALVITIA.ini"
    '■プロシージャ名：INI_FILE_READ
    '■機能　：設定ファイル読み込み
    '■戻値　：なし
    Public Sub INI_FILE_READ()
        Dim sr As System.IO.StreamReader
        If File.Exists(INFILE_PATH) = True Then
            Dim enc As Encoding = Encoding.GetEncoding("Shift_JIS")
            sr = New StreamReader(INFILE_PATH, enc)
            Try
                Do While sr.Peek > -1
                    'ファイル読み込み
                    Dim smtp_data As String = sr.ReadLine
                    ' The slot comes from characters 1–3 and the value starts at character 5. For
                    ' example, "007:abc" sets INI_FILE(7) to "abc". A non-numeric slot or one
                    ' above 100 throws after the Finally closes the reader.
                    Dim slot As String = Mid(smtp_data, 1, 3)
                    INI_FILE(CInt(slot)) = Mid(smtp_data, 5)
                Loop
            Finally
                sr.Close()
            End Try
        End If
    End Sub

    '■関数名：INI_FILE_SAVE
    '■機能　：設定ファイルの書き込み
    '■戻値　：なし
    Public Sub INI_FILE_SAVE()
        Dim enc As Encoding = Encoding.GetEncoding("Shift_JIS")
        ' Passing False overwrites the whole file with all 100 slots.
        Dim sw As New System.IO.StreamWriter(INFILE_PATH, False, enc)
        For iii As Integer = 1 To 100
            sw.WriteLine(iii.ToString("D3") & ":" & INI_FILE(iii))
        Next
        sw.Close()
    End Sub

End Module
