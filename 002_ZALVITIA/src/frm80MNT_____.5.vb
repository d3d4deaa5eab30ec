' Exports the journal account settings of several master tables to one shift_jis CSV file, and
' imports that file back. The export collects rows from the sales department master, the payment
' method master and the reason master (groups "3" and "4"), plus four fixed cash-balance rows held
' in M_SYSF_TB slots 191 to 194. These rows are built in DSP_DATA_TB, and then a header and one
' line per row are written. The import reads the same layout back: the first column picks the
' target, the second is the key, and columns four to seven hold the account values that are
' stored. The name in the third column is written on export but never read on import.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Imports ZALVITIA.mod20COMMON
Imports ZALVITIA.mod50MATH
Imports ZALVITIA.mod70MPOSMST
Imports ZALVITIA.mod50LibCtrl
Imports ZALVITIA.mod40ScrCtrl
Imports ZALVITIA.mod74DBマスタ定義


Imports System.IO

Partial Public Class frm80MNT_仕訳基本
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One export row, in the same column order as the CSV header. INKBN is never set or written
    ''' here. With Option Strict Off, the numeric codes assigned to D0010 are stored as their string
    ''' form, such as 1 becoming "1".
    ''' </summary>
    Structure DSP_DATA_REC
        Public KUBUN As String                  'データ区分
        Public D0010 As String                  'コード
        Public D0020 As String                  '名称
        Public D0030 As String                  '科目
        Public D0040 As String                  '科目名
        Public D0050 As String                  '補助科目
        Public D0060 As String                  '補助科目名
        Public INKBN As String
    End Structure

    ''' <summary>
    ''' Rows are built first in DSP_DATA_TB and then written in one pass. Each row is kept only once
    ''' the writer has been opened.
    ''' </summary>
    Private Sub btnEXPORT_Click(sender As Object, e As EventArgs) Handles btnEXPORT.Click

        Try

            Dim SaveFileDialog1 As New SaveFileDialog

            ' This is the same default name that the import dialog offers, so an exported file can
            ' be picked straight back up.
            SaveFileDialog1.FileName = "仕訳科目.csv"
            SaveFileDialog1.InitialDirectory =
                Environment.GetFolderPath(
                    Environment.SpecialFolder.DesktopDirectory)
            SaveFileDialog1.Filter =
                "CSVファイル(*.csv)|*.csv"
            SaveFileDialog1.Title = "保存するファイルを指定してください"
            SaveFileDialog1.OverwritePrompt = True

            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                ' The file is opened before the inner Try. A failure to open it, such as a locked
                ' file, goes to the outer Catch and shows a plain MsgBox.
                Dim sw = New StreamWriter(SaveFileDialog1.FileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                Try
                    Dim strBUF As String = ""
                    strBUF = strBUF & "データ区分,"
                    strBUF = strBUF & "コード,"
                    strBUF = strBUF & "名称,"
                    strBUF = strBUF & "科目,"
                    strBUF = strBUF & "科目名,"
                    strBUF = strBUF & "補助科目,"
                    strBUF = strBUF & "補助科目名"
                    sw.WriteLine(strBUF)

                    ' WK_CNT is both the next free index and, at the end, the number of rows to
                    ' write.
                    Dim WK_CNT As Integer = 0

                    '売上部門マスタ
                    If M_BUMN_GETALL("") = True Then
                        ' For a master that returns no rows or fails to load, its section is
                        ' skipped, and the remaining sections still follow.
                        For K As Integer = 0 To M_BUMN_CNT - 1

                            ' The array grows by one element per row. Because each ReDim sets the
                            ' upper bound to WK_CNT, any longer contents left from an earlier
                            ' export are cut off by the last ReDim.
                            ReDim Preserve DSP_DATA_TB(WK_CNT)
                            DSP_DATA_TB(WK_CNT).KUBUN = "売上部門"
                            DSP_DATA_TB(WK_CNT).D0010 = M_BUMN_TB(K).D0010
                            DSP_DATA_TB(WK_CNT).D0020 = M_BUMN_TB(K).D0030
                            ' When all four account fields are empty, the row shows a default: the
                            ' account name is 売上, and the department's own code and name serve as
                            ' the sub-account. For example, department 5 named 本店 with nothing set
                            ' exports as 売上部門,5,本店,,売上,5,本店.
                            If M_BUMN_TB(K).D0110 = "" And M_BUMN_TB(K).D0120 = "" And M_BUMN_TB(K).D0130 = "" And M_BUMN_TB(K).D0140 = "" Then
                                DSP_DATA_TB(WK_CNT).D0030 = M_BUMN_TB(K).D0110
                                DSP_DATA_TB(WK_CNT).D0040 = "売上"
                                DSP_DATA_TB(WK_CNT).D0050 = M_BUMN_TB(K).D0010
                                DSP_DATA_TB(WK_CNT).D0060 = M_BUMN_TB(K).D0030
                            Else
                                DSP_DATA_TB(WK_CNT).D0030 = M_BUMN_TB(K).D0110
                                DSP_DATA_TB(WK_CNT).D0040 = M_BUMN_TB(K).D0120
                                DSP_DATA_TB(WK_CNT).D0050 = M_BUMN_TB(K).D0130
                                DSP_DATA_TB(WK_CNT).D0060 = M_BUMN_TB(K).D0140
                            End If
                            WK_CNT += 1
                        Next
                    End If
                    '支払方法マスタ
                    If M_TORI_GETALL() = True Then
                        For K As Integer = 0 To M_TORI_CNT - 1

                            ReDim Preserve DSP_DATA_TB(WK_CNT)
                            DSP_DATA_TB(WK_CNT).KUBUN = "支払方法"
                            DSP_DATA_TB(WK_CNT).D0010 = M_TORI_TB(K).D0010
                            DSP_DATA_TB(WK_CNT).D0020 = M_TORI_TB(K).D0020
                            DSP_DATA_TB(WK_CNT).D0030 = M_TORI_TB(K).D0110
                            ' An empty account name falls back to the payment method's own name.
                            ' The account code and sub-account are still copied, even when they
                            ' are empty.
                            If M_TORI_TB(K).D0120 = "" Then
                                DSP_DATA_TB(WK_CNT).D0040 = M_TORI_TB(K).D0020
                            Else
                                DSP_DATA_TB(WK_CNT).D0040 = M_TORI_TB(K).D0120
                            End If
                            DSP_DATA_TB(WK_CNT).D0050 = M_TORI_TB(K).D0130
                            DSP_DATA_TB(WK_CNT).D0060 = M_TORI_TB(K).D0140
                            WK_CNT += 1
                        Next
                    End If
                    '入金理由マスタ
                    If M_RIYU_GETALL("3", "") = True Then
                        ' The "3" passed to M_RIYU_GETALL is the same group value that the import
                        ' puts in M_RIYU.D0010 for 入金理由 rows.
                        For K As Integer = 0 To M_RIYU_CNT - 1

                            ReDim Preserve DSP_DATA_TB(WK_CNT)
                            DSP_DATA_TB(WK_CNT).KUBUN = "入金理由"
                            DSP_DATA_TB(WK_CNT).D0010 = M_RIYU_TB(K).D0020
                            DSP_DATA_TB(WK_CNT).D0020 = M_RIYU_TB(K).D0030
                            DSP_DATA_TB(WK_CNT).D0030 = M_RIYU_TB(K).D0070
                            ' The reason name is used as the account name when D0080 is empty,
                            ' just as in the payment method section.
                            If M_RIYU_TB(K).D0080 = "" Then
                                DSP_DATA_TB(WK_CNT).D0040 = M_RIYU_TB(K).D0030
                            Else
                                DSP_DATA_TB(WK_CNT).D0040 = M_RIYU_TB(K).D0080
                            End If
                            DSP_DATA_TB(WK_CNT).D0050 = M_RIYU_TB(K).D0090
                            DSP_DATA_TB(WK_CNT).D0060 = M_RIYU_TB(K).D0100
                            WK_CNT += 1
                        Next
                    End If
                    '出金理由マスタ
                    If M_RIYU_GETALL("4", "") = True Then
                        ' This second call fills M_RIYU_TB and M_RIYU_CNT again, this time for
                        ' group "4". The 入金理由 loop must therefore finish before it runs.
                        For K As Integer = 0 To M_RIYU_CNT - 1

                            ReDim Preserve DSP_DATA_TB(WK_CNT)
                            DSP_DATA_TB(WK_CNT).KUBUN = "出金理由"
                            DSP_DATA_TB(WK_CNT).D0010 = M_RIYU_TB(K).D0020
                            DSP_DATA_TB(WK_CNT).D0020 = M_RIYU_TB(K).D0030
                            DSP_DATA_TB(WK_CNT).D0030 = M_RIYU_TB(K).D0070
                            If M_RIYU_TB(K).D0080 = "" Then
                                DSP_DATA_TB(WK_CNT).D0040 = M_RIYU_TB(K).D0030
                            Else
                                DSP_DATA_TB(WK_CNT).D0040 = M_RIYU_TB(K).D0080
                            End If
                            DSP_DATA_TB(WK_CNT).D0050 = M_RIYU_TB(K).D0090
                            DSP_DATA_TB(WK_CNT).D0060 = M_RIYU_TB(K).D0100
                            WK_CNT += 1
                        Next
                    End If

                    '在高マスタ
                    ReDim Preserve DSP_DATA_TB(WK_CNT)
                    ' The four cash-balance rows always appear, with fixed codes 1, 7, 8 and 9.
                    ' These must match the string cases the import checks in the 現金在高 branch.
                    DSP_DATA_TB(WK_CNT).KUBUN = "現金在高"
                    DSP_DATA_TB(WK_CNT).D0010 = 1
                    DSP_DATA_TB(WK_CNT).D0020 = "つり銭準備金"
                    ' An empty PARA2 counts as not set, and a default account name is exported
                    ' with empty codes. If such a file is imported again, the default name is
                    ' stored in PARA2, so the slot then counts as set.
                    If M_SYSF_TB(191).PARA2 = "" Then
                        DSP_DATA_TB(WK_CNT).D0030 = ""
                        DSP_DATA_TB(WK_CNT).D0040 = "小口現金"
                        DSP_DATA_TB(WK_CNT).D0050 = ""
                        DSP_DATA_TB(WK_CNT).D0060 = ""
                    Else
                        DSP_DATA_TB(WK_CNT).D0030 = M_SYSF_TB(191).PARA1
                        DSP_DATA_TB(WK_CNT).D0040 = M_SYSF_TB(191).PARA2
                        DSP_DATA_TB(WK_CNT).D0050 = M_SYSF_TB(191).PARA3
                        DSP_DATA_TB(WK_CNT).D0060 = M_SYSF_TB(191).PARA4
                    End If
                    WK_CNT += 1

                    ReDim Preserve DSP_DATA_TB(WK_CNT)
                    DSP_DATA_TB(WK_CNT).KUBUN = "現金在高"
                    ' Code 7 maps to slot 192. Codes and slots are paired by hand in each block,
                    ' and the import keeps the same pairing.
                    DSP_DATA_TB(WK_CNT).D0010 = 7
                    DSP_DATA_TB(WK_CNT).D0020 = "現金過不足"
                    If M_SYSF_TB(192).PARA2 = "" Then
                        DSP_DATA_TB(WK_CNT).D0030 = ""
                        DSP_DATA_TB(WK_CNT).D0040 = "現金過不足"
                        DSP_DATA_TB(WK_CNT).D0050 = ""
                        DSP_DATA_TB(WK_CNT).D0060 = ""
                    Else
                        DSP_DATA_TB(WK_CNT).D0030 = M_SYSF_TB(192).PARA1
                        DSP_DATA_TB(WK_CNT).D0040 = M_SYSF_TB(192).PARA2
                        DSP_DATA_TB(WK_CNT).D0050 = M_SYSF_TB(192).PARA3
                        DSP_DATA_TB(WK_CNT).D0060 = M_SYSF_TB(192).PARA4
                    End If
                    WK_CNT += 1

                    ReDim Preserve DSP_DATA_TB(WK_CNT)
                    DSP_DATA_TB(WK_CNT).KUBUN = "現金在高"
                    ' Code 8 maps to slot 193. Its default account name is 普通預金 rather than a cash
                    ' account.
                    DSP_DATA_TB(WK_CNT).D0010 = 8
                    DSP_DATA_TB(WK_CNT).D0020 = "銀行入金"
                    If M_SYSF_TB(193).PARA2 = "" Then
                        DSP_DATA_TB(WK_CNT).D0030 = ""
                        DSP_DATA_TB(WK_CNT).D0040 = "普通預金"
                        DSP_DATA_TB(WK_CNT).D0050 = ""
                        DSP_DATA_TB(WK_CNT).D0060 = ""
                    Else
                        DSP_DATA_TB(WK_CNT).D0030 = M_SYSF_TB(193).PARA1
                        DSP_DATA_TB(WK_CNT).D0040 = M_SYSF_TB(193).PARA2
                        DSP_DATA_TB(WK_CNT).D0050 = M_SYSF_TB(193).PARA3
                        DSP_DATA_TB(WK_CNT).D0060 = M_SYSF_TB(193).PARA4
                    End If
                    WK_CNT += 1

                    ReDim Preserve DSP_DATA_TB(WK_CNT)
                    DSP_DATA_TB(WK_CNT).KUBUN = "現金在高"
                    ' Code 9 maps to slot 194. Like code 1, it defaults to 小口現金.
                    DSP_DATA_TB(WK_CNT).D0010 = 9
                    DSP_DATA_TB(WK_CNT).D0020 = "翌日繰越"
                    If M_SYSF_TB(194).PARA2 = "" Then
                        DSP_DATA_TB(WK_CNT).D0030 = ""
                        DSP_DATA_TB(WK_CNT).D0040 = "小口現金"
                        DSP_DATA_TB(WK_CNT).D0050 = ""
                        DSP_DATA_TB(WK_CNT).D0060 = ""
                    Else
                        DSP_DATA_TB(WK_CNT).D0030 = M_SYSF_TB(194).PARA1
                        DSP_DATA_TB(WK_CNT).D0040 = M_SYSF_TB(194).PARA2
                        DSP_DATA_TB(WK_CNT).D0050 = M_SYSF_TB(194).PARA3
                        DSP_DATA_TB(WK_CNT).D0060 = M_SYSF_TB(194).PARA4
                    End If
                    WK_CNT += 1

                    ' Only indexes 0 to WK_CNT-1 are written. These are exactly the rows filled
                    ' above.
                    For I As Integer = 0 To WK_CNT - 1
                        strBUF = ""
                        strBUF = strBUF & DSP_DATA_TB(I).KUBUN & ","
                        ' A value with a comma or a quote is written in quotes, which the import
                        ' reads back as one field.
                        strBUF = strBUF & DSP_DATA_TB(I).D0010 & ","
                        strBUF = strBUF & CSV_FIELD(DSP_DATA_TB(I).D0020) & ","
                        strBUF = strBUF & CSV_FIELD(DSP_DATA_TB(I).D0030) & ","
                        strBUF = strBUF & CSV_FIELD(DSP_DATA_TB(I).D0040) & ","
                        strBUF = strBUF & CSV_FIELD(DSP_DATA_TB(I).D0050) & ","
                        strBUF = strBUF & CSV_FIELD(DSP_DATA_TB(I).D0060)

                        sw.WriteLine(strBUF)
                    Next
                    ' The writer must be closed before the confirmation dialog opens, so that the
                    ' file is complete while the message shows.
                    sw.Close()
                    ' The three message fields are set before frm91確認 opens. The second and third
                    ' are set to empty strings so that only the file-name line carries text.
                    frm91KAKUNIN_MSG1 = Path.GetFileName(SaveFileDialog1.FileName) & " をエクスポートしました。"
                    frm91KAKUNIN_MSG2 = ""
                    frm91KAKUNIN_MSG3 = ""

                    '使用するフォームを指定
                    frm91確認.ShowDialog()

                Catch ex As Exception
                    ' On an error the writer is closed, and the file keeps whatever lines were
                    ' written before the failure.
                    sw.Close()
                    ERROR_MESSAGE(Me.Name, "btnCSVFILE_Click", ex.Message)
                End Try
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Each data line updates one record as soon as it is read. A line that raises an error ends
    ''' the loop, and the lines before it stay applied.
    ''' </summary>
    Private Sub btnIMPORT_Click(sender As Object, e As EventArgs) Handles btnIMPORT.Click

        lblERRMSG.Text = ""

        Try

            Dim OPD As New OpenFileDialog

            OPD.FileName = "仕訳科目.csv"
            OPD.InitialDirectory = "C:\"
            OPD.Filter = "ＣＳＶファイル(*.csv)|*.csv"
            OPD.Title = "インポートするファイルを選択してください"

            If OPD.ShowDialog() = DialogResult.OK Then

                ' The chosen path is stored in the in-memory system table under SYS_IMP_SYSFKEY.
                M_SYSF_TB(SYS_IMP_SYSFKEY).PARA1 = OPD.FileName

                ' The file is read as shift_jis, the encoding the export writes.
                Dim sr As New StreamReader(OPD.FileName, System.Text.Encoding.GetEncoding("shift_jis"))

                ' The first line is taken as the header and discarded without being checked.
                sr.ReadLine()
                While sr.Peek() >= 0
                    ' Every branch that matches reads indexes 1 to 6. A matched line with fewer
                    ' than seven fields therefore raises an index error, which ends the import
                    ' through the outer Catch.
                    Dim inputs As String() = CSV_SPLIT(sr.ReadLine())

                    ' A first column that matches none of the five categories leaves that line
                    ' unapplied, and reading moves on to the next line.
                    Select Case inputs(0)
                        Case "売上部門"
                            ' CInt raises an error when the code is not numeric, for example an
                            ' empty field. The name in inputs(2) is not read, so names are never
                            ' changed by an import.
                            M_BUMN.D0010 = CInt(inputs(1))
                            M_BUMN.D0110 = inputs(3)
                            M_BUMN.D0120 = inputs(4)
                            M_BUMN.D0130 = inputs(5)
                            M_BUMN.D0140 = inputs(6)

                            ' A failed update moves on to the next line. Because this is the last
                            ' step of the case, the flow is the same as falling through.
                            If M_BUMN_UPD2() = False Then
                                Continue While
                            End If
                        Case "支払方法"
                            M_TORI.D0010 = CInt(inputs(1))
                            M_TORI.D0110 = inputs(3)
                            M_TORI.D0120 = inputs(4)
                            M_TORI.D0130 = inputs(5)
                            M_TORI.D0140 = inputs(6)

                            If M_TORI_UP2() = False Then
                                Continue While
                            End If

                        Case "入金理由"
                            ' The group is fixed to "3" here and the code comes from the file.
                            ' Group plus code pick the reason record that the export listed under
                            ' 入金理由.
                            M_RIYU.D0010 = "3"
                            M_RIYU.D0020 = CInt(inputs(1))
                            M_RIYU.D0070 = inputs(3)
                            M_RIYU.D0080 = inputs(4)
                            M_RIYU.D0090 = inputs(5)
                            M_RIYU.D0100 = inputs(6)

                            If M_RIYU_UP2() = False Then
                                Continue While
                            End If
                        Case "出金理由"
                            ' The same columns are used as for 入金理由, but with group "4".
                            M_RIYU.D0010 = "4"
                            M_RIYU.D0020 = CInt(inputs(1))
                            M_RIYU.D0070 = inputs(3)
                            M_RIYU.D0080 = inputs(4)
                            M_RIYU.D0090 = inputs(5)
                            M_RIYU.D0100 = inputs(6)

                            If M_RIYU_UP2() = False Then
                                Continue While
                            End If
                        Case "現金在高"
                            ' The match is on the exact string, so a code of "01" or " 1" updates
                            ' no slot.
                            Select Case inputs(1)
                                Case "1"
                                    ' The in-memory slot is changed before the update call. It
                                    ' therefore keeps the new values even when M_SYSF_UPD returns
                                    ' False.
                                    M_SYSF_TB(191).PARA1 = inputs(3)
                                    M_SYSF_TB(191).PARA2 = inputs(4)
                                    M_SYSF_TB(191).PARA3 = inputs(5)
                                    M_SYSF_TB(191).PARA4 = inputs(6)

                                    ' The changed slot is staged as the only row of W_SYSF_TB,
                                    ' with W_SYSF_CNT set to 1, before M_SYSF_UPD is called.
                                    W_SYSF_TB(0) = M_SYSF_TB(191)
                                    W_SYSF_CNT = 1
                                    If M_SYSF_UPD() = False Then
                                        Continue While
                                    End If
                                Case "7"
                                    M_SYSF_TB(192).PARA1 = inputs(3)
                                    M_SYSF_TB(192).PARA2 = inputs(4)
                                    M_SYSF_TB(192).PARA3 = inputs(5)
                                    M_SYSF_TB(192).PARA4 = inputs(6)

                                    W_SYSF_TB(0) = M_SYSF_TB(192)
                                    W_SYSF_CNT = 1
                                    If M_SYSF_UPD() = False Then
                                        Continue While
                                    End If
                                Case "8"
                                    M_SYSF_TB(193).PARA1 = inputs(3)
                                    M_SYSF_TB(193).PARA2 = inputs(4)
                                    M_SYSF_TB(193).PARA3 = inputs(5)
                                    M_SYSF_TB(193).PARA4 = inputs(6)

                                    W_SYSF_TB(0) = M_SYSF_TB(193)
                                    W_SYSF_CNT = 1
                                    If M_SYSF_UPD() = False Then
                                        Continue While
                                    End If
                                Case "9"
                                    M_SYSF_TB(194).PARA1 = inputs(3)
                                    M_SYSF_TB(194).PARA2 = inputs(4)
                                    M_SYSF_TB(194).PARA3 = inputs(5)
                                    M_SYSF_TB(194).PARA4 = inputs(6)

                                    W_SYSF_TB(0) = M_SYSF_TB(194)
                                    W_SYSF_CNT = 1
                                    ' The result is not checked, since nothing in this case runs
                                    ' after the call.
                                    M_SYSF_UPD()
                            End Select
                    End Select
                End While

                ' The reader is closed before the screen reload and the confirmation dialog.
                sr.Close()

                ' The category on screen shows the imported rows, so that a later save keeps them.
                SET_DATA(cmbKUBUN.Text, "")

                frm91KAKUNIN_MSG1 = Path.GetFileName(OPD.FileName) & " をインポートしました。"
                frm91KAKUNIN_MSG2 = ""
                frm91KAKUNIN_MSG3 = ""

                '使用するフォームを指定
                frm91確認.ShowDialog()

            End If
        Catch ex As Exception
            ' Any error in the dialog, file or update steps ends up here, including a bad code or
            ' a short line, and is reported once through ERROR_MESSAGE.
            ERROR_MESSAGE("", "btnIMPORT_Click", ex.Message)
        End Try


    End Sub

End Class
