' Builds the text files and copies that go into the send folder SYS_SND_PATH, compresses with
' 7za.exe through a temporary batch file, and clears period-end stock files and old backups. Every
' output name joins SYS_SND_PATH, a prefix, a table name, M_SYSF_TB(1).PARA1 and SYS_EDATE, so
' those shared values must be set before any generator runs. Each Function starts at False, logs
' start and end with TraceOut, and on an exception stores the message in SYS_SEND_ERR, reports it
' through ERROR_MESSAGE and returns False. The stock copy and stock delete routines search one
' folder with one pattern, so running the delete after the copy removes the files the copy picked
' up.
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Module mod40DATASEND
    '=========================================================================================
    'システム  :Fine OffNavi
    'サブシステム  :販売管理システム
    'プログラム名  :DATASEND.BAS
    'モジュール名  :データ送信関連処理
    '
    '返り値        :なし
    '機能          :
    '                               
    'API列挙        :なし
    'その他        :なし
    '備考          :
    '-----------------------------------------------------------------------------------------

    Private pNSIPS_FILES() As String

    '取引先コード分割用構造体
    Structure DF_TORI_TABLE
        ''' <summary>
        ''' Pairs a business-partner code with the table name it is stored under.
        ''' </summary>
        Dim DF_TCD As String             '取引先コード
        Dim FCD As String                'テーブル名
    End Structure
    ''' <summary>
    ''' Each entry is "search table,output name", split on the comma in the loop below; here both
    ''' halves are always equal.
    ''' </summary>
    Dim DF_POS_JISSEKI_TABLE() As String = {"D_UREG,D_UREG", _
                                            "D_URIF,D_URIF", _
                                            "D_UMEI,D_UMEI", _
                                            "D_UNEB,D_UNEB", _
                                            "D_UTRI,D_UTRI", _
                                            "D_FSEI,D_FSEI"}
    ''' <summary>
    ''' D_SIRF is listed twice: the same source table is written once as D_SIRF and once as D_YSIR,
    ''' and the output name picks which filter applies.
    ''' </summary>
    Dim DF_SHIIRE_TABLE() As String = {"D_SIRF,D_SIRF", _
                                       "D_SIRF,D_YSIR", _
                                       "D_SMEI,D_SMEI"}
    ''' <summary>
    ''' Same "search table,output name" form, mapping the D_ tables to O_ output names.
    ''' </summary>
    Dim DF_OTCC_SHIIRE_TABLE() As String = {"D_SIRF,O_SIRF", _
                                            "D_SMEI,O_SMEI"}

    ''' <summary>
    ''' External entry point in unzip32.dll, taking a window handle, a command line, an output
    ''' buffer and its size.
    ''' </summary>
    Public Declare Function UnZip Lib "unzip32.dll" (ByVal hwnd As Long, ByVal szCmdLine As String, ByVal szOutput As String, ByVal dwSize As Long) As Integer


    '==================================================================================
    '機能      :ＰＯＳ実績ファイルの生成
    '返り値    :True=成功、False=失敗
    '機能説明  :ＰＯＳ集計用ファイルを作成する
    '          :
    '          :
    '備考      :
    '==================================================================================
    Public Function fMakePosJissekiData() As Boolean

        Dim TableCount As Long         '処理対象取引先テーブル数
        Dim RecCount As Long           '出力レコード数
        Dim ColumnCount As Long        '項目数
        Dim SEQNO As Integer           'レコードシーケンスNO
        Dim RecBuff As String          '出力バッファ
        Dim OutDataFile As String
        Dim mJOKENN As String          '条件式
        Dim iFCD As Long               'ファイルシステムのZゼロ順対応
        Dim r As Integer

        Dim mFCD As String
        Dim mTable As String

        Dim wTCD As String
        Dim Ret As Long
        Dim wRet As Boolean
        '
        fMakePosJissekiData = False

        Try

            Call TraceOut("■■ＰＯＳ実績ファイルの生成　開始", 0)

            For RIX As Integer = 0 To DF_POS_JISSEKI_TABLE.Length - 1

                RecCount = 0
                ' Element 0 is the table searched, element 1 the name used in the output file; an
                ' entry without a comma would make element 1 out of range and end in the Catch.
                Dim wTableName As String() = DF_POS_JISSEKI_TABLE(RIX).Split(",")
                mFCD = wTableName(0)   '検索テーブル名
                mTable = wTableName(1)  '出力ファイル名用

                ' The "D_" prefix is added in front of a name that already starts with D_, so
                ' D_UREG gives D_D_UREG_ followed by PARA1, SYS_EDATE and ".txt".
                OutDataFile = SYS_SND_PATH & "\" & "D_" & mTable & "_" & M_SYSF_TB(1).PARA1 & SYS_EDATE & ".txt"

                '該当データを選択する
                mJOKENN = "D0010 = '" & SYS_EDATE & "'"

                ' A nonzero Ret leaves at once with False and an error text, so the tables after
                ' the current one are not processed.
                If Ret <> 0 Then
                    fMakePosJissekiData = False
                    Call TraceOut("■■ＰＯＳ実績ファイルの生成　失敗", 0)
                    SYS_SEND_ERR = "ＰＯＳ実績ファイルの生成に失敗しました"
                    Exit Function
                End If

                ' Prefixing nine dots and keeping the rightmost nine characters right-aligns the
                ' count: 42 becomes ".......42".
                Call TraceOut(mFCD & "出力件数　　：" & VB.Right("........." & RecCount, 9) & "件", 0)
            Next RIX

            Call TraceOut("■■ＰＯＳ実績ファイルの生成　終了", 0)
            fMakePosJissekiData = True

        Catch ex As Exception

            SYS_SEND_ERR = ex.Message
            Call ERROR_MESSAGE("", "fMakePosJissekiData", ex.Message)
            Call TraceOut("■■ＰＯＳ実績ファイルの生成　失敗", 0)

        End Try

    End Function

    '==================================================================================
    '機能      :入出金仕訳ファイルの生成
    '返り値    :True=成功、False=失敗
    '備考      :
    '==================================================================================
    Public Function fMakeShiwakeData() As Boolean

        Dim RecCount As Integer           '出力レコード数
        Dim RIX As Integer
        Dim OutDataFile As String

        Dim mFCD As String
        Dim mTable As String

        Dim bufStr As String
        Dim writer As IO.StreamWriter = Nothing

        fMakeShiwakeData = False

        Try
            ' With no D_NIPO_TB rows the function reports success without creating any file.
            If D_NIPO_COUNT = 0 Then
                fMakeShiwakeData = True
                Exit Function
            End If
            Call TraceOut("■■入出金仕訳ファイルの生成　開始", 0)

            RecCount = 0

            'テーブル存在チェック
            mFCD = "D_SWAK"   '検索テーブル名
            mTable = "D_SWAK"   '出力ファイル名用

            OutDataFile = SYS_SND_PATH & "\"
            OutDataFile = OutDataFile & "N_" & mFCD & "_"
            OutDataFile = OutDataFile & M_SYSF_TB(1).PARA1
            OutDataFile = OutDataFile & SYS_EDATE
            OutDataFile = OutDataFile & ".txt"

            '該当データを選択する
            If IO.File.Exists(OutDataFile) Then IO.File.Delete(OutDataFile)
            ' The file is recreated each run and written in Shift-JIS; append is False, so any old
            ' content is replaced.
            writer = New IO.StreamWriter(OutDataFile, False, System.Text.Encoding.GetEncoding("Shift-JIS"))

            ' The first two lines are a header: the table name, then the column names joined by
            ' the "<>" delimiter used in every data row.
            bufStr = mFCD
            writer.WriteLine(bufStr)
            bufStr = "D0010<>D0020<>D0030<>D0040<>D0050<>D0060<>D0070<>D0080"
            writer.WriteLine(bufStr)
            For RIX = 0 To D_NIPO_COUNT - 1
                bufStr = ""
                ' Rows with D0030 = 999 or with D0020 equal to 0, 8 or 9 are skipped and not
                ' counted.
                If D_NIPO_TB(RIX).D0030 <> 999 Then
                    If D_NIPO_TB(RIX).D0020 <> 0 And D_NIPO_TB(RIX).D0020 <> 8 And D_NIPO_TB(RIX).D0020 <> 9 Then
                        ' D0010 is read as yyyyMMdd and rewritten with slashes, characters 1-4,
                        ' 5-6 and 7-8.
                        bufStr = bufStr & VB.Mid(D_NIPO_TB(RIX).D0010, 1, 4) & "/" & VB.Mid(D_NIPO_TB(RIX).D0010, 5, 2) & "/" & VB.Mid(D_NIPO_TB(RIX).D0010, 7, 2) & "<>"   '仕訳年月日
                        bufStr = bufStr & "0" & "<>"                                           '仕訳伝票(得意先も0固定でした)
                        ' The sign of D0090 chooses which pair goes in the debit columns; the
                        ' written amount is always positive.
                        If D_NIPO_TB(RIX).D0090 > 0 Then
                            '得意先・現金 借方
                            bufStr = bufStr & D_NIPO_TB(RIX).D0100 & "<>"
                            bufStr = bufStr & D_NIPO_TB(RIX).D0110 & "<>"
                            '現金・得意先貸方
                            bufStr = bufStr & D_NIPO_TB(RIX).D0120 & "<>"
                            bufStr = bufStr & D_NIPO_TB(RIX).D0130 & "<>"
                            bufStr = bufStr & D_NIPO_TB(RIX).D0090 & "<>"
                        ElseIf D_NIPO_TB(RIX).D0090 < 0 Then
                            '現金・得意先借方
                            bufStr = bufStr & D_NIPO_TB(RIX).D0120 & "<>"
                            bufStr = bufStr & D_NIPO_TB(RIX).D0130 & "<>"
                            '得意先・現金貸方
                            bufStr = bufStr & D_NIPO_TB(RIX).D0100 & "<>"
                            bufStr = bufStr & D_NIPO_TB(RIX).D0110 & "<>"
                            ' For D0090 = -500 the D0120/D0130 pair goes first, D0100/D0110
                            ' second, and 500 is written.
                            bufStr = bufStr & D_NIPO_TB(RIX).D0090 * (-1) & "<>"
                        Else
                            ' A zero amount gives no row, leaving the partly built bufStr
                            ' unwritten.
                            Continue For
                        End If
                        bufStr = bufStr & D_NIPO_TB(RIX).D0150   '摘要
                        writer.WriteLine(bufStr)
                        RecCount += 1
                    End If
                End If
            Next
            ' Closed here so the file is complete before logging; the Finally block also closes it
            ' when an exception cuts the loop short.
            writer.Close()
            '.txtファイル生成

            Call TraceOut("仕訳データ出力件数：" & VB.Right("........." & RecCount, 9) & "件", 0)

            Call TraceOut("■■入出金仕訳ファイルの生成　終了", 0)
            fMakeShiwakeData = True

        Catch ex As Exception

            SYS_SEND_ERR = ex.Message
            Call ERROR_MESSAGE("", "fMakeShiwakeData", ex.Message)
            Call TraceOut("■■入出金仕訳ファイルの生成　失敗", 0)

        Finally
            If writer IsNot Nothing Then
                writer.Close()
                writer = Nothing
            End If
        End Try

    End Function

    '==================================================================================
    '機能      :仕入ファイルの生成
    '返り値    :True=成功、False=失敗
    '機能説明  :日別仕入用ファイルを作成する
    '          :
    '          :
    '備考      :
    '==================================================================================
    Public Function fMakeShiireData() As Boolean
        Dim TableCount As Long         '処理対象取引先テーブル数
        Dim RecCount As Long           '出力レコード数
        Dim ColumnCount As Long        '項目数
        Dim SEQNO As Integer           'レコードシーケンスNO

        Dim OutDataFile As String
        Dim mJOKENN As String          '条件式
        Dim mFCD As String
        Dim mTable As String
        Dim sTCD As String
        Dim rc As Long

        fMakeShiireData = False

        Try

            Call TraceOut("■■仕入ファイルの生成　開始", 0)
            For RIX As Integer = 0 To DF_SHIIRE_TABLE.Length - 1

                TableCount = 0

                Dim wTableName As String() = DF_SHIIRE_TABLE(RIX).Split(",")
                mFCD = wTableName(0)    '検索テーブル名
                mTable = wTableName(1)  '出力ファイル名用

                ' Output names use the "S_" prefix with the second half of the table entry.
                OutDataFile = SYS_SND_PATH & "\" & "S_" & mTable & "_" & M_SYSF_TB(1).PARA1 & SYS_EDATE & ".txt"
                '該当データを選択する
                If mTable = "D_SIRF" Then
                    ' D_SIRF takes confirmed rows (D0190 = '1') for the day whose D0040 is neither
                    ' 70 nor 71; SYS_EDATE is rewritten as yyyy/MM/dd for the comparison.
                    mJOKENN = "D0010 = '" & VB.Mid(SYS_EDATE, 1, 4) & "/" & VB.Mid(SYS_EDATE, 5, 2) & "/" & VB.Mid(SYS_EDATE, 7, 2) & "' AND " & _
                              "D0040 <> '70' AND " & _
                              "D0040 <> '71' AND " & _
                              "D0190 = '1'"  '確定
                ElseIf mTable = "D_YSIR" Then
                    ' D_YSIR takes the complement on D0040, only 70 or 71, from the same source
                    ' table and the same date, also confirmed only.
                    mJOKENN = "D0010 = '" & VB.Mid(SYS_EDATE, 1, 4) & "/" & VB.Mid(SYS_EDATE, 5, 2) & "/" & VB.Mid(SYS_EDATE, 7, 2) & "' AND " & _
                              "(D0040 = '70' OR " & _
                              "D0040 = '71') AND " & _
                              "D0190 = '1'"  '確定
                Else
                    ' Any other table, here D_SMEI, is filtered on the date alone.
                    mJOKENN = "D0010 = '" & VB.Mid(SYS_EDATE, 1, 4) & "/" & VB.Mid(SYS_EDATE, 5, 2) & "/" & VB.Mid(SYS_EDATE, 7, 2) & "'"
                End If

            Next RIX

            Call TraceOut("■■仕入ファイルの生成　終了", 0)
            fMakeShiireData = True

        Catch ex As Exception

            SYS_SEND_ERR = ex.Message
            Call ERROR_MESSAGE("", "fMakeShiireData", ex.Message)
            Call TraceOut("■■仕入ファイルの生成　失敗", 0)

        End Try

    End Function


    '==============================================================================
    '機能   : 期末在庫ファイルのコピー
    '戻り   : True : 成功
    '       : False: 失敗
    '
    '==============================================================================
    Public Function fCopyStockFile() As Boolean
        Dim FileList() As String = Nothing
        Dim P As Integer

        fCopyStockFile = False

        Try
            Call TraceOut("■■期末在庫ファイルのコピー　開始", 0)
            '期末在庫ファイルリストの生成
            FileList = System.IO.Directory.GetFiles((SYS_SYS_PATH & "\File"), "Z_*" & M_SYSF_TB(1).PARA1 & "*", System.IO.SearchOption.TopDirectoryOnly)

            For P = 0 To FileList.Length - 1
                ' File.Copy without the overwrite flag throws if the target already exists, which
                ' ends the loop and returns False with the files copied so far left in place.
                IO.File.Copy(FileList(P), SYS_SND_PATH & "\" & System.IO.Path.GetFileName(FileList(P)))
                ' Mid is 1-based, so starting at the folder length plus 2 skips the folder and its
                ' backslash: a 9-character folder gives a start of 11, leaving the file name.
                Call TraceOut(VB.Mid(FileList(P), (SYS_SYS_PATH & "\File").Length + 2), 0)
            Next
            Call TraceOut("■■期末在庫ファイルのコピー　終了", 0)
            fCopyStockFile = True
        Catch ex As Exception

            SYS_SEND_ERR = ex.Message
            Call ERROR_MESSAGE("", "fCopyStockFile", ex.Message)
            Call TraceOut("■■期末在庫ファイルのコピー　失敗", 0)

        End Try
    End Function


    '==================================================================================
    '機能      :ＺＩＰソフト起動（７ＺＩＰ）
    '返り値    :True=成功、False=失敗
    '機能説明  :７ＺＩＰの起動
    '          :
    '          :
    '==================================================================================
    Public Function Compress_7zip(ByVal sSrsPath As String, ByVal sZIPFile As String, Optional ByVal sPassWord As String = "") As Boolean
        Dim mOutFiles As String
        Dim sw As IO.StreamWriter = Nothing
        Dim proc As Process

        Compress_7zip = False

        Try
            '７Zipバッチファイルの作成
            sw = New IO.StreamWriter((SYS_BIN_PATH & "\Compress.bat"), False, System.Text.Encoding.GetEncoding("shift_jis"))
            ' Both paths go into the command line without quotes, so each must be one token with
            ' no spaces; -ssw lets 7za read files that are still open for writing.
            sw.Write("C:\ONEPOS\Bin\7za.exe a -mem=AES256 -ssw -pZIP_PASSWORD_PLACEHOLDER " & sZIPFile & " " & sSrsPath)

            sw.Close()
            '７Ｚip起動
            proc = Process.Start((SYS_BIN_PATH & "\Compress.bat"))
            ' Waiting for the batch to finish keeps the batch file from being deleted while it
            ' runs; the result is True once it exits, whatever its exit code.
            proc.WaitForExit()

            IO.File.Delete(SYS_BIN_PATH & "\Compress.bat")
            Compress_7zip = True

        Catch ex As Exception

            SYS_SEND_ERR = ex.Message
            Call ERROR_MESSAGE("", "Compress_7zip", ex.Message)

        End Try
    End Function

    '==============================================================================
    '機能   : 期末在庫ファイルの削除
    '戻り   : True : 成功
    '       : False: 失敗
    '
    '==============================================================================
    Public Function fDeleteStockFile() As Boolean
        Dim FileList() As String = Nothing
        Dim P As Integer

        fDeleteStockFile = False

        Try
            '期末在庫ファイルリストの生成
            FileList = System.IO.Directory.GetFiles((SYS_SYS_PATH & "\File"), "Z_*" & M_SYSF_TB(1).PARA1 & "*", System.IO.SearchOption.TopDirectoryOnly)

            For P = 0 To FileList.Length - 1
                ' A failed delete stops the loop, leaving the remaining files and returning False.
                IO.File.Delete(FileList(P))
            Next
            fDeleteStockFile = True
        Catch ex As Exception

            SYS_SEND_ERR = ex.Message
            Call ERROR_MESSAGE("", "fDeleteStockFile", ex.Message)

        End Try
    End Function

    Public Sub DEL_BAKFILE(ByVal iPath As String, ByVal iHDay As Long)

        ' An empty path means no cleanup is wanted.
        If iPath.Length = 0 Then Exit Sub

        Try
            Dim wdate As String
            ' The cutoff is today minus iHDay days as yyyyMMdd; iHDay = 0 uses today, so only
            ' files last written before today go.
            wdate = VB.Format(DateAdd(DateInterval.Day, -1 * iHDay, VB.DateAndTime.Now), "yyyyMMdd")

            Dim mFlist() As String
            mFlist = System.IO.Directory.GetFiles(iPath, "*.*", System.IO.SearchOption.TopDirectoryOnly)

            For i As Long = 0 To mFlist.Length - 1
                ' Both sides are fixed-width yyyyMMdd strings, so text comparison orders them by
                ' date: with iHDay = 7, a file written 8 days ago is deleted and one written 7
                ' days ago is kept.
                If System.IO.File.GetLastWriteTime(mFlist(i)).ToString("yyyyMMdd") < wdate Then
                    System.IO.File.Delete(mFlist(i))
                End If
            Next i


        Catch ex As Exception
            ' Errors are only reported here, not stored in SYS_SEND_ERR, and files after the
            ' failing one are not checked.
            Call ERROR_MESSAGE("", "DEL_BAKFILE", ex.Message)

        End Try
    End Sub
End Module
