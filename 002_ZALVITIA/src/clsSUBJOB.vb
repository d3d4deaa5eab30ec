' Provides file helpers that write and read Shift-JIS text and rename, copy or delete files by
' replacing targets or by age. Each public function returns 0 on success, or Err.Number on failure
' after storing the error in m_ErrKb, m_ErrNo and m_ErrMsg. Those fields are not reset between
' calls, so they keep the last failure. ERR_SYS must hold text convertible to Integer before any
' call, because every Catch converts it.
Imports System.IO

Public Class clsSUBJOB
    Public ERR_SYS As String                    ''エラーファイル名

    Public m_ErrKb As Integer                   ''エラー区分
    Public m_ErrNo As Integer                   ''エラーＮｏ
    Public m_ErrMsg As String                   ''エラーメッセージ

    Sub New()

        m_ErrKb = 0
        m_ErrNo = 0
        m_ErrMsg = ""

    End Sub

    ''' <summary>
    ''' Creates or truncates iFile, so the file ends up holding only the Shift-JIS bytes of iData.
    ''' The Finally closes the stream again after a normal close, which FileStream allows.
    ''' </summary>
    Public Function sFileWrt(ByRef iFile As String, ByRef iData As String) As Integer
        Dim fs As FileStream = Nothing
        Dim buf() As Byte
        Dim lErr As Integer = 0

        sFileWrt = 0
        Try

            ''ShiftJISに変換してバイト配列へ書き込む
            buf = System.Text.Encoding.GetEncoding("shift-jis").GetBytes(iData)
            ''書き込むファイルが既に存在している場合は、上書きする
            fs = New FileStream(iFile, FileMode.Create, FileAccess.Write)
            ''書き込む
            fs.Write(buf, 0, buf.Length)

            ''閉じる
            fs.Close()

        Catch ex As Exception
            m_ErrKb = CType(ERR_SYS, Integer)
            m_ErrNo = Err.Number
            m_ErrMsg = ex.Message
            lErr = Err.Number
        Finally
            If Not (fs Is Nothing) Then
                fs.Close()
            End If
        End Try
        sFileWrt = lErr
    End Function

    ''' <summary>
    ''' iData is the output; it is assigned only after the whole file has been read and decoded.
    ''' </summary>
    Public Function FileRead(ByRef iFile As String, ByRef iData As String) As Integer
        Dim fs As FileStream = Nothing
        ' Declaring buf(1024) gives 1025 bytes. A 3000-byte file is read in chunks of 1025, 1025
        ' and 950, and then a read returning 0 ends the loop.
        Dim buf(1024) As Byte
        Dim lErr As Integer = 0
        Dim bufLeng As Integer
        Dim ms As New System.IO.MemoryStream

        FileRead = 0
        Try

            ''読み込むファイルを開く
            fs = New FileStream(iFile, FileMode.Open, FileAccess.Read)
            Do
                ''１回で全部読み込めないときは、何回かに分ける
                bufLeng = fs.Read(buf, 0, buf.Length)
                ' A final write of 0 bytes adds nothing, so the check at the end of the loop stays
                ' correct.
                ms.Write(buf, 0, bufLeng)
            Loop Until bufLeng = 0

            ''閉じる
            fs.Close()
            ''文字列へ変換する
            iData = System.Text.Encoding.GetEncoding("shift-jis").GetString(ms.ToArray())

        Catch ex As Exception
            m_ErrKb = CType(ERR_SYS, Integer)
            m_ErrNo = Err.Number
            m_ErrMsg = ex.Message
            lErr = Err.Number
        Finally
            If Not (fs Is Nothing) Then
                fs.Close()
            End If
            ms.Close()
        End Try
        FileRead = lErr
    End Function


    Public Function sReName(ByRef iOld As String, ByRef iNew As String) As Integer
        Dim lErr As Integer = 0
        sReName = 0
        Try
            ' File.Move throws when the target exists, so any existing iNew is deleted first. If
            ' the move then fails, the deleted target is not restored.
            If File.Exists(iNew) Then

                File.Delete(iNew)

            End If

            File.Move(iOld, iNew)

        Catch ex As Exception
            m_ErrKb = CType(ERR_SYS, Integer)
            m_ErrNo = Err.Number
            m_ErrMsg = ex.Message
            lErr = Err.Number
        End Try
        sReName = lErr     ''リターンコード
    End Function

    Public Function sFileCopy(ByRef iOld As String, ByRef iNew As String) As Integer
        Dim lErr As Integer = 0
        sFileCopy = 0
        Try

            ' File.Copy without overwrite throws on an existing target, which is why iNew is
            ' deleted beforehand.
            If File.Exists(iNew) Then

                File.Delete(iNew)

            End If

            File.Copy(iOld, iNew)

        Catch ex As Exception
            m_ErrKb = CType(ERR_SYS, Integer)
            m_ErrNo = Err.Number
            m_ErrMsg = ex.Message
            lErr = Err.Number
        End Try
        sFileCopy = lErr     ''リターンコード
    End Function

    Public Function sFileDel(ByRef ipath As String, ByRef iName As String, ByVal iDay As Integer) As Integer
        Dim lErr As Integer = 0
        sFileDel = 0
        Try
            ' iName is a search pattern such as "*.log", and only the top directory is searched.
            Dim vntFiles() As String = Directory.GetFiles(ipath, iName)

            For i As Integer = 0 To vntFiles.Length - 1

                Dim fileinf As New FileInfo(vntFiles(i))

                ' DateDiff with days counts calendar-day boundaries. A file written at 23:00
                ' yesterday gives 1 at 01:00 today. An iDay of 0 matches every file.
                If CType(DateDiff(DateInterval.Day, fileinf.LastWriteTime, Now), Integer) >= iDay Then

                    ' The single-file overload handles its own errors. Its return code is not
                    ' checked here, so the loop continues past a failed delete.
                    Call sFileDel(vntFiles(i))

                End If
            Next i

        Catch ex As Exception
            m_ErrKb = CType(ERR_SYS, Integer)
            m_ErrNo = Err.Number
            m_ErrMsg = ex.Message
            lErr = Err.Number
        End Try
        sFileDel = lErr     ''リターンコード
    End Function
    ''' <summary>
    ''' A missing file is not an error; the function returns 0 without doing anything.
    ''' </summary>
    Public Function sFileDel(ByRef iName As String) As Integer
        Dim lErr As Integer = 0
        sFileDel = 0
        Try
            If File.Exists(iName) Then
                File.Delete(iName)

            End If


        Catch ex As Exception
            m_ErrKb = CType(ERR_SYS, Integer)
            m_ErrNo = Err.Number
            m_ErrMsg = ex.Message
            lErr = Err.Number
        End Try
        sFileDel = lErr     ''リターンコード
    End Function

End Class
