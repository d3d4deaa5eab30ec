' Moves the product master between the database and a Shift_JIS CSV file in both directions, and
' also handles a confirmation for the self-medication flag update and a one-shot timer. Export
' loads every product through M_ITEM_GETALL into W_ITEM_TB and W_ITEM_CNT and writes one row per
' product. Import fills the shared M_ITEM record from each CSV line, then uses M_ITEM_GET to
' choose between an update and an insert. Dialogs exchange data only through shared globals
' (SYS_IMP_*, frm91KAKUNIN_*, frm92KAKUNIN_*), so these must be set before ShowDialog and read
' after it. Export and import must keep the same 23-column order.
Imports System.Text
Partial Public Class frm74MNT_商品
    Inherits System.Windows.Forms.Form

    Private Sub btnEXPORT_Click(sender As Object, e As EventArgs) Handles btnEXPORT.Click
        Dim SaveFileDialog1 As New SaveFileDialog With {
            .FileName = "M_ITEM.csv",
            .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory),
            .Filter = "CSVファイル(*.csv)|*.csv",
            .Title = "保存するファイルを指定してください",
            .OverwritePrompt = True
        }
        'ダイアログを表示する
        If SaveFileDialog1.ShowDialog = DialogResult.OK Then
            Try
                ' The second argument False overwrites any existing file; Shift_JIS is the
                ' encoding btnIMPORT_Click reads back.
                Dim sw As New System.IO.StreamWriter(SaveFileDialog1.FileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                Dim BUF As String = ""
                BUF = ""
                ' Every header and data field is followed by a comma, so each line ends with one;
                ' on import this yields an extra empty field after index 22, which is never read.
                BUF = BUF & "ＪＡＮコード" & ","      '1
                BUF = BUF & "商品名" & ","                    '2
                BUF = BUF & "商品名略称" & ","            '3
                BUF = BUF & "商品名カナ" & ","              '4
                BUF = BUF & "売価" & ","                      '5
                BUF = BUF & "原価" & ","                      '6
                BUF = BUF & "部門" & ","                      '7
                BUF = BUF & "大分類" & ","                  '8
                BUF = BUF & "中分類" & ","                  '9
                BUF = BUF & "細分類" & ","                 '10
                BUF = BUF & "値引禁止区分" & ","      '11
                BUF = BUF & "販売時説明" & ","          '12
                BUF = BUF & "セルフメディ" & ","         '21
                BUF = BUF & "在庫表示" & ","                 '19
                BUF = BUF & "仕入先" & ","                      '37
                BUF = BUF & "入数" & ","                          '31
                BUF = BUF & "箱発注商品コード" & ","          '35
                BUF = BUF & "発注点" & ","                       '32
                BUF = BUF & "発注数" & ","                       '33
                BUF = BUF & "バラ商品コード" & ","  '34
                BUF = BUF & "説明文書" & ","              '36
                BUF = BUF & "備考" & ","
                BUF = BUF & "定価" & ","
                sw.WriteLine(BUF)

                Dim ret As Boolean
                ' If the query returns False, only the header line is written and the success
                ' message is still shown.
                ret = M_ITEM_GETALL(" ORDER BY D0010")

                If ret = True Then
                    For I = 0 To W_ITEM_CNT - 1
                        BUF = ""
                        BUF = BUF & W_ITEM_TB(I).D0010 & ","          '1
                        BUF = BUF & W_ITEM_TB(I).D0020 & ","       '2
                        BUF = BUF & W_ITEM_TB(I).D0030 & ","       '3
                        BUF = BUF & W_ITEM_TB(I).D0040 & ","       '4
                        BUF = BUF & W_ITEM_TB(I).D0050 & ","       '5
                        BUF = BUF & W_ITEM_TB(I).D0060 & ","       '6
                        BUF = BUF & W_ITEM_TB(I).D0070 & ","      '7
                        BUF = BUF & W_ITEM_TB(I).D0075 & ","       '8
                        BUF = BUF & W_ITEM_TB(I).D0076 & ","        '9
                        BUF = BUF & W_ITEM_TB(I).D0078 & ","       '10
                        ' The packed flag string D0090 is split into four single-character
                        ' columns, e.g. "1010..." gives 1,0,1,0; Mid returns "" for positions past
                        ' the end of a shorter string.
                        BUF = BUF & Mid(W_ITEM_TB(I).D0090, 1, 1) & ","       '11
                        BUF = BUF & Mid(W_ITEM_TB(I).D0090, 2, 1) & ","       '12
                        BUF = BUF & Mid(W_ITEM_TB(I).D0090, 3, 1) & ","       '21
                        BUF = BUF & Mid(W_ITEM_TB(I).D0090, 4, 1) & ","       '19
                        BUF = BUF & W_ITEM_TB(I).D0150 & ","    '37
                        BUF = BUF & W_ITEM_TB(I).D0160 & ","    '31
                        ' D0170 has a column here even though its header entry carries no trailing
                        ' number; removing it would shift every later column on import.
                        BUF = BUF & W_ITEM_TB(I).D0170 & ","
                        BUF = BUF & W_ITEM_TB(I).D0180 & ","    '35
                        BUF = BUF & W_ITEM_TB(I).D0190 & ","    '32
                        BUF = BUF & W_ITEM_TB(I).D0210 & ","    '33
                        BUF = BUF & W_ITEM_TB(I).D0220 & ","    '34
                        BUF = BUF & W_ITEM_TB(I).D0230 & ","    '36
                        BUF = BUF & W_ITEM_TB(I).D0240 & ","
                        sw.WriteLine(BUF)
                    Next
                End If
                sw.Close()
                ' The message globals must be set before frm91確認 is shown, because that form
                ' displays whatever they hold.
                frm91KAKUNIN_MSG1 = "M_ITEM.csv をエクスポートしました。"
                frm91KAKUNIN_MSG2 = ""
                frm91KAKUNIN_MSG3 = ""
                frm91確認.ShowDialog()
            Catch ex As Exception
                ERROR_MESSAGE(Me.Name, "btnCSVFILE_Click", ex.Message)
            End Try
        End If
    End Sub

    Private Sub btnIMPORT_Click(sender As Object, e As EventArgs) Handles btnIMPORT.Click
        Dim RTN As String
        Dim FLD() As String
        Dim UPDFLG As Boolean
        lblERRMSG.Text = ""
        Try
            ' frm01BACKFORM shows the form named in SYS_BLACKBACK_FORM; afterwards SYS_IMP_RET,
            ' SYS_IMP_KBN1 and SYS_IMP_KBN2 are read, and the file actually opened is whatever
            ' SYS_IMP_FILE holds then, with setting 208 only as the starting value.
            SYS_IMP_NAME = "商品マスタ CSVファイル インポート"
            SYS_IMP_FILE = M_SYSF_TB(208).PARA1
            SYS_BLACKBACK_FORM = "frm86IMPORT"
            Dim frmBACK1 As New frm01BACKFORM
            frmBACK1.ShowDialog()
            If SYS_IMP_RET = "OK" Then
                ' Only when SYS_IMP_KBN1 is "1" is the user offered a full delete, and the default
                ' answer is NO.
                If SYS_IMP_KBN1 = "1" Then
                    frm92KAKUNIN_DEFAULT = "NO"
                    frm92KAKUNIN_TITLE = "確認"
                    frm92KAKUNIN_MSG1 = "インポートする前に全てのデータを削除しますか？"
                    frm92KAKUNIN_MSG2 = ""
                    SYS_BLACKBACK_FORM = "frm92KAKUNIN"
                    Dim frmBACK2 As New frm01BACKFORM
                    frmBACK2.ShowDialog()
                    If frm92KAKUNIN_STS = "YES" Then
                        ' Rows are deleted one at a time by putting each key into M_ITEM.D0010
                        ' before calling M_ITEM_DEL.
                        If M_ITEM_GETALL("") = True Then
                            For I As Integer = 0 To W_ITEM_CNT - 1
                                M_ITEM.D0010 = W_ITEM_TB(I).D0010
                                M_ITEM_DEL()
                            Next
                        End If
                    End If
                End If
                ' Centers the progress panel; e.g. a form 800 wide gives Left = (800 - 270) / 2 =
                ' 265. DoEvents lets it paint before the loop below blocks the UI thread.
                pnlJIKKOU.Width = 270
                pnlJIKKOU.Height = 100
                pnlJIKKOU.Top = (Me.Height - pnlJIKKOU.Height) / 2
                pnlJIKKOU.Left = (Me.Width - pnlJIKKOU.Width) / 2
                pnlJIKKOU.Visible = True
                Application.DoEvents()
                ' Read as shift_jis, the encoding the export writes.
                Dim sr As New System.IO.StreamReader(SYS_IMP_FILE, Encoding.GetEncoding("shift_jis"))
                ' Discards the header line written by the export.
                RTN = sr.ReadLine()     'フィールド名をスキップ
                While sr.Peek() >= 0
                    ' A plain comma split: a quoted field that contains a comma shifts the later
                    ' columns. A line with fewer than 23 fields throws at the first missing index,
                    ' which ends the import in the Catch; rows already processed stay written.
                    FLD = sr.ReadLine.Split(",")
                    ' Short codes are left-padded with zeros to 13 characters, e.g. "4901234"
                    ' becomes "0000004901234"; longer codes are kept as they are.
                    If FLD(0).Length < 13 Then
                        FLD(0) = Strings.Right("0000000000000" & FLD(0), 13)
                    End If
                    ' The existence check runs before the fields are assigned, and its result
                    ' alone decides between update and insert further down.
                    UPDFLG = M_ITEM_GET(FLD(0))

                    M_ITEM.D0010 = FLD(0)
                    M_ITEM.D0020 = FLD(1)
                    M_ITEM.D0030 = FLD(2)
                    M_ITEM.D0040 = FLD(3)
                    ' Non-numeric or empty values, including a blank cell, are stored as 0 instead
                    ' of raising a conversion error.
                    If Not IsNumeric(FLD(4)) Then
                        M_ITEM.D0050 = 0
                    Else
                        M_ITEM.D0050 = FLD(4)
                    End If
                    If Not IsNumeric(FLD(5)) Then
                        M_ITEM.D0060 = 0
                    Else
                        M_ITEM.D0060 = FLD(5)
                    End If
                    If Not IsNumeric(FLD(6)) Then
                        M_ITEM.D0070 = 0
                    Else
                        M_ITEM.D0070 = FLD(6)
                    End If
                    If Not IsNumeric(FLD(7)) Then
                        M_ITEM.D0075 = 0
                    Else
                        M_ITEM.D0075 = FLD(7)
                    End If
                    If Not IsNumeric(FLD(8)) Then
                        M_ITEM.D0076 = 0
                    Else
                        M_ITEM.D0076 = FLD(8)
                    End If

                    If Not IsNumeric(FLD(9)) Then
                        M_ITEM.D0078 = 0
                    Else
                        M_ITEM.D0078 = FLD(9)
                    End If
                    ' The four flag columns are joined back together and padded with twelve zeros,
                    ' e.g. 1,0,1,0 becomes "1010000000000000", so any later flag positions are
                    ' reset to 0.
                    M_ITEM.D0090 = FLD(10) & FLD(11) & FLD(12) & FLD(13) & "000000000000"     '11,12,21,19
                    M_ITEM.D0150 = FLD(14)
                    M_ITEM.D0160 = FLD(15)
                    M_ITEM.D0170 = FLD(16)
                    M_ITEM.D0180 = FLD(17)
                    M_ITEM.D0190 = FLD(18)
                    M_ITEM.D0210 = FLD(19)
                    M_ITEM.D0220 = FLD(20)
                    M_ITEM.D0230 = FLD(21)
                    If Not IsNumeric(FLD(22)) Then
                        M_ITEM.D0240 = 0
                    Else
                        M_ITEM.D0240 = FLD(22)
                    End If
                    ' Both fields are reset to 0 on every imported row, for updates as well as
                    ' inserts.
                    M_ITEM.D0250 = 0
                    M_ITEM.D0260 = 0
                    ' Existing products are changed only when SYS_IMP_KBN2 is "1"; otherwise the
                    ' row is skipped. New products are always inserted, valid from today to 2099/12/31.
                    If UPDFLG = True Then
                        If SYS_IMP_KBN2 = "1" Then
                            If M_ITEM_UPD() = False Then
                                ' A failed write is only traced, and the loop goes on with the
                                ' next line.
                                TraceOut("M_ITEM UPD ERR : " & M_ITEM.D0010 & " " & M_ITEM.D0020, 0)
                            End If
                        End If
                    Else
                        ' Only new rows get a start date (today) and a creation timestamp; updated
                        ' rows keep their values.
                        M_ITEM.D0100 = Now.ToString("yyyyMMdd")
                        M_ITEM.D0110 = "20991231"
                        M_ITEM.D0120 = Now.ToString("yyyyMMddHHmmss")
                        If M_ITEM_INS() = False Then
                            TraceOut("M_ITEM INS ERR : " & M_ITEM.D0010 & " " & M_ITEM.D0020, 0)
                        End If
                    End If
                End While
                sr.Close()
                ' Called once after the whole file is processed, not once per row.
                M_MSTUPD_UPD("upditem")
                pnlJIKKOU.Visible = False
                frm91KAKUNIN_MSG1 = "M_ITEM.csv をインポートしました。"
                frm91KAKUNIN_MSG2 = ""
                frm91KAKUNIN_MSG3 = ""
                frm91確認.ShowDialog()
            End If
        Catch ex As Exception
            ' Any exception, including a short CSV line, ends up here with the reader still open.
            ERROR_MESSAGE("", "btnIMPORT_Click", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' On YES this only shows pnlKOSINCHU at a fixed Left of 510; the update itself does not run in
    ''' this handler.
    ''' </summary>
    Private Sub btnSELFMEDI_Click(sender As Object, e As EventArgs) Handles btnSELFMEDI.Click
        frm92KAKUNIN_DEFAULT = "NO"
        frm92KAKUNIN_TITLE = "確認"
        frm92KAKUNIN_MSG1 = "登録済商品の ｾﾙﾌﾒﾃﾞｨｹｰｼｮﾝ税制区分を  厚生労働省ホーム"
        frm92KAKUNIN_MSG2 = "ページの  対象品目一覧(2021/12/28) と付き合わせて"
        frm92KAKUNIN_MSG3 = "更新しますか？"
        SYS_BLACKBACK_FORM = "frm92KAKUNIN"
        Dim frmBACK As New frm01BACKFORM
        frmBACK.ShowDialog()
        If frm92KAKUNIN_STS = "YES" Then
            pnlKOSINCHU.Left = 510
            pnlKOSINCHU.Visible = True
        End If

    End Sub

    Private Sub timDIRECT_Tick(sender As Object, e As EventArgs) Handles timDIRECT.Tick
        ' The timer disables itself first, so MEISAI_HYOJI_SYORI(0) runs once each time it is
        ' enabled.
        timDIRECT.Enabled = False
        MEISAI_HYOJI_SYORI(0)
    End Sub

    Private Sub Label54_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Label41_Click(sender As Object, e As EventArgs)

    End Sub
End Class
