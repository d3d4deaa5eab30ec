''' <summary>
''' Fills the account fields of the shared daily-report table D_NIPO_TB from the partner and
''' department masters, then writes that table out as a journal file for one of five accounting
''' products. NIPPOU_DATA_KOUSIN sets D0100–D0115 (partner group) and D0120–D0135 (department group)
''' on qualifying records, and the five writers read those same fields. For records it handles, it
''' has to run before a writer for the file to carry master values. SHIWAKE_DATA_SAKUSEI picks the
''' writer by exact match against the KAIKEI_ constants. Each writer overwrites the target file in
''' Shift_JIS and emits one line per table entry, except that the TKC writer can skip some entries.
''' D0090's sign decides which group lands on the debit side in most writers.
''' </summary>
Module mod47日報_仕訳

    ''' <summary>
    ''' These five names are compared exactly, with Select Case, against the application name passed
    ''' to SHIWAKE_DATA_SAKUSEI. Changing any text here changes which caller strings reach a writer.
    ''' </summary>
    Public KAIKEI_YAYOI As String = "弥生会計"
    Public KAIKEI_MF As String = "マネーフォワード"
    Public KAIKEI_JDL As String = "ＪＤＬ出納帳"
    Public KAIKEI_TKC As String = "ＴＫＣ　ＦＸ４"
    Public KAIKEI_FREE As String = "会計フリー"

    ''' <summary>
    ''' Returns True once every record from 0 to D_NIPO_COUNT-1 has been visited without an
    ''' exception. Records are updated in place in D_NIPO_TB, and the two date parameters are not
    ''' read by the shown body.
    ''' </summary>
    Public Function NIPPOU_DATA_KOUSIN(W_NDATE1 As String, W_NDATE2 As String) As Boolean

        NIPPOU_DATA_KOUSIN = False

        Try

            ' With D_NIPO_COUNT = 0 the loop body never runs and the function returns True.
            For i = 0 To D_NIPO_COUNT - 1


                ' Only kinds 1 and 10 are processed. Kinds 9 and 20, and any value not listed,
                ' leave the record untouched.
                Select Case D_NIPO_TB(i).D0015

                    Case 1, 10

                        ' Within kinds 1 and 10, only D0025 values 0 and 1 get account fields.
                        ' Values 3 and 4, and unlisted values, are left as they are.
                        Select Case D_NIPO_TB(i).D0025
                            Case 0, 1

                                ' M_TORI_GET takes no argument, so the partner key from D0020 is
                                ' placed in M_TORI.D0010 before the call, and the branches below
                                ' read M_TORI's other fields. If either M_TORI_GET or M_BUMN_GET
                                ' (keyed by D0030) returns False, this record's D0100–D0135 keep
                                ' their previous values.
                                M_TORI.D0010 = D_NIPO_TB(i).D0020

                                ' 取引先マスタ・部門マスタ取得

                                If M_TORI_GET() = True AndAlso M_BUMN_GET(D_NIPO_TB(i).D0030) = True Then
                                    ' 条件判断（仕訳のパターン）

                                    If M_TORI.D0110 = "" And M_TORI.D0120 = "" Then

                                        ' a.取引先勘定科目指定なし、取引先補助科目指定なしの場合
                                        D_NIPO_TB(i).D0100 = ""         ' 借方勘定科目
                                        ' Case a: the partner has neither D0110 nor D0120. The
                                        ' partner group is reduced to one value, M_TORI.D0020 in
                                        ' D0105, and D0100, D0110 and D0115 are cleared.
                                        D_NIPO_TB(i).D0105 = M_TORI.D0020         ' 借方補助科目
                                        D_NIPO_TB(i).D0110 = ""         ' 貸方勘定科目
                                        D_NIPO_TB(i).D0115 = ""         ' 貸方補助科目


                                        ' When the department also has neither D0110 nor D0120,
                                        ' defaults are used: D0125 becomes the fixed text 売上 and
                                        ' D0135 takes the record's own D0085.
                                        If M_BUMN.D0110 = "" And M_BUMN.D0120 = "" Then
                                            ' a-1.部門勘定科目指定なし、部門補助科目指定なしの場合
                                            D_NIPO_TB(i).D0120 = ""              ' 借方勘定科目
                                            D_NIPO_TB(i).D0125 = "売上"              ' 借方補助科目
                                            D_NIPO_TB(i).D0130 = ""              ' 貸方勘定科目
                                            D_NIPO_TB(i).D0135 = D_NIPO_TB(i).D0085           ' 貸方補助科目

                                        Else
                                            ' The department has at least one of the two set, and
                                            ' its four fields are copied with no per-field
                                            ' fallback. For example, M_BUMN.D0110 = "X" with
                                            ' M_BUMN.D0120 empty gives D0125 empty, not 売上.
                                            D_NIPO_TB(i).D0120 = M_BUMN.D0110
                                            D_NIPO_TB(i).D0125 = M_BUMN.D0120
                                            D_NIPO_TB(i).D0130 = M_BUMN.D0130
                                            D_NIPO_TB(i).D0135 = M_BUMN.D0140
                                        End If
                                    Else
                                        ' The partner has at least one of D0110 and D0120, so its
                                        ' four fields are copied. D0105 alone falls back to
                                        ' M_TORI.D0020 when M_TORI.D0120 is empty.
                                        D_NIPO_TB(i).D0100 = M_TORI.D0110          ' 借方勘定科目
                                        If M_TORI.D0120 = "" Then
                                            D_NIPO_TB(i).D0105 = M_TORI.D0020
                                        Else
                                            D_NIPO_TB(i).D0105 = M_TORI.D0120          ' 借方補助科目
                                        End If
                                        D_NIPO_TB(i).D0110 = M_TORI.D0130           ' 貸方勘定科目
                                        D_NIPO_TB(i).D0115 = M_TORI.D0140           ' 貸方補助科目

                                        ' Same department defaults as case a-1 when the department
                                        ' master gives neither field.
                                        If M_BUMN.D0110 = "" And M_BUMN.D0120 = "" Then
                                            ' a-1.部門勘定科目指定なし、部門補助科目指定なしの場合
                                            D_NIPO_TB(i).D0120 = ""              ' 借方勘定科目
                                            D_NIPO_TB(i).D0125 = "売上"              ' 借方補助科目
                                            D_NIPO_TB(i).D0130 = ""              ' 貸方勘定科目
                                            D_NIPO_TB(i).D0135 = D_NIPO_TB(i).D0085           ' 貸方補助科目

                                        Else
                                            ' Unlike case a, each field here falls back on its
                                            ' own. With M_BUMN.D0120 = "" and M_BUMN.D0140 = "",
                                            ' D0125 becomes 売上 and D0135 becomes the record's
                                            ' D0085, while D0120 and D0130 still copy M_BUMN.D0110
                                            ' and M_BUMN.D0130.
                                            D_NIPO_TB(i).D0120 = M_BUMN.D0110
                                            If M_BUMN.D0120 = "" Then
                                                D_NIPO_TB(i).D0125 = "売上"
                                            Else
                                                D_NIPO_TB(i).D0125 = M_BUMN.D0120
                                            End If
                                            D_NIPO_TB(i).D0130 = M_BUMN.D0130
                                            If M_BUMN.D0140 = "" Then
                                                D_NIPO_TB(i).D0135 = D_NIPO_TB(i).D0085
                                            Else
                                                D_NIPO_TB(i).D0135 = M_BUMN.D0140
                                            End If
                                        End If

                                    End If
                                End If

                            ' Types 3 and 4 are listed but leave the record unchanged.
                            Case 3, 4

                        End Select

                    Case 9, 20

                End Select
            Next


            ' Reached only when the loop finishes. An exception from any record skips this line,
            ' so the result stays False.
            NIPPOU_DATA_KOUSIN = True

        Catch ex As Exception
            ' Records already updated before the exception keep their new values, because nothing
            ' is rolled back.
            ERROR_MESSAGE("", "NIPPOU_DATA_KOUSIN", ex.Message)
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Routes to one writer by exact text match on strAPPNAME and returns False only when that
    ''' writer returns False. A name matching none of the five constants writes no file and still
    ''' returns True.
    ''' </summary>
    Public Function SHIWAKE_DATA_SAKUSEI(strAPPNAME As String, strSAVEPATH As String) As Boolean

        SHIWAKE_DATA_SAKUSEI = False

        Select Case strAPPNAME

            Case KAIKEI_YAYOI
                ' Each shown writer sets its result True after closing the stream, so a failure
                ' inside a writer shows up as an exception escaping this function rather than as
                ' False.
                If (SHIWAKE_DATA_YAYOI(strSAVEPATH) = False) Then Exit Function

            Case KAIKEI_MF
                If (SHIWAKE_DATA_MF(strSAVEPATH) = False) Then Exit Function

            Case KAIKEI_JDL
                If (SHIWAKE_DATA_JDL(strSAVEPATH) = False) Then Exit Function

            Case KAIKEI_TKC
                If (SHIWAKE_DATA_TKC(strSAVEPATH) = False) Then Exit Function

            Case KAIKEI_FREE
                If (SHIWAKE_DATA_FREE(strSAVEPATH) = False) Then Exit Function

        End Select

        SHIWAKE_DATA_SAKUSEI = True

    End Function

    ''' <summary>
    ''' Writes one unquoted-header-free CSV line per table entry in the Yayoi layout. The
    ''' StreamWriter opened below uses append False, so an existing file at strSAVEPATH is replaced,
    ''' encoded as Shift_JIS.
    ''' </summary>
    Public Function SHIWAKE_DATA_YAYOI(strSAVEPATH As String) As Boolean

        ' Tax-class prefix for this record, later joined with a rate suffix such as 10% in the tax
        ' columns.
        Dim TKNG As String

        SHIWAKE_DATA_YAYOI = False

        '出力ストリームオープン
        Dim objStream As New System.IO.StreamWriter(strSAVEPATH, False, System.Text.Encoding.GetEncoding("shift_jis"))

        Dim strRECORD As String = ""

        For i = 0 To D_NIPO_COUNT - 1

            strRECORD = ""
            ' The first three fields are constants: kind 2000, number 0 and an empty quoted field.
            strRECORD = strRECORD & """" & "2000" & ""","              '種別
            strRECORD = strRECORD & "0,"                    ' 番号
            strRECORD = strRECORD & """" & "" & ""","              '実行日（ある？）
            ' Slices D0010 as characters 1–4, 5–6 and 7–8 joined by slashes, so "12345678" gives
            ' "1234/56/78". Mid returns an empty string for positions past the end, so a shorter
            ' value yields empty parts rather than an error.
            strRECORD = strRECORD & """" & Mid(D_NIPO_TB(i).D0010, 1, 4) & "/" & Mid(D_NIPO_TB(i).D0010, 5, 2) & "/" & Mid(D_NIPO_TB(i).D0010, 7, 2) & ""","           '取引日付
            ' Defaults to 課対仕入込. Only kinds 1 and 10 switch it: D0025 = 0 gives 課税売上込, and D0025 =
            ' 1 gives 課税売返込.
            TKNG = "課対仕入込"
            If D_NIPO_TB(i).D0015 = 1 Or D_NIPO_TB(i).D0015 = 10 Then
                If D_NIPO_TB(i).D0025 = 0 Then
                    TKNG = "課税売上込"
                ElseIf D_NIPO_TB(i).D0025 = 1 Then
                    TKNG = "課税売返込"
                End If
            End If
            ' A positive D0090 puts the partner group (D0105, D0115) on the debit side and the
            ' department group on the credit side. Zero and negative amounts take the swapped
            ' branch below.
            If D_NIPO_TB(i).D0090 > 0 Then
                strRECORD = strRECORD & """" & D_NIPO_TB(i).D0105 & ""","                  '借方科目
                strRECORD = strRECORD & """" & D_NIPO_TB(i).D0115 & ""","                  '借方補助科目
                strRECORD = strRECORD & """" & "" & ""","                  '借方部門
                ' Tax class rules: an empty D0180 gives an empty field. "1" gives TKNG plus 10% or
                ' 8% when D0185 is "10" or "8", and empty for any other rate. Any other non-empty
                ' code gives 対象外.
                If D_NIPO_TB(i).D0180 = "" Then
                    strRECORD = strRECORD & """" & "" & ""","                  '借方税区分
                Else
                    If D_NIPO_TB(i).D0180 = "1" Then
                        If D_NIPO_TB(i).D0185 = "10" Then
                            strRECORD = strRECORD & """" & TKNG & "10%"","                  '借方税区分
                        ElseIf D_NIPO_TB(i).D0185 = "8" Then
                            strRECORD = strRECORD & """" & TKNG & "8%"","                  '借方税区分
                        Else
                            strRECORD = strRECORD & """" & "" & ""","                  '借方税区分
                        End If
                    Else
                        strRECORD = strRECORD & """" & "対象外" & ""","                  '借方税区分
                    End If
                End If
                ' Debit and credit carry the same amount and tax. For example, D0090 = 1000 and
                ' D0095 = 100 write 1000 and 100 on both sides.
                strRECORD = strRECORD & D_NIPO_TB(i).D0090 & ","                  '借方金額
                strRECORD = strRECORD & D_NIPO_TB(i).D0095 & ","                  '借方税金額
                strRECORD = strRECORD & """" & D_NIPO_TB(i).D0125 & ""","                  '貸方科目
                strRECORD = strRECORD & """" & D_NIPO_TB(i).D0135 & ""","                  '貸方補助科目
                ' The department code D0220 is written only on the side holding the department
                ' group. The partner side's department column is always empty.
                strRECORD = strRECORD & """" & D_NIPO_TB(i).D0220 & ""","                  '貸方部門
                If D_NIPO_TB(i).D0190 = "" Then
                    strRECORD = strRECORD & """" & "" & ""","                  '貸方税区分
                Else
                    If D_NIPO_TB(i).D0190 = "1" Then
                        If D_NIPO_TB(i).D0195 = "10" Then
                            strRECORD = strRECORD & """" & TKNG & "10%"","                  '貸方税区分
                        ElseIf D_NIPO_TB(i).D0195 = "8" Then
                            strRECORD = strRECORD & """" & TKNG & "8%"","                  '貸方税区分
                        Else
                            strRECORD = strRECORD & """" & "" & ""","                  '貸方税区分
                        End If
                    Else
                        strRECORD = strRECORD & """" & "対象外" & ""","                  '貸方税区分
                    End If
                End If
                strRECORD = strRECORD & D_NIPO_TB(i).D0090 & ","                  '貸方金額
                strRECORD = strRECORD & D_NIPO_TB(i).D0095 & ","                  '貸方税金額
            Else
                ' Swapped layout for D0090 <= 0: the department group (D0125, D0135, D0220) is on
                ' the debit side and the partner group on the credit side.
                strRECORD = strRECORD & """" & D_NIPO_TB(i).D0125 & ""","                  '借方科目
                strRECORD = strRECORD & """" & D_NIPO_TB(i).D0135 & ""","                  '借方補助科目
                strRECORD = strRECORD & """" & D_NIPO_TB(i).D0220 & ""","                  '借方部門
                ' The tax columns are not swapped with the accounts. The debit tax class still
                ' comes from D0180/D0185, and the credit one from D0190/D0195.
                If D_NIPO_TB(i).D0180 = "" Then
                    strRECORD = strRECORD & """" & "" & ""","                  '借方税区分
                Else
                    If D_NIPO_TB(i).D0180 = "1" Then
                        If D_NIPO_TB(i).D0185 = "10" Then
                            strRECORD = strRECORD & """" & TKNG & "10%"","                  '借方税区分
                        ElseIf D_NIPO_TB(i).D0185 = "8" Then
                            strRECORD = strRECORD & """" & TKNG & "8%"","                  '借方税区分
                        Else
                            strRECORD = strRECORD & """" & "" & ""","                  '借方税区分
                        End If
                    Else
                        strRECORD = strRECORD & """" & "対象外" & ""","                  '借方税区分
                    End If
                End If
                ' Amounts are negated so the file carries positive values on the swapped sides.
                ' For example, D0090 = -1000 and D0095 = -100 are written as 1000 and 100.
                strRECORD = strRECORD & D_NIPO_TB(i).D0090 * -1 & ","                  '借方金額
                strRECORD = strRECORD & D_NIPO_TB(i).D0095 * -1 & ","                  '借方税金額
                strRECORD = strRECORD & """" & D_NIPO_TB(i).D0105 & ""","                  '貸方科目
                strRECORD = strRECORD & """" & D_NIPO_TB(i).D0115 & ""","                  '貸方補助科目
                strRECORD = strRECORD & """" & "" & ""","                  '貸方部門
                If D_NIPO_TB(i).D0190 = "" Then
                    strRECORD = strRECORD & """" & "" & ""","                  '貸方税区分
                Else
                    If D_NIPO_TB(i).D0190 = "1" Then
                        If D_NIPO_TB(i).D0195 = "10" Then
                            strRECORD = strRECORD & """" & TKNG & "10%"","                  '貸方税区分
                        ElseIf D_NIPO_TB(i).D0195 = "8" Then
                            strRECORD = strRECORD & """" & TKNG & "8%"","                  '貸方税区分
                        Else
                            strRECORD = strRECORD & """" & "" & ""","                  '貸方税区分
                        End If
                    Else
                        strRECORD = strRECORD & """" & "対象外" & ""","                  '貸方税区分
                    End If
                End If
                strRECORD = strRECORD & D_NIPO_TB(i).D0090 * -1 & ","                  '貸方金額
                strRECORD = strRECORD & D_NIPO_TB(i).D0095 * -1 & ","                  '貸方税金額
            End If
            ' After the description D0150, the remaining columns are constants.
            strRECORD = strRECORD & """" & D_NIPO_TB(i).D0150 & ""","                  '摘要
            strRECORD = strRECORD & """" & "" & ""","                  '番号
            strRECORD = strRECORD & """" & "" & ""","                  '期日
            strRECORD = strRECORD & "0,"                    '取引区分
            strRECORD = strRECORD & """" & "" & ""","                  'タイプ
            strRECORD = strRECORD & """" & "" & ""","                  '生成元
            strRECORD = strRECORD & """" & "0" & ""","                  'カスタム仕訳区分
            strRECORD = strRECORD & """" & "0" & ""","                  '乗算区分

            ' The quoted "no" is the last field and vbNewLine ends the record. There is no
            ' trailing comma.
            strRECORD = strRECORD & """" & "no" & """" & vbNewLine    'コメント

            ' Each record is written as soon as it is built, in table order.
            objStream.Write(strRECORD)

        Next

        ' ストリームクローズ
        objStream.Close()

        SHIWAKE_DATA_YAYOI = True

    End Function

    ''' <summary>
    ''' Writes a CSV file with one header row and one row per table entry in the MoneyForward
    ''' layout, replacing any existing file, in Shift_JIS. Values are not quoted.
    ''' </summary>
    Public Function SHIWAKE_DATA_MF(strSAVEPATH As String) As Boolean

        SHIWAKE_DATA_MF = False

        '出力ストリームオープン
        Dim objStream As New System.IO.StreamWriter(strSAVEPATH, False, System.Text.Encoding.GetEncoding("shift_jis"))

        ' ヘッダ
        Dim strRECORD As String = ""

        strRECORD = ""
        ' The header defines 23 columns. The rows below must emit them in this order, including
        ' the empty ones.
        strRECORD = strRECORD & "取引No,取引日,"
        strRECORD = strRECORD & "借方勘定科目,借方補助科目,借方税区分,借方部門,借方金額(円),借方税額,"
        strRECORD = strRECORD & "貸方勘定科目,貸方補助科目,貸方税区分,貸方部門,貸方金額(円),貸方税額,"
        strRECORD = strRECORD & "摘要,仕訳メモ,タグ,MF仕訳タイプ,決算整理仕訳,作成日時,作成者,最終更新日時,最終更新者"
        strRECORD = strRECORD & vbNewLine
        objStream.Write(strRECORD)

        For i = 0 To D_NIPO_COUNT - 1
            strRECORD = ""
            ' Transaction numbers are the 1-based table position, so the first entry is 1 and
            ' numbering restarts on every export.
            strRECORD = strRECORD & CStr(i + 1) & ","
            ' The date column is whatever HUDUKE_HENSYU returns for D0010. The Yayoi and JDL
            ' writers slice D0010 themselves instead.
            strRECORD = strRECORD & HUDUKE_HENSYU(D_NIPO_TB(i).D0010) & ","
            ' A positive D0090 puts the partner group on the debit side, as in the Yayoi writer.
            If D_NIPO_TB(i).D0090 > 0 Then
                strRECORD = strRECORD & D_NIPO_TB(i).D0105 & ","
                strRECORD = strRECORD & D_NIPO_TB(i).D0115 & ","
                ' Only code "1" produces a taxed class, formed as 課税売上, a space, the rate and %.
                ' So D0185 = "10" gives "課税売上 10%". An empty string or any other code gives 対象外.
                If D_NIPO_TB(i).D0180 = "1" Then
                    strRECORD = strRECORD & "課税売上 " & D_NIPO_TB(i).D0185 & "%,"
                Else
                    strRECORD = strRECORD & "対象外,"
                End If
                strRECORD = strRECORD & D_NIPO_TB(i).D0220 & ","
                ' Because + binds tighter than &, the amount is summed before concatenation. D0090
                ' = 1000 and D0095 = 100 give "1100," here and "0," in the tax column, so positive
                ' rows carry tax-inclusive totals with zero tax.
                strRECORD = strRECORD & D_NIPO_TB(i).D0090 + D_NIPO_TB(i).D0095 & ","
                strRECORD = strRECORD & "0,"
                strRECORD = strRECORD & D_NIPO_TB(i).D0125 & ","
                strRECORD = strRECORD & D_NIPO_TB(i).D0135 & ","
                If D_NIPO_TB(i).D0190 = "1" Then
                    strRECORD = strRECORD & "課税売上 " & D_NIPO_TB(i).D0195 & "%,"
                Else
                    strRECORD = strRECORD & "対象外,"
                End If
                strRECORD = strRECORD & D_NIPO_TB(i).D0220 & ","
                strRECORD = strRECORD & D_NIPO_TB(i).D0090 + D_NIPO_TB(i).D0095 & ","
                strRECORD = strRECORD & "0,"
            Else
                ' For D0090 <= 0 the department group moves to the debit side, and here the tax
                ' class moves with it: debit uses D0190/D0195 and credit uses D0180/D0185.
                strRECORD = strRECORD & D_NIPO_TB(i).D0125 & ","
                strRECORD = strRECORD & D_NIPO_TB(i).D0135 & ","
                If D_NIPO_TB(i).D0190 = "1" Then
                    strRECORD = strRECORD & "課税売上 " & D_NIPO_TB(i).D0195 & "%,"
                Else
                    strRECORD = strRECORD & "対象外,"
                End If
                strRECORD = strRECORD & D_NIPO_TB(i).D0220 & ","
                ' Unlike the positive branch, amount and tax are written separately and negated.
                ' For example, -1000 and -100 become 1000 and 100 on both sides.
                strRECORD = strRECORD & D_NIPO_TB(i).D0090 * -1 & ","
                strRECORD = strRECORD & D_NIPO_TB(i).D0095 * -1 & ","
                strRECORD = strRECORD & D_NIPO_TB(i).D0105 & ","
                strRECORD = strRECORD & D_NIPO_TB(i).D0115 & ","
                If D_NIPO_TB(i).D0180 = "1" Then
                    strRECORD = strRECORD & "課税売上 " & D_NIPO_TB(i).D0185 & "%,"
                Else
                    strRECORD = strRECORD & "対象外,"
                End If
                strRECORD = strRECORD & D_NIPO_TB(i).D0220 & ","
                strRECORD = strRECORD & D_NIPO_TB(i).D0090 * -1 & ","
                strRECORD = strRECORD & D_NIPO_TB(i).D0095 * -1 & ","
            End If
            ' After 摘要, four empty columns fill 仕訳メモ, タグ, MF仕訳タイプ and 決算整理仕訳.
            strRECORD = strRECORD & D_NIPO_TB(i).D0150 & ","
            strRECORD = strRECORD & ","
            strRECORD = strRECORD & ","
            strRECORD = strRECORD & ","
            strRECORD = strRECORD & ","
            ' Now is read once per row, so 作成日時 and 最終更新日時 match within a row but can differ
            ' between rows if the clock ticks during the loop.
            Dim W1_DATE As String = Now.ToString("yyyy/MM/dd HH:mm:ss")
            strRECORD = strRECORD & W1_DATE & ","
            strRECORD = strRECORD & ","
            strRECORD = strRECORD & W1_DATE
            ' The trailing comma leaves the last header column, 最終更新者, empty.
            strRECORD = strRECORD & ","

            strRECORD = strRECORD & vbNewLine
            objStream.Write(strRECORD)

        Next

        ' ストリームクローズ
        objStream.Close()

        SHIWAKE_DATA_MF = True

    End Function

    ''' <summary>
    ''' Writes a CSV file with one header row and one row per table entry in the JDL cash-book
    ''' layout, replacing any existing file, in Shift_JIS.
    ''' </summary>
    Public Function SHIWAKE_DATA_JDL(strSAVEPATH As String) As Boolean

        SHIWAKE_DATA_JDL = False

        '出力ストリームオープン
        Dim objStream As New System.IO.StreamWriter(strSAVEPATH, False, System.Text.Encoding.GetEncoding("shift_jis"))

        ' ヘッダ
        Dim strRECORD As String = ""

        strRECORD = ""
        ' The header names 31 columns. Every data row below emits 30 commas to stay aligned with
        ' them.
        strRECORD = strRECORD & "//識別フラグ,伝番,日付,"
        strRECORD = strRECORD & "借方科目,借方科目名称,借方科目正式名称,借方補助,借方補助名称,借方課区,借方税区,借方税入力方法,借方金額,借方消費税,"
        strRECORD = strRECORD & "貸方科目,貸方科目名称,貸方科目正式名称,貸方補助,貸方補助名称,貸方課区,貸方税区,貸方税入力方法,貸方金額,貸方消費税,"
        strRECORD = strRECORD & "摘要,借方取引科目,貸方取引科目,借方部門コード,借方部門名称,貸方部門コード,貸方部門名称"
        strRECORD = strRECORD & vbNewLine
        objStream.Write(strRECORD)

        For i = 0 To D_NIPO_COUNT - 1
            strRECORD = ""
            ' Every row starts with identification flag 1100 and an empty voucher number.
            strRECORD = strRECORD & "1100,"
            strRECORD = strRECORD & ","
            ' Same 1–4, 5–6, 7–8 slicing of D0010 as the Yayoi writer.
            strRECORD = strRECORD & Mid(D_NIPO_TB(i).D0010, 1, 4) & "/"
            strRECORD = strRECORD & Mid(D_NIPO_TB(i).D0010, 5, 2) & "/"
            strRECORD = strRECORD & Mid(D_NIPO_TB(i).D0010, 7, 2) & ","
            ' Positive amount, with the partner group on the debit side. The layout is D0100,
            ' D0105, an empty formal-name column, D0110 and D0115, then three empty tax columns.
            ' Positive rows never carry a tax class.
            If D_NIPO_TB(i).D0090 > 0 Then
                strRECORD = strRECORD & D_NIPO_TB(i).D0100 & ","
                strRECORD = strRECORD & D_NIPO_TB(i).D0105 & ","
                strRECORD = strRECORD & ","
                strRECORD = strRECORD & D_NIPO_TB(i).D0110 & ","
                strRECORD = strRECORD & D_NIPO_TB(i).D0115 & ","
                strRECORD = strRECORD & ","
                strRECORD = strRECORD & ","
                strRECORD = strRECORD & ","
                strRECORD = strRECORD & D_NIPO_TB(i).D0090 & ","
                strRECORD = strRECORD & D_NIPO_TB(i).D0095 & ","
                strRECORD = strRECORD & D_NIPO_TB(i).D0120 & ","
                strRECORD = strRECORD & D_NIPO_TB(i).D0125 & ","
                strRECORD = strRECORD & ","
                strRECORD = strRECORD & D_NIPO_TB(i).D0130 & ","
                strRECORD = strRECORD & D_NIPO_TB(i).D0135 & ","
                strRECORD = strRECORD & ","
                strRECORD = strRECORD & ","
                strRECORD = strRECORD & ","
                strRECORD = strRECORD & D_NIPO_TB(i).D0090 & ","
                strRECORD = strRECORD & D_NIPO_TB(i).D0095 & ","
            Else
                ' D0090 <= 0 swaps the groups, so the department fields D0120–D0135 fill the debit
                ' columns and D0100–D0115 fill the credit columns.
                strRECORD = strRECORD & D_NIPO_TB(i).D0120 & ","
                strRECORD = strRECORD & D_NIPO_TB(i).D0125 & ","
                strRECORD = strRECORD & ","
                strRECORD = strRECORD & D_NIPO_TB(i).D0130 & ","
                strRECORD = strRECORD & D_NIPO_TB(i).D0135 & ","
                strRECORD = strRECORD & ","
                ' Only in this swapped branch is 税区 filled, with 対象外, and only when D0095 is
                ' exactly zero. Otherwise it stays empty.
                If D_NIPO_TB(i).D0095 = 0 Then
                    strRECORD = strRECORD & "対象外,"
                Else
                    strRECORD = strRECORD & ","
                End If
                strRECORD = strRECORD & ","
                ' Amount and tax are negated as in the other swapping writers, so -500 is written
                ' as 500.
                strRECORD = strRECORD & D_NIPO_TB(i).D0090 * -1 & ","
                strRECORD = strRECORD & D_NIPO_TB(i).D0095 * -1 & ","
                strRECORD = strRECORD & D_NIPO_TB(i).D0100 & ","
                strRECORD = strRECORD & D_NIPO_TB(i).D0105 & ","
                strRECORD = strRECORD & ","
                strRECORD = strRECORD & D_NIPO_TB(i).D0110 & ","
                strRECORD = strRECORD & D_NIPO_TB(i).D0115 & ","
                strRECORD = strRECORD & ","
                If D_NIPO_TB(i).D0095 = 0 Then
                    strRECORD = strRECORD & "対象外,"
                Else
                    strRECORD = strRECORD & ","
                End If
                strRECORD = strRECORD & ","
                strRECORD = strRECORD & D_NIPO_TB(i).D0090 * -1 & ","
                strRECORD = strRECORD & D_NIPO_TB(i).D0095 * -1 & ","
            End If
            ' After 摘要 come two empty 取引科目 columns. D0220 is then used as both the debit and
            ' credit department code, with the name columns left empty.
            strRECORD = strRECORD & D_NIPO_TB(i).D0150 & ","
            strRECORD = strRECORD & ","
            strRECORD = strRECORD & ","
            strRECORD = strRECORD & D_NIPO_TB(i).D0220 & ","
            strRECORD = strRECORD & ","
            ' The trailing comma leaves 貸方部門名称 empty.
            strRECORD = strRECORD & D_NIPO_TB(i).D0220 & ","
            strRECORD = strRECORD & vbNewLine
            objStream.Write(strRECORD)

        Next

        ' ストリームクローズ
        objStream.Close()

        SHIWAKE_DATA_JDL = True

    End Function

    ''' <summary>
    ''' Writes a tab-separated file with one header row and one row per table entry in the TKC
    ''' layout, replacing any existing file, in Shift_JIS. Entries with no account code on either
    ''' side are built but not written.
    ''' </summary>
    Public Function SHIWAKE_DATA_TKC(strSAVEPATH As String) As Boolean

        SHIWAKE_DATA_TKC = False

        '出力ストリームオープン
        Dim objStream As New System.IO.StreamWriter(strSAVEPATH, False, System.Text.Encoding.GetEncoding("shift_jis"))

        ' ヘッダ
        Dim strRECORD As String = ""

        strRECORD = ""
        ' The header declares 46 tab-separated columns. Every data row below must produce the same
        ' count.
        strRECORD = strRECORD & "関与先コード" & vbTab & "データ作成システム区分" & vbTab & "レコード番号" & vbTab & "取引年月日" & vbTab
        strRECORD = strRECORD & "伝票番号" & vbTab & "証憑書番号" & vbTab & "課税区分" & vbTab & "事業区分" & vbTab
        strRECORD = strRECORD & "借方科目コード" & vbTab & "借方補助コード" & vbTab & "貸方科目コード" & vbTab & "貸方補助コード" & vbTab
        strRECORD = strRECORD & "小切手番号" & vbTab & "FILLER" & vbTab & "取引金額" & vbTab & "内消費税等" & vbTab & "税額入力区分" & vbTab
        strRECORD = strRECORD & "消費税率" & vbTab & "取引先コード" & vbTab & "取引先名" & vbTab
        strRECORD = strRECORD & "仕入入力パターン" & vbTab & "仕入開始日" & vbTab & "仕入終了日" & vbTab & "元帳摘要" & vbTab
        strRECORD = strRECORD & "FILLER" & vbTab & "資金大分類" & vbTab & "資金小分類" & vbTab & "部門コード" & vbTab & "部門数" & vbTab
        strRECORD = strRECORD & "部門金額入力区分" & vbTab
        strRECORD = strRECORD & "FILLER" & vbTab & "自動仕訳番号" & vbTab & "支払予定日" & vbTab & "回収予定日" & vbTab
        strRECORD = strRECORD & "FILLER" & vbTab & "FILLER" & vbTab & "FILLER" & vbTab & "FILLER" & vbTab & "FILLER" & vbTab
        strRECORD = strRECORD & "FILLER" & vbTab & "FILLER" & vbTab & "FILLER" & vbTab & "FILLER" & vbTab & "FILLER" & vbTab
        strRECORD = strRECORD & "FILLER" & vbTab & "軽減対象取引区分"
        strRECORD = strRECORD & vbNewLine
        objStream.Write(strRECORD)

        For i = 0 To D_NIPO_COUNT - 1
            strRECORD = ""
            ' The client code comes from entry 116 of M_SYSF_TB, so it is the same on every row.
            ' System kind 999 and record number 1 are also constant.
            strRECORD = strRECORD & M_SYSF_TB(116).PARA2 & vbTab     '関与先コード
            strRECORD = strRECORD & "999" & vbTab            'データ作成システム区分
            strRECORD = strRECORD & "1" & vbTab              'レコード番号
            ' The date is written as D0010 unchanged, with no slashes.
            strRECORD = strRECORD & D_NIPO_TB(i).D0010 & vbTab  '取引年月日
            strRECORD = strRECORD & "0" & vbTab              '伝票番号
            strRECORD = strRECORD & "" & vbTab               '証憑書番号
            ' D0190 takes precedence, then D0180, then "0". The test is against the text "0", so
            ' an empty D0190 is written as an empty field and D0180 is not consulted.
            If D_NIPO_TB(i).D0190 <> "0" Then
                strRECORD = strRECORD & D_NIPO_TB(i).D0190 & vbTab               '課税区分 税込
            Else
                If D_NIPO_TB(i).D0180 <> "0" Then
                    strRECORD = strRECORD & D_NIPO_TB(i).D0180 & vbTab               '課税区分 税込
                Else
                    strRECORD = strRECORD & "0" & vbTab
                End If
            End If
            strRECORD = strRECORD & "0" & vbTab              '事業区分
            ' Only the code fields D0100/D0110 and D0120/D0130 are written, and the names are not.
            ' The sign of D0090 decides which pair is debit and which is credit.
            If D_NIPO_TB(i).D0090 > 0 Then
                strRECORD = strRECORD & D_NIPO_TB(i).D0100 & vbTab '借方科目コード
                strRECORD = strRECORD & D_NIPO_TB(i).D0110 & vbTab '借方補助コード
            Else
                strRECORD = strRECORD & D_NIPO_TB(i).D0120 & vbTab '借方科目コード
                strRECORD = strRECORD & D_NIPO_TB(i).D0130 & vbTab '借方補助コード
            End If
            If D_NIPO_TB(i).D0090 > 0 Then

                strRECORD = strRECORD & D_NIPO_TB(i).D0120 & vbTab '貸方科目コード
                strRECORD = strRECORD & D_NIPO_TB(i).D0130 & vbTab '貸方補助コード
            Else
                strRECORD = strRECORD & D_NIPO_TB(i).D0100 & vbTab '貸方科目コード
                strRECORD = strRECORD & D_NIPO_TB(i).D0110 & vbTab '貸方補助コード
            End If
            strRECORD = strRECORD & vbTab                    '小切手番号
            strRECORD = strRECORD & vbTab                    'FILLER
            ' The amount is the tax-inclusive sum and is not negated, unlike the account swap
            ' above. D0090 = -1000 and D0095 = -100 write -1100 and -100.
            strRECORD = strRECORD & D_NIPO_TB(i).D0090 + D_NIPO_TB(i).D0095 & vbTab        '取引金額
            strRECORD = strRECORD & D_NIPO_TB(i).D0095 & vbTab                  '内消費税額等
            strRECORD = strRECORD & "0" & vbTab              '税額入力区分
            ' The rate is multiplied by 100, so 10 becomes 1000 and 8 becomes 800. D0195 takes
            ' precedence over D0185, and when both are zero the rate is 0.
            If D_NIPO_TB(i).D0195 <> 0 Then
                strRECORD = strRECORD & (D_NIPO_TB(i).D0195 * 100).ToString() & vbTab               '消費税率
            Else
                If D_NIPO_TB(i).D0185 <> 0 Then
                    strRECORD = strRECORD & (D_NIPO_TB(i).D0185 * 100).ToString() & vbTab               '消費税率
                Else
                    strRECORD = strRECORD & "0" & vbTab              '消費税率
                End If
            End If
            strRECORD = strRECORD & vbTab                     '取引先コード
            strRECORD = strRECORD & vbTab                     '取引先名
            strRECORD = strRECORD & "0" & vbTab              '仕入入力パターン
            strRECORD = strRECORD & "0" & vbTab              '仕入開始日
            strRECORD = strRECORD & "0" & vbTab              '仕入終了日
            strRECORD = strRECORD & D_NIPO_TB(i).D0150 & vbTab              '摘要
            strRECORD = strRECORD & vbTab                     'FILLER
            strRECORD = strRECORD & "0" & vbTab              '資金大分類
            strRECORD = strRECORD & "0" & vbTab              '資金小分類
            strRECORD = strRECORD & D_NIPO_TB(i).D0220 & vbTab              '部門コード
            strRECORD = strRECORD & "0" & vbTab              '部門数
            strRECORD = strRECORD & "0" & vbTab              '部門金額入力区分
            strRECORD = strRECORD & "0" & vbTab              'FILLER
            strRECORD = strRECORD & "0" & vbTab              '自動仕訳番号
            strRECORD = strRECORD & "0" & vbTab              '支払予定日
            strRECORD = strRECORD & "0" & vbTab              '回収予定日
            strRECORD = strRECORD & vbTab              'FILLER
            strRECORD = strRECORD & vbTab              'FILLER
            strRECORD = strRECORD & vbTab              'FILLER
            strRECORD = strRECORD & vbTab              'FILLER
            strRECORD = strRECORD & vbTab              'FILLER
            strRECORD = strRECORD & vbTab              'FILLER
            strRECORD = strRECORD & vbTab              'FILLER
            strRECORD = strRECORD & vbTab              'FILLER
            strRECORD = strRECORD & vbTab              'FILLER
            strRECORD = strRECORD & vbTab              'FILLER
            strRECORD = strRECORD & vbTab              'FILLER
            ' The reduced-rate flag is 1 only when the chosen rate, D0195 if non-zero and
            ' otherwise D0185, equals 8. Every other case writes 0.
            If D_NIPO_TB(i).D0195 <> 0 Then
                If D_NIPO_TB(i).D0195 = 8 Then
                    strRECORD = strRECORD & "1"                '軽減対象取引区分
                Else
                    strRECORD = strRECORD & "0"                '軽減対象取引区分
                End If
            Else
                If D_NIPO_TB(i).D0185 <> 0 Then
                    If D_NIPO_TB(i).D0185 = 8 Then
                        strRECORD = strRECORD & "1"                '軽減対象取引区分
                    Else
                        strRECORD = strRECORD & "0"                '軽減対象取引区分
                    End If
                Else
                    strRECORD = strRECORD & "0"                '軽減対象取引区分
                End If
            End If

            strRECORD = strRECORD & vbNewLine
            ' A row is written only if D0100 or D0120 is non-empty. An entry with both codes empty
            ' is built and then dropped, so the output can have fewer rows than D_NIPO_COUNT.
            If (D_NIPO_TB(i).D0100 <> "" Or D_NIPO_TB(i).D0120 <> "") Then
                objStream.Write(strRECORD)
            End If
        Next

        ' ストリームクローズ
        objStream.Close()

        ' Still True when every row was skipped, in which case the file holds only the header.
        SHIWAKE_DATA_TKC = True

    End Function

    ''' <summary>
    ''' Writes a CSV file with one header row and one row per table entry in the freee layout,
    ''' replacing any existing file, in Shift_JIS. Unlike the other writers, it has no sign branch.
    ''' </summary>
    Public Function SHIWAKE_DATA_FREE(strSAVEPATH As String) As Boolean

        SHIWAKE_DATA_FREE = False

        '出力ストリームオープン
        Dim objStream As New System.IO.StreamWriter(strSAVEPATH, False, System.Text.Encoding.GetEncoding("shift_jis"))

        ' ヘッダ
        Dim strRECORD As String = ""

        strRECORD = ""
        ' The header lists 32 columns. Each data row below writes its values separated by plain
        ' commas, in the same order.
        strRECORD = strRECORD & "日付, 伝票番号, 決算整理仕訳, "
        strRECORD = strRECORD & "借方勘定科目, 借方科目コード, 借方補助科目, 借方取引先, 借方取引先コード, 借方部門, 借方品目, "
        strRECORD = strRECORD & "借方メモタグ, 借方セグメント1, 借方セグメント2, 借方セグメント3, 借方金額, 借方税区分, 借方税額, "
        strRECORD = strRECORD & "貸方勘定科目, 貸方科目コード, 貸方補助科目, 貸方取引先, 貸方取引先コード, 貸方部門, 貸方品目, "
        strRECORD = strRECORD & "貸方メモタグ, 貸方セグメント1, 貸方セグメント2, 貸方セグメント3, 貸方金額, 貸方税区分, 貸方税額, "
        strRECORD = strRECORD & "摘要" & vbNewLine
        objStream.Write(strRECORD)

        For i = 0 To D_NIPO_COUNT - 1
            strRECORD = ""
            ' The date column uses HUDUKE_HENSYU, and D0010 unchanged is reused as the voucher
            ' number.
            strRECORD = strRECORD & HUDUKE_HENSYU(D_NIPO_TB(i).D0010) & ","
            strRECORD = strRECORD & D_NIPO_TB(i).D0010 & ","
            strRECORD = strRECORD & ","
            ' The partner group is always on the debit side here, whatever the sign of D0090.
            ' D0105 goes in the account column and D0100 in the code column.
            strRECORD = strRECORD & D_NIPO_TB(i).D0105 & ","
            strRECORD = strRECORD & D_NIPO_TB(i).D0100 & ","
            strRECORD = strRECORD & D_NIPO_TB(i).D0115 & ","
            strRECORD = strRECORD & ","  '借方取引先
            strRECORD = strRECORD & ","  '借方取引先コード
            strRECORD = strRECORD & ","  '借方部門
            strRECORD = strRECORD & ","  '借方品目
            strRECORD = strRECORD & ","  '借方メモタグ
            strRECORD = strRECORD & ","  '借方セグメント
            strRECORD = strRECORD & ","  '借方ｾｸﾞ２
            strRECORD = strRECORD & ","  '借方ｾｸﾞ３
            strRECORD = strRECORD & D_NIPO_TB(i).D0090 & "," '借方金額
            ' Codes "0" and "1" both get 課対売辺 plus the rate and %, with D0095 as tax. For example,
            ' "1" with D0185 = "8" gives 課対売辺8%. An empty string or any other code gives 対象外 and
            ' tax 0.
            Select Case D_NIPO_TB(i).D0180
                Case "0", "1"
                    strRECORD = strRECORD & "課対売辺" & D_NIPO_TB(i).D0185 & "%,"
                    strRECORD = strRECORD & D_NIPO_TB(i).D0095 & ","
                Case Else
                    strRECORD = strRECORD & "対象外,"
                    strRECORD = strRECORD & "0,"
            End Select
            ' The department group is always on the credit side, with D0125 as the account, D0120
            ' as the code and D0135 as the sub-account.
            strRECORD = strRECORD & D_NIPO_TB(i).D0125 & ","
            strRECORD = strRECORD & D_NIPO_TB(i).D0120 & ","
            strRECORD = strRECORD & D_NIPO_TB(i).D0135 & ","
            strRECORD = strRECORD & ","
            strRECORD = strRECORD & ","
            strRECORD = strRECORD & ","
            strRECORD = strRECORD & ","
            strRECORD = strRECORD & ","
            strRECORD = strRECORD & ","
            strRECORD = strRECORD & ","
            strRECORD = strRECORD & ","
            ' The credit amount repeats D0090 as stored, so negative amounts stay negative on both
            ' sides.
            strRECORD = strRECORD & D_NIPO_TB(i).D0090 & ","
            Select Case D_NIPO_TB(i).D0190
                Case "0", "1"
                    strRECORD = strRECORD & "課対売辺" & D_NIPO_TB(i).D0195 & "%,"
                    strRECORD = strRECORD & D_NIPO_TB(i).D0095 & ","
                Case Else
                    strRECORD = strRECORD & "対象外,"
                    strRECORD = strRECORD & "0,"
            End Select
            ' 摘要 is the last column, so no trailing comma follows it.
            strRECORD = strRECORD & D_NIPO_TB(i).D0150
            strRECORD = strRECORD & vbNewLine
            objStream.Write(strRECORD)
        Next

        ' ストリームクローズ
        objStream.Close()

        SHIWAKE_DATA_FREE = True

    End Function

End Module
