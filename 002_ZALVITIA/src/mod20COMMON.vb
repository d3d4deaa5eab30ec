' Shared helpers for the forms of this Windows Forms program: Shift_JIS byte-width string cutting,
' CSV quoting and splitting, date and number formatting, input checks, a day-numbered log file,
' and error and permission dialogs. The error routines DSP_ERROR_MSG, ERROR_MESSAGE and ErrShori
' all end in SPKBEEP for sound and TraceOut for logging. Settings rows in M_SYSF_TB gate this
' behaviour: entry 10 controls message boxes and suppressed log lines, 11 controls beeps, and 18
' controls permission prompts. Other SYS_ globals carry state into and out of the modal forms.
' RESECON_TABLE_SETUP must run before RESECON_TBL is read.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Threading
Imports MimeKit
Imports System.Drawing.Printing


Module mod20COMMON

    ''' <summary>
    ''' Win32 Beep: despite its name the first argument is the tone frequency in Hz and the second
    ''' the length in ms; the call blocks until the tone ends.
    ''' </summary>
    Private Declare Function Beep Lib "KERNEL32.DLL" (ByVal dwFlags As Integer, ByVal dwDuration As Integer) As Integer

    ''' <summary>
    ''' Display names copied into RESECON_TBL by RESECON_TABLE_SETUP in declaration order, so the
    ''' first has index 0 and the last index 22; they are fields, not constants, and reassigning one
    ''' after setup leaves the table unchanged.
    ''' </summary>
    Public RESECON_NO As String = "ノアメディカルシステム"
    Public RESECON_EM As String = "ＥＭシステムズ"
    Public RESECON_HT As String = "日立メディカル"
    Public RESECON_MD As String = "三菱電機"
    Public RESECON_PH As String = "パナソニックヘルスケア"
    Public RESECON_SS As String = "シグマソリューションズ"
    Public RESECON_US As String = "ユニケソフトウェアリサーチ"
    Public RESECON_HB As String = "ハイブリッジ"
    Public RESECON_IC As String = "ICソリューションズ"
    Public RESECON_MW As String = "エムウィンソフト"
    Public RESECON_OS As String = "ワンズ・システム"
    Public RESECON_NG As String = "ネグジット総研"
    Public RESECON_RS As String = "両毛システムズ"
    Public RESECON_AS As String = "A-システム"
    Public RESECON_MI As String = "MI:メディカルアイリード"
    Public RESECON_ME As String = "メディセオ"
    Public RESECON_ZO As String = "Z :ズー"
    Public RESECON_MO As String = "モイネットシステム"
    Public RESECON_TH As String = "シンク"
    Public RESECON_IF As String = "インフォテクノ"
    Public RESECON_IH As String = "アイテック阪急阪神"
    Public RESECON_CZ As String = "コラソンシステムズ"
    Public RESECON_TA As String = "たちばな薬局"

    ''' <summary>
    ''' Holds the text of the most recent ERROR_MESSAGE call.
    ''' </summary>
    Public ERROR_MESSAGE_DATA As String

    ''' <summary>
    ''' Sized to 51 slots but only the first RESECON_TBL_CNT are filled; loop on the count, not the
    ''' array length.
    ''' </summary>
    Public RESECON_TBL() As String
    Public RESECON_TBL_CNT As Integer


    ''' <summary>
    ''' Returns -1 to accept the key and 0 to reject it: 8 (Back Space) and codes for 0–9 give -1,
    ''' so 53 gives -1 and 65 gives 0.
    ''' </summary>
    Public Function Ank_Chk(ByRef key As Short) As Integer
        Ank_Chk = -1
        ' 入力文字チェック
        If key <> 8 Then
            If Chr(key) < "0" Or Chr(key) > "9" Then '数字 0～9 と Back Space 以外は入力出来ない
                Ank_Chk = 0
            End If
        End If
    End Function

    Function pGetStr(ByRef iMsg As String) As String
        On Error Resume Next
        ' Removes exactly one trailing CR LF pair; a lone CR or LF at the end, or a pair inside
        ' the text, stays.
        If Right(iMsg, 2) = vbCrLf Then
            pGetStr = Left(iMsg, Len(iMsg) - 2)
        Else
            pGetStr = iMsg
        End If
    End Function

    Public Function DelNull(ByRef strTEXT As String) As String
        Dim P As Integer
        Dim DATA As String

        ' Everything from the first null character on is dropped, so "ab" + null + "xyz" gives
        ' "ab"; text without a null comes back unchanged.
        P = InStr(strTEXT, vbNullChar)
        If P > 0 Then
            DATA = Left(strTEXT, P - 1)
        Else
            DATA = strTEXT
        End If

        DelNull = DATA
    End Function


    Function GetFilename(ByRef path As String) As String
        Dim Buffer As String
        Dim ix As Short

        ' The result is lower-cased, so "C:\Dir\File.TXT" gives "file.txt".
        Buffer = LCase(Trim(path))

        If Right(Buffer, 1) = "\" Then
            GetFilename = ""
        Else

            ix = Len(Buffer)
            Do While ix >= 1
                If Mid(Buffer, ix, 1) = "\" Then Exit Do
                ix = ix - 1
            Loop
            ' Without a backslash the name follows the first colon: "c:a.txt" gives "a.txt", while
            ' "c:" or a plain "abc" (loop ends past the last character) give "".
            If ix > 0 Then
                '「\」があればそれ以降がファイル名
                GetFilename = Right(Buffer, Len(Buffer) - ix)
            Else
                'なければ先頭のスペックに続く抽出
                For ix = 1 To Len(Buffer)
                    If Mid(Buffer, ix, 1) = ":" Then Exit For
                Next

                If ix < Len(Buffer) Then

                    GetFilename = Right(Buffer, Len(Buffer) - ix)

                Else
                    'それでもないならパスじゃない
                    GetFilename = ""
                End If
            End If
        End If
    End Function

    Public Function WeekDayName(ByRef WeekDayNo As Short) As String

        WeekDayName = ""

        ' 1 is Sunday through 7 Saturday, matching the VB Weekday numbering; any other value
        ' returns "".
        Select Case WeekDayNo

            Case 1
                WeekDayName = "日"

            Case 2
                WeekDayName = "月"

            Case 3
                WeekDayName = "火"

            Case 4
                WeekDayName = "水"

            Case 5
                WeekDayName = "木"

            Case 6
                WeekDayName = "金"

            Case 7
                WeekDayName = "土"

        End Select

    End Function

    ''' <summary>
    ''' Appends one line to the day's log file, serialised across processes by a named mutex;
    ''' intKUBUN 1 marks a line that setting 10 = "0" suppresses, 8 labels it as from a background
    ''' worker, and 9 also shows it in a message box.
    ''' </summary>
    Public Sub TraceOut(ByVal strMSG As String, Optional ByVal intKUBUN As Integer = 0)

        On Error Resume Next
        Dim LOG_FILE As String
        Dim CHECK_PATH As String
        Dim lastDate As Date
        Dim Line As String
        Dim logMutex As Mutex = Nothing
        Dim bln As Boolean

        ' Waits up to 2 seconds for the mutex; if the wait times out, writing still goes ahead and
        ' only the release is skipped.
        logMutex = New Mutex(False, "MPOSLOG_MUTEX")
        '独占権の要求
        bln = logMutex.WaitOne(2000, False)
        '第1引数には、ミリ秒単位のタイムアウト間隔を指定します。


        Dim intFILENO As Integer = FreeFile()
        Dim dtNow As DateTime = DateTime.Now
        If M_SYSF_TB(10).PARA1 = "0" Then
            If intKUBUN = 1 Then
                If bln = True Then
                    logMutex.ReleaseMutex()
                End If
                logMutex.Close()
                Return
            End If
        End If

        Dim strFormName As String = SYS_FORM_NAME
        If intKUBUN = 8 Then
            strFormName = "BackgroundWorker"
        End If

        ' Characters 7–8 of SYS_EDATE (the day in a yyyyMMdd date) name the file, so there are at
        ' most 31 files that are reused each month.
        LOG_FILE = "LOG" & Mid(SYS_EDATE, 7, 2) & ".txt"
        CHECK_PATH = SYS_LOG_PATH & "\" & LOG_FILE

        If File.Exists(CHECK_PATH) Then
            lastDate = File.GetLastWriteTime(CHECK_PATH)
            ' A file last written on a date other than today is rewritten from empty, which clears
            ' the entry left from the previous month with the same day number.
            If Format(lastDate, "yyyy/MM/dd") <> dtNow.ToString("yyyy/MM/dd") Then
                FileOpen(intFILENO, CHECK_PATH, OpenMode.Output)
            Else
                FileOpen(intFILENO, CHECK_PATH, OpenMode.Append)
            End If
        Else
            FileOpen(intFILENO, CHECK_PATH, OpenMode.Output)
        End If

        Line = ""
        ' Line layout: "MM/dd HH:mm:ss", the computer name padded or cut to 10 characters, a fixed
        ' 8-character tag, the form name, a full-width space, then the message.
        Line = Line & dtNow.ToString("MM/dd HH:mm:ss") & ","
        Line = Line & Left(My.Computer.Name & Space(10), 10) & ","
        Line = Line & Left("ONRegi" & Space(8), 8) & ","
        Line = Line & strFormName & "　"
        Line = Line & strMSG
        PrintLine(intFILENO, Line)
        FileClose(intFILENO)


        If Not (logMutex Is Nothing) Then
            If bln = True Then
                logMutex.ReleaseMutex()
            End If
            logMutex.Close()
            logMutex = Nothing
        End If

        If intKUBUN = 9 Then
            'ＰＣログの代わりにメッセージを表示する
            MsgBox(strMSG, , "ONRegi")
        End If

    End Sub

    ' *** ＣＳＶの項目 (カンマ・引用符・改行を含む時は引用符で囲む) ****************************************
    Public Function CSV_FIELD(ByVal strTEXT As String) As String
        ' Wraps the field in quotes and doubles embedded quotes only when it holds a comma, quote,
        ' CR or LF, so a"b,c becomes "a""b,c" and plain text or Nothing passes through unchanged;
        ' CSV_SPLIT reverses this.
        If strTEXT Is Nothing OrElse strTEXT.IndexOfAny({","c, """"c, ControlChars.Cr, ControlChars.Lf}) < 0 Then Return strTEXT
        Return """" & strTEXT.Replace("""", """""") & """"
    End Function

    ' *** ＣＳＶの１行を項目に分ける (引用符で囲まれた項目に対応) ****************************************
    Public Function CSV_SPLIT(ByVal strLINE As String) As String()
        ' The parser honours quoted fields, so a comma or doubled quote inside quotes stays part
        ' of one field; only the first record is returned.
        Using objPARSER As New FileIO.TextFieldParser(New StringReader(strLINE))
            objPARSER.SetDelimiters(",")
            objPARSER.TrimWhiteSpace = False
            ' An empty line gives one empty field, as Split does.
            Return If(objPARSER.ReadFields(), {""})
        End Using
    End Function

    ' *** バイト数を返す ****************************************
    Public Function LenB(ByVal strTEXT As String) As Integer
        ' Counts Shift_JIS bytes: ASCII characters count 1 and full-width ones 2, so "Aあ" gives 3.
        Dim objEncoding As System.Text.Encoding
        objEncoding = System.Text.Encoding.GetEncoding("Shift_JIS")
        LenB = objEncoding.GetByteCount(strTEXT)
    End Function

    ' *** 文字列左側から指定バイト数切り出し (２バイト文字対応) ************************************
    Public Function LeftB(ByVal strTEXT As String, ByVal iByteSize As Short) As String
        Dim objEncoding As System.Text.Encoding
        objEncoding = System.Text.Encoding.GetEncoding("Shift_JIS")

        Dim ByteChars As Byte()
        Dim strWork As String
        Dim strWork2 As String
        Dim strWork3 As String
        Dim iCnt As Short

        ' Thirty spaces are appended so a short text is padded out to iByteSize bytes; iByteSize
        ' may not exceed the text's byte length plus 30.
        ByteChars = objEncoding.GetBytes(strTEXT + Space(30))
        strWork = objEncoding.GetString(ByteChars, 0, iByteSize)
        iCnt = Len(strWork)
        strWork2 = Left((strTEXT + Space(30)), iCnt)

        ' If the cut split a double-byte character, the decoded text no longer matches the
        ' original's first iCnt characters; the split character is then replaced by one space to
        ' keep the width, so "あい" cut at 3 bytes gives "あ ".
        If strWork <> strWork2 Then
            strWork3 = Left((strTEXT + Space(30)), iCnt - 1) & Space(1)
        Else
            strWork3 = strWork
        End If

        LeftB = strWork3
    End Function

    ' *** 文字列右側から指定バイト数切り出し (２バイト文字対応) ************************************
    Public Function RightB(ByVal strTEXT As String, ByVal iByteSize As Short) As String
        Dim objEncoding As System.Text.Encoding
        objEncoding = System.Text.Encoding.GetEncoding("Shift_JIS")

        Dim ByteChars As Byte()
        Dim strWork As String
        Dim strWork2 As String
        Dim strWork3 As String
        Dim iCnt As Short

        ByteChars = objEncoding.GetBytes(Space(30) + strTEXT)
        ' Takes the last iByteSize bytes of the space-prefixed text, so short text is padded on
        ' the left.
        strWork = objEncoding.GetString(ByteChars, LenB(Space(30) + strTEXT) - iByteSize, iByteSize)
        iCnt = Len(strWork)
        strWork2 = Right((Space(30) + strTEXT), iCnt)

        ' When the first byte taken is half of a double-byte character the decoded text differs;
        ' the last iCnt-1 characters are kept and one space is appended on the right, so "あい" at 3
        ' bytes gives "い ".
        If strWork <> strWork2 Then
            strWork3 = Right((Space(30) + strTEXT), iCnt - 1) & Space(1)
        Else
            strWork3 = strWork
        End If
        RightB = strWork3

    End Function

    ''' <summary>
    ''' Turns yyyyMMdd into yyyy/MM/dd by position only, with no validation; a 6-character input
    ''' gives "yyyy/MM/".
    ''' </summary>
    Public Function EDITDATE(ByRef strDATE As String) As String
        EDITDATE = ""
        EDITDATE = EDITDATE & Mid(strDATE, 1, 4)
        EDITDATE = EDITDATE & "/"
        EDITDATE = EDITDATE & Mid(strDATE, 5, 2)
        EDITDATE = EDITDATE & "/"
        EDITDATE = EDITDATE & Mid(strDATE, 7, 2)
    End Function

    ''' <summary>
    ''' Start is a 1-based byte position and Length a byte count; Length 0 or past the end means "to
    ''' the end", so "abc" from 2 gives "bc", and empty input returns "".
    ''' </summary>
    Public Function MidB(ByVal str As String, ByVal Start As Integer, Optional ByVal Length As Integer = 0) As String
        Dim sjis As System.Text.Encoding '文字コード用オブジェクト
        Dim bstr() As Byte '取り出し文字のバイト配列
        Dim j As Integer

        If str = "" Then
            MidB = ""
            Exit Function
        End If
        'バイト取り出し数が指定なしまたは全体のバイト数より大きければ、
        '全体のバイト数をセット
        j = System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(str) - Start + 1
        If Length = 0 OrElse Length > j Then
            Length = j
        End If

        'オブジェクトの初期化
        sjis = System.Text.Encoding.GetEncoding("Shift-JIS")
        ReDim bstr(Length - 1)

        '指定した開始位置からバイト配列に切り出し
        Array.Copy(sjis.GetBytes(str), Start - 1, bstr, 0, Length)

        'バイト配列を文字列に変換
        Dim s As String
        s = sjis.GetString(bstr)

        '取り出した文字列のバイト数が変化する場合は削除
        j = System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(s) - Start + 1
        ' A trailing null character is dropped, as is the last character when the re-measured byte
        ' span exceeds Length by exactly one.
        If Asc(Right(s, 1)) = 0 Then
            MidB = s.Substring(0, s.Length - 1)
        ElseIf Length = j - 1 Then  'バイト数は元より長くなるがVBと同じになる場合
            MidB = s.Substring(0, s.Length - 1)
        Else
            MidB = s
        End If

    End Function

    Public Function IPADDR_CHECK(ByRef strIPADDR As String) As Boolean

        Dim strADDR() As String


        strADDR = Split(strIPADDR, ".")

        IPADDR_CHECK = False
        ' AndAlso short-circuits, so elements are indexed only after the count is 4 and converted
        ' only after IsNumeric passes; three parts or any part above 255 give False.
        If strADDR.Length = 4 AndAlso
           IsNumeric(strADDR(0)) AndAlso
           IsNumeric(strADDR(1)) AndAlso
           IsNumeric(strADDR(2)) AndAlso
           IsNumeric(strADDR(3)) AndAlso
           Not (CInt(strADDR(0)) > 255 Or CInt(strADDR(0)) < 0) AndAlso
           Not (CInt(strADDR(1)) > 255 Or CInt(strADDR(1)) < 0) AndAlso
           Not (CInt(strADDR(2)) > 255 Or CInt(strADDR(2)) < 0) AndAlso
           Not (CInt(strADDR(3)) > 255 Or CInt(strADDR(3)) < 0) Then
            IPADDR_CHECK = True
        End If

    End Function

    Public Sub DSP_ERROR_MSG(ByVal sspERRMSG As System.Windows.Forms.StatusStrip,
                             ByVal lblERRMSG As System.Windows.Forms.ToolStripStatusLabel,
                             ByVal strERRMSG As String,
                             Optional ByVal strBEEP As Boolean = True)

        ' An empty message clears the bar back to the normal colour, so calling with "" removes an
        ' error shown earlier.
        If strERRMSG = "" Then
            lblERRMSG.Text = ""
            sspERRMSG.BackColor = Color.LightSteelBlue
            lblERRMSG.BackColor = Color.LightSteelBlue
            Exit Sub
        End If

        If strBEEP = True Then
            ' SPKBEEP(4) sounds for 400 ms when beeps are enabled, and the message is logged with
            ' a marker before it is shown in white on red.
            Call SPKBEEP(4)
        End If
        Call TraceOut("◆◆◆" & strERRMSG)
        lblERRMSG.Text = strERRMSG
        lblERRMSG.ForeColor = Color.White
        sspERRMSG.BackColor = Color.Red
        lblERRMSG.BackColor = Color.Red

    End Sub

    Public Sub ERROR_MESSAGE(ByVal strNAME1 As String, ByVal strNAME2 As String, ByVal strMSG As String)
        'ＥＲＲＯＲメッセージ表示処理
        Dim strCALLER As String

        Call SPKBEEP(1)
        ERROR_MESSAGE_DATA = strMSG
        ' A message box appears only when setting 10 is "1", but both log lines are always written
        ' since TraceOut is called with kind 0.
        If M_SYSF_TB(10).PARA1 = "1" Then
            strCALLER = strNAME1 & "/" & strNAME2 & " ERROR"
            MsgBox(strMSG, , strCALLER)
        End If
        Call TraceOut("** " & strNAME1 & "/" & strNAME2 & " ERROR")
        Call TraceOut("** " & strMSG)

    End Sub

    Sub SPKBEEP(ByVal KUBUN As Integer)
        Const wFreq As Integer = 800
        Dim wDuration As Integer
        Dim wRtn As Integer

        ' Only when setting 11 is "0": 800 Hz for KUBUN × 100 ms, so 1 gives 100 ms and 4 gives
        ' 400 ms.
        If M_SYSF_TB(11).PARA1 = "0" Then
            wDuration = KUBUN * 100
            wRtn = Beep(wFreq, wDuration)
        End If
    End Sub

    Public Function MAIL_ADDR_CHECK(ByVal strMAIL_ADDR As String) As Boolean

        ' The local part starts with a letter, digit, underscore or hyphen and may then contain
        ' dots; the domain needs at least two dot-separated labels of letters, digits, underscores
        ' or hyphens.
        If System.Text.RegularExpressions.Regex.IsMatch(strMAIL_ADDR, "^[A-Za-z0-9_\-][A-Za-z0-9_\.\-]*@([A-Za-z0-9_\-]+\.)+[A-Za-z0-9_\-]+$") Then
            MAIL_ADDR_CHECK = True
        Else
            MAIL_ADDR_CHECK = False
        End If
    End Function

    Public Sub ErrShori(ByRef ErrMsgNum As String, _
                         ByRef ErrBango As Integer, _
                         ByRef Sub_Name As String, _
                         ByRef RICS_Name As String)

        TraceOut("<" & Sub_Name & ">" & ErrMsgNum)

        SPKBEEP(4)
        ' The message globals and SYS_BLACKBACK_FORM are set before ShowDialog, which blocks until
        ' the dialog is closed.
        frm91KAKUNIN_MSG1 = ErrMsgNum
        frm91KAKUNIN_MSG2 = ""
        frm91KAKUNIN_MSG3 = " "

        SYS_BLACKBACK_FORM = "frm91KAKUNIN"
        Dim frm As frm01BACKFORM = New frm01BACKFORM()
        frm.ShowDialog()

    End Sub

    Function SHUTDOWN() As Boolean

        SHUTDOWN = False
        Try
            Dim myInfo As New ProcessStartInfo()
            myInfo.FileName = "shutdown.exe"
            myInfo.Arguments = "-s"
            myInfo.CreateNoWindow = True
            ' True means only that the shutdown process was started; a start failure is reported
            ' through ERROR_MESSAGE and leaves False.
            System.Diagnostics.Process.Start(myInfo)
            SHUTDOWN = True
        Catch myException As Exception
            ERROR_MESSAGE("", "SHUTDOWN", myException.Message)
        End Try
    End Function

    ''' <summary>
    ''' Formats strNUM with strEDIT, puts strKIGO right before the digits and a minus sign before
    ''' that, then right-aligns the result in exactly Len(strEDIT) characters, cutting from the left
    ''' when it is longer.
    ''' </summary>
    Function NUM_FORMAT(ByVal strNUM As String,
                        ByVal strEDIT As String,
                        Optional ByVal strKIGO As String = "") As String

        '数字の編集を行う
        '　　入力項目　strNUM   ：　編集する数字項目
        '　　　　　　　strEDIT  ：　編集フォーマット
        '　　　　　　　strKIGO  ：　数字直前に付加する記号項目
        '　　戻り項目　strRTN   ：　編集後の項目
        Dim strWORK As String
        Dim lngNUM As Long
        Dim LEN_EDIT As Long

        Dim strRTN As String = ""

        Try
            '初期値セット
            lngNUM = CLng(strNUM)
            LEN_EDIT = Len(strEDIT)
            If strKIGO = "" Then
                strWORK = Format(lngNUM, strEDIT)
            Else
                ' Example: "-1234", "##,###,##0" (10 characters), "*" gives "-*1,234" padded to "
                ' -*1,234"; text that CLng rejects is reported and "" is returned.
                If CDbl(strNUM) < 0 Then
                    strWORK = "-" & strKIGO & Format(lngNUM * -1, strEDIT)
                Else
                    strWORK = strKIGO & Format(lngNUM, strEDIT)
                End If
            End If
            strRTN = Right(Space(LEN_EDIT) & strWORK, LEN_EDIT)

        Catch Err As Exception
            '例外が発生した時の処理
            ERROR_MESSAGE("NUM_FORMAT", "", Err.Message)
        End Try

        Return strRTN
    End Function

    Function KINGAKU_HYOUJI(ByRef wKETA As Short,
                             ByRef wKINGAKU As Integer) As String
        '-----------------------------------------------------------------------
        'PROCEDURE_NAME_ : KINGAKU_HYOUJI
        '　　　　処理概要：金額編集処理
        '-----------------------------------------------------------------------
        '２００７年１月１８日
        '-----------------------------------------------------------------------
        '　　入力パラメータ：
        '       wKETA               Short       桁数  （桁数分の文字埋めされた金額を戻します）
        '       wKINGAKU            Integer     金額
        '　　出力パラメータ：string  "        1,000"
        '　　補　　足：
        '-----------------------------------------------------------------------

        KINGAKU_HYOUJI = Right(Space(wKETA) & Format(wKINGAKU, "###,###,##0"), wKETA)
    End Function

    Function HINMEI_HYOUJI(ByRef wKETA As Short,
                            ByRef wHINMEI As String) As String
        '-----------------------------------------------------------------------
        'PROCEDURE_NAME_ : HINMEI_HYOUJI
        '　　　　処理概要：品名編集処理
        '-----------------------------------------------------------------------
        '２００７年１月１８日
        '       1234567890123456789012345678901234567890
        '-----------------------------------------------------------------------
        '　　入力パラメータ：
        '       wKETA               Short       桁数   桁数分の文字が埋められます
        '       wHINMEI             String      品名
        '　　出力パラメータ： string  "品名                  "
        '　　補　　足：      品名には２バイト文字が含まれている事がある
        '-----------------------------------------------------------------------

        HINMEI_HYOUJI = Left(StrConv(wHINMEI & Space(wKETA), VbStrConv.Wide), wKETA)
    End Function

    Function SOUSA_KENGEN_CHECK(ByVal intKENNO As Integer) As Boolean

        SOUSA_KENGEN_CHECK = False

        Try
            ' Character intKENNO of the current staff's D0040 string is that permission flag; when
            ' it is "1" and setting 18 is not "1" access is granted with no prompt.
            If M_SYSF_TB(18).PARA1 <> "1" And
              Mid(SYS_TANTOU.D0040, intKENNO, 1) = "1" Then
                '設定で区別確認、操作割振りが行われてない時
                'ＯＫ
                'パスワード入力なし
                SOUSA_KENGEN_CHECK = True
            Else
                ' Setting 18 = "1" forces the confirmation mode even for a permitted user;
                ' otherwise the prompt is the permission mode.
                If M_SYSF_TB(18).PARA1 = "1" Then
                    '区別確認のパスワード入力
                    '確認
                    SYS_TANTOU_MODE = "KAKUNIN"
                Else
                    'パスワード入力時
                    SYS_TANTOU_MODE = "KENGEN"
                End If
                SYS_TANTOU_KENGEN = intKENNO
                SYS_BLACKBACK_FORM = "frm02PSWDIN"
                Dim frm01 As frm01BACKFORM = New frm01BACKFORM()
                frm01.ShowDialog()
                ' On "OK" the current staff record is saved to SYS_TANTOU_BACK and replaced by
                ' SYS_TANTOU_NEW, and that change stays after return; any exception leaves False.
                If SYS_TANTOU_KEKKA = "OK" Then
                    'ＯＫ
                    SYS_TANTOU_BACK = SYS_TANTOU
                    SYS_TANTOU = SYS_TANTOU_NEW
                    SOUSA_KENGEN_CHECK = True
                End If
            End If
        Catch Err As Exception
        End Try
    End Function

    Public Function HIDUKE_HENSYU(ByRef strHIDUKE As String) As String
        Dim strWORK As String

        strWORK = Mid(strHIDUKE, 1, 4) & "/" &
                  Mid(strHIDUKE, 5, 2) & "/" &
                  Mid(strHIDUKE, 7, 2)
        ' Gives the same result as EDITDATE.
        HIDUKE_HENSYU = strWORK

    End Function

    Public Function HIDUKE_HENSYU2(ByRef strHIDUKE As String) As String
        Dim strWORK As String
        Dim dtDATE As Date
        Dim SYSDATENO As String
        Dim SYS_WEEK As String

        ' The string is converted to Date using the current culture, and an invalid date throws to
        ' the caller; the weekday name from "ddd" also follows the current culture.
        dtDATE = Mid(strHIDUKE, 1, 4) & "/" &
                  Mid(strHIDUKE, 5, 2) & "/" &
                  Mid(strHIDUKE, 7, 2)
        SYSDATENO = dtDATE.ToString("yyyyMMdd")
        SYS_WEEK = dtDATE.ToString("ddd")

        strWORK = Mid(strHIDUKE, 1, 4) & "年" &
                  Mid(strHIDUKE, 5, 2) & "月" &
                  Mid(strHIDUKE, 7, 2) & "日 (" & SYS_WEEK & ")"
        HIDUKE_HENSYU2 = strWORK

    End Function

    Function CountKeta(ByVal istrNum As String) As Integer

        Dim intLoop As Integer

        Try
            CountKeta = 0


            ' Skips leading zeros and counts what remains: "00120" gives 3, while "000" and ""
            ' give 0 because the loop index ends one past the length; Nothing also gives 0 through
            ' the catch.
            For intLoop = 1 To istrNum.Length
                If Mid(istrNum, intLoop, 1) <> "0" Then
                    Exit For
                End If
            Next intLoop

            CountKeta = istrNum.Length + 1 - intLoop

        Catch Err As Exception

        End Try

    End Function
    Public Function PRINTER_CHECK(ByVal strPRINTER_NAME As String) As Boolean
        Dim intLOOP As Integer

        PRINTER_CHECK = False

        Try
            ' Returns True on the first installed printer whose name equals strPRINTER_NAME; an
            ' exception while listing printers returns False.
            For intLOOP = 0 To PrinterSettings.InstalledPrinters.Count - 1
                If PrinterSettings.InstalledPrinters(intLOOP) = strPRINTER_NAME Then
                    PRINTER_CHECK = True
                    Exit For
                End If
            Next
        Catch Err As Exception

        End Try
    End Function

    Public Sub RESECON_TABLE_SETUP()

        ' ReDim discards the earlier contents, so calling this again rebuilds the table; slots
        ' 23–50 stay Nothing.
        ReDim RESECON_TBL(50)

        RESECON_TBL(0) = RESECON_NO
        RESECON_TBL(1) = RESECON_EM
        RESECON_TBL(2) = RESECON_HT
        RESECON_TBL(3) = RESECON_MD
        RESECON_TBL(4) = RESECON_PH
        RESECON_TBL(5) = RESECON_SS
        RESECON_TBL(6) = RESECON_US
        RESECON_TBL(7) = RESECON_HB
        RESECON_TBL(8) = RESECON_IC
        RESECON_TBL(9) = RESECON_MW
        RESECON_TBL(10) = RESECON_OS
        RESECON_TBL(11) = RESECON_NG
        RESECON_TBL(12) = RESECON_RS
        RESECON_TBL(13) = RESECON_AS
        RESECON_TBL(14) = RESECON_MI
        RESECON_TBL(15) = RESECON_ME
        RESECON_TBL(16) = RESECON_ZO
        RESECON_TBL(17) = RESECON_MO
        RESECON_TBL(18) = RESECON_TH
        RESECON_TBL(19) = RESECON_IF
        RESECON_TBL(20) = RESECON_IH
        RESECON_TBL(21) = RESECON_CZ
        RESECON_TBL(22) = RESECON_TA

        RESECON_TBL_CNT = 23

    End Sub

End Module
