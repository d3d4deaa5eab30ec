' Runs one report dialog whose behaviour depends on the global SYS_PRINT_TITLE. Load sets panels,
' buttons and paper orientation for that title; the user then exports to CSV, imports from CSV,
' prints or previews. Report data lives in shared SYS_PRINT_* globals: the column table
' SYS_PRINT_KOUTB, the cell grid SYS_PRINT_GYOTB, per-row line codes SYS_PRINT_SEIGYO and the row
' count SYS_PRINT_GYOSU. Print and preview first call PRINT_SYUKEI, then compute m_MaxPage, set
' the paper through SET_PAPER_SIZE and drive PrintDocument1, whose PrintPage handler draws one
' page at a time through REPORT_PRINT. Export, import and printing all use the same grid, so
' whatever fills it is what gets saved or printed.
Imports System.Text
Public Class frm59帳票印刷

    ''' <summary>
    ''' Current page number, which becomes 1-based once PrintPage runs; REPORT_PRINT uses it to find
    ''' the page's first row. It is reset to 0 in BeginPrint, but only for real printing.
    ''' </summary>
    Private m_NowPage As Integer = 0
    ''' <summary>
    ''' Page count from Math.Ceiling(rows / rows per page). For example, 45 rows at 20 per page
    ''' gives 3. PrintPage stops requesting pages once m_NowPage reaches this value.
    ''' </summary>
    Private m_MaxPage As Integer = 0

    Private Sub frm59PRINT_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        btnFOCUS.Top = 500     '隠しボタンを画面外．（後でフォーカスあわしたときの不要なちらつきを抑止のため）

        lblTITLE.Text = SYS_PRINT_TITLE

        btnCSVIMP.Visible = False
        pnlDATE.Visible = False
        pnlPRINT.Visible = False

        ' Every title starts on A4 portrait, and the cases below only change orientation.
        ' SET_PAPER_SIZE reads these globals later.
        SYS_PRINT_PAPER_SIZE = "A4"
        SYS_PRINT_PAPER_MUKI = "縦"

        ' Every title except the stocktake sheet gets its break text and comment cleared, so
        ' REPORT_PRINT's condition line shows only SYS_PRINT_JOKEN. The stocktake sheet keeps
        ' whatever its caller prepared.
        Select Case SYS_PRINT_TITLE
            Case "棚　卸　表"
            Case Else
                ' ReDim with upper bound SYS_PRINT_GYOSU gives GYOSU + 1 slots, indexed by a
                ' page's first row in REPORT_PRINT.
                ReDim SYS_PRINT_BREKE(SYS_PRINT_GYOSU)
                For I250 As Integer = 0 To SYS_PRINT_GYOSU - 1
                    SYS_PRINT_BREKE(I250) = ""
                Next
                SYS_PRINT_COMENT = ""
        End Select

        ' Each case matches the title string exactly, and titles with empty cases keep the
        ' defaults set above.
        Select Case SYS_PRINT_TITLE
            Case "日次報告書"

            Case "月次報告書"

            Case "商品発注書"

            Case "棚　卸　表"

            Case "在庫一覧表"
                ' Switches to landscape only when M_SYSF_TB(81).PARA2 is "1"; otherwise the list
                ' stays portrait.
                If M_SYSF_TB(81).PARA2 = "1" Then       '在庫一覧表は横向き
                    SYS_PRINT_PAPER_MUKI = "横"
                End If

            Case "口座振替データ作成"           '口座振替データは日付と出力ボタン
                pnlDATE.Visible = True
                ' The date starts at the current moment and cannot be set earlier.
                txtDATE.MinDate = Now
                txtDATE.Value = Now

                ' This title still uses the CSV button and the F3 key; only the button image
                ' changes.
                btnCSVFILE.Image = btnKOUFURI.Image     'CSV出力ボタンを口座振替ボタンに差し替え
                btnCSVFILE.Visible = True

            Case "棚卸集計表"     '棚卸集計表は印刷のみ
                btnCSVFILE.Visible = False

            Case "商品マスタ一覧"
                btnCSVIMP.Visible = True

            Case "レジジャーナル"

                btnCSVFILE.Visible = False

            Case "売上仕入月報 予算リスト"

                SYS_PRINT_PAPER_MUKI = "横"

            Case "患者売掛明細"
                SYS_PRINT_PAPER_MUKI = "横"
        End Select


        ' Only the exact title 商品マスタ一覧表 shows the barcode option panel. Calling picPRINT_ON_Click
        ' hides picPRINT_ON, so the list starts in the plain, non-barcode layout.
        Select Case SYS_PRINT_TITLE
            Case "商品マスタ一覧表"
                pnlPRINT.Top = 65
                pnlPRINT.Visible = True
                picPRINT_ON_Click(sender, e)
        End Select

    End Sub

    Private Sub frm59PRINT_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown

        ' F3 is ignored when this title hides the CSV button, while F4 and F5 always run.
        Select Case e.KeyData
            Case Keys.Escape      '戻る
                btnCANCEL_Click(sender, e)
            Case Keys.F3     'CSV出力
                If btnCSVFILE.Visible = True Then
                    btnCSVFILE_Click(sender, e)
                End If
            Case Keys.F4     '印刷開始
                btnPRINT_Click(sender, e)
            Case Keys.F5     'プレビュー
                btnPREVIEW_Click(sender, e)
        End Select

    End Sub
    Private Sub btnCANCEL_Click(sender As Object, e As EventArgs) Handles btnCANCEL.Click

        '終了
        Me.Close()

    End Sub

    Private Sub btnCSVFILE_Click(sender As Object, e As EventArgs) Handles btnCSVFILE.Click

        Dim sfd As New SaveFileDialog() '' SaveFileDialog作成


        sfd.FileName = SYS_PRINT_TITLE & ".csv" '' デフォルト拡張子
        sfd.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory) ''ユーザーのデスクトップ
        sfd.Filter = "CSVファイル(*.csv)|*.csv"  ''フィルタ
        sfd.Title = "保存するファイルを指定してください"
        sfd.OverwritePrompt = True

        If sfd.ShowDialog() = DialogResult.OK Then  ''保存場所指定
            Try

                ' Append False replaces any existing file, and the text is written in Shift-JIS.
                Dim sw As New IO.StreamWriter(sfd.FileName, False, Encoding.GetEncoding("shift_jis"))

                Dim L_WRK As String = ""

                ' The heading row uses the column names from SYS_PRINT_KOUTB, in the same order as
                ' the cells below it.
                If SYS_PRINT_HEADER = 1 Then
                    For I As Integer = 0 To SYS_PRINT_KOUSU - 1
                        If I > 0 Then L_WRK += ","
                        L_WRK += CSV_FIELD(SYS_PRINT_KOUTB(I).KNAME)
                    Next
                    sw.WriteLine(L_WRK)

                End If
                For R As Int16 = 0 To CInt(SYS_PRINT_GYOSU) - 1
                    L_WRK = ""
                    For I As Integer = 0 To SYS_PRINT_KOUSU - 1
                        If I > 0 Then L_WRK += ","
                        If SYS_PRINT_KOUTB(I).KTYPE = 1 Then
                            ' A cell in a KTYPE 1 column that fails IsNumeric, such as an empty
                            ' string, falls back to CSV_FIELD like a text column.
                            If IsNumeric(SYS_PRINT_GYOTB(R, I)) Then
                                L_WRK += CDec(SYS_PRINT_GYOTB(R, I)).ToString()
                            Else
                                L_WRK += CSV_FIELD(SYS_PRINT_GYOTB(R, I))
                            End If
                        Else
                            L_WRK += CSV_FIELD(SYS_PRINT_GYOTB(R, I))
                        End If
                    Next
                    sw.WriteLine(L_WRK)
                Next
                sw.Close()

                frm91KAKUNIN_MSG1 = SYS_PRINT_TITLE & ".csv を出力しました。"
                frm91KAKUNIN_MSG2 = ""
                frm91KAKUNIN_MSG3 = ""

                frm91確認.ShowDialog()

            Catch ex As Exception
                ' Any failure while writing is reported through ERROR_MESSAGE, and no confirmation
                ' is shown.
                Call ERROR_MESSAGE(Me.Name, "btnCSVFILE_Click", ex.Message)
            End Try
        End If


    End Sub
    Private Sub btnCSVIMP_Click(sender As Object, e As EventArgs) Handles btnCSVIMP.Click


        ' Clears any earlier status message before the dialog opens.
        lblERRMSG.Text = ""

        'ＣＳＶファイルよみこみ。
        Dim ofd As New OpenFileDialog() 'OpenFileDialogオブジェクトを作成

        'はじめのファイル名を指定する
        'はじめに「ファイル名」で表示される文字列を指定する
        ofd.FileName = SYS_PRINT_TITLE & ".csv"
        '初期表示するディレクトリを指定
        ofd.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory) ''ユーザーのデスクトップ
        '[ファイルの種類]に表示する選択肢を指定する
        ofd.Filter = "ＣＳＶファイル(*.csv)|*.csv|テキストファイル(*.txt)|*.txt"
        'タイトルを設定する
        ofd.Title = "インポートするファイルを選択してください"


        'ダイアログを表示する

        If ofd.ShowDialog() = DialogResult.OK Then  ''保存場所指定

            ' Reads with the system default encoding, whereas export writes Shift-JIS.
            Dim fck As New System.IO.StreamReader(ofd.FileName, System.Text.Encoding.Default)

            Dim I258R As Integer = 0
            Dim lineString As String
            Try
                ' Peek returns -1 at end of stream, which ends the loop.
                While (fck.Peek() >= 0)
                    lineString = fck.ReadLine
                    Dim lineStringSplit As String() = CSV_SPLIT(lineString)
                    ' A line is kept only when CSV_SPLIT yields exactly SYS_PRINT_KOUSU fields and
                    ' the first field is numeric, so a heading line like the one export writes is
                    ' skipped. Rows fill SYS_PRINT_GYOTB from index 0, so the grid must already be
                    ' dimensioned for the number of lines accepted.
                    If lineStringSplit.Length = SYS_PRINT_KOUSU Then
                        If IsNumeric(lineStringSplit(0)) Then
                            ' 項目数が正しい＆行頭が数字なら取り込む
                            For I258C As Integer = 0 To SYS_PRINT_KOUSU - 1
                                SYS_PRINT_GYOTB(I258R, I258C) = lineStringSplit(I258C)
                            Next
                            I258R += 1
                        End If
                    End If
                End While
                ' The row count becomes the number of accepted lines. Cells beyond it keep their
                ' old values, but export and printing never read past the count.
                SYS_PRINT_GYOSU = I258R
            Finally
                ' Finally closes the reader even when reading or splitting throws.
                fck.Close()
            End Try

        End If

    End Sub

    Private Sub btnPRINT_Click(sender As Object, e As EventArgs) Handles btnPRINT.Click

        ' Moves focus to the off-screen button so no visible control holds focus while printing.
        btnFOCUS.Focus()

        Try
            lblERRMSG.Text = "印刷中"
            ' DoEvents lets the status label repaint before the blocking work starts.
            My.Application.DoEvents()

            Me.Cursor = Cursors.WaitCursor

            ' Must run before the page count, because it can replace SYS_PRINT_GYOSU and
            ' SYS_PRINT_GYOMAX.
            PRINT_SYUKEI()

            '--- 最大ページ数設定 ---
            m_MaxPage = Math.Ceiling(SYS_PRINT_GYOSU / SYS_PRINT_GYOMAX)

            '-----用紙サイズ設定

            If SET_PAPER_SIZE(M_SYSF_TB(71).PARA1, SYS_PRINT_PAPER_SIZE, SYS_PRINT_PAPER_MUKI) = False Then
                '用紙サイズ設定エラー
                Me.Cursor = Cursors.Default
                MessageBox.Show("指定の用紙サイズが設定できませんでした。")
                Exit Sub
            End If

            ' StandardPrintController prints without the default page-progress dialog.
            Me.PrintDocument1.PrintController = New Printing.StandardPrintController
            ' Print raises BeginPrint, which shows the printer dialog, and then PrintPage once per
            ' page.
            Me.PrintDocument1.Print()

            Me.Cursor = Cursors.Default
            ' The form closes after Print returns, even when the printer dialog was cancelled.
            Me.Close()
        Catch ex As Exception
            Call ERROR_MESSAGE("frm59帳票印刷", "btnPRINT_Click", ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Only the product list title rebuilds the grid here. Every other title prints whatever its
    ''' caller already placed in the globals.
    ''' </summary>
    Private Sub PRINT_SYUKEI()
        Select Case SYS_PRINT_TITLE
            Case "商品マスタ一覧表"
                SYOHIN_ICHIRAN_SAKUSEI()
        End Select
    End Sub

    Private Sub btnPREVIEW_Click(sender As Object, e As EventArgs) Handles btnPREVIEW.Click

        btnFOCUS.Focus()
        Try
            lblERRMSG.Text = "プレビュー中"
            My.Application.DoEvents()

            Me.Cursor = Cursors.WaitCursor
            ' The creation date is stamped here because BeginPrint stamps it only for real
            ' printing.
            SYS_PRINT_DATE = Now.ToString("yyyy/MM/dd HH:mm")

            PRINT_SYUKEI()

            '--- 最大ページ数設定 ---
            m_MaxPage = Math.Ceiling(SYS_PRINT_GYOSU / SYS_PRINT_GYOMAX)
            ' Logs the page count together with the two values it was derived from.
            TraceOut(m_MaxPage & "=" & SYS_PRINT_GYOSU & "/" & SYS_PRINT_GYOMAX, 0)


            '-----用紙サイズ設定

            If SET_PAPER_SIZE(M_SYSF_TB(71).PARA1, SYS_PRINT_PAPER_SIZE, SYS_PRINT_PAPER_MUKI) = False Then
                '用紙サイズ設定エラー
                Me.Cursor = Cursors.Default
                MessageBox.Show("指定の用紙サイズが設定できませんでした。")
                Exit Sub
            End If
            With PrintPreviewDialog1
                'P/Vダイアログにドキュメントを設定
                .Document = PrintDocument1
                .ShowIcon = True
                .UseAntiAlias = True
                'フォームを中央に表示
                .StartPosition = FormStartPosition.CenterParent
                'P/Vダイアログのサイズと位置を設定
                .SetBounds(0, 0, 1366, 768)
                ' Sets the preview window to 1366 by 768 and the zoom to 1.2.
                .PrintPreviewControl.Zoom = 1.2
            End With
            ' Renders every page through PrintDocument1 with a preview print controller (IsPreview).
            PrintPreviewDialog1.ShowDialog(CType(Me, IWin32Window))

            lblERRMSG.Text = ""
            Me.Cursor = Cursors.Default

            ' Closing the preview also closes this form.
            Me.Close()
        Catch ex As Exception
            Call ERROR_MESSAGE("frm59帳票印刷", "btnPREVIEW_Click", ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Fills the shared report globals from M_ITEM_TB in one of two layouts, chosen by
    ''' picPRINT_ON.Visible. The barcode layout has 20 tall rows per page; the plain layout has 34
    ''' short rows per page with cost and section columns.
    ''' </summary>
    Private Sub SYOHIN_ICHIRAN_SAKUSEI()

        Try

            ' A value of 0 tells REPORT_PRINT to place the title at its default offset.
            SYS_PRINT_TITLE_ICHI = 0            '印刷タイトルの左位置

            SYS_PRINT_HEADER = 1
            SYS_PRINT_KOUSU = 5

            If picPRINT_ON.Visible Then
                ' Row height in REPORT_PRINT is 15 + 2 × GYOHABA. The barcode layout gives 51 × 20
                ' rows = 1020 units, and the plain layout gives 27 × 34 = 918.
                SYS_PRINT_GYOHABA = 18
                SYS_PRINT_GYOMAX = 20
            Else
                SYS_PRINT_GYOHABA = 6
                SYS_PRINT_GYOMAX = 34
            End If

            ' Upper bounds equal the counts, so each array has one spare slot; KOUSU 5 yields
            ' indices 0 to 5.
            ReDim SYS_PRINT_KOUTB(SYS_PRINT_KOUSU)
            ReDim SYS_PRINT_SEIGYO(M_ITEM_CNT)
            ReDim SYS_PRINT_GYOTB(M_ITEM_CNT, SYS_PRINT_KOUSU)

            ' KTYPE 0 prints left-aligned text, 1 prints right-aligned at the column's end and 2
            ' draws a barcode. KSIZE is the column width in drawing units.
            SYS_PRINT_KOUTB(0).KNAME = "商品コード"
            SYS_PRINT_KOUTB(0).KSIZE = 85
            SYS_PRINT_KOUTB(0).KTYPE = 0

            SYS_PRINT_KOUTB(1).KNAME = "商品名"
            SYS_PRINT_KOUTB(1).KSIZE = 280
            SYS_PRINT_KOUTB(1).KTYPE = 0

            SYS_PRINT_KOUTB(2).KNAME = "売価"
            SYS_PRINT_KOUTB(2).KSIZE = 60
            SYS_PRINT_KOUTB(2).KTYPE = 1

            If picPRINT_ON.Visible Then
                ' In the barcode layout, a blank 30-wide spacer column is followed by the product
                ' code again, drawn as a barcode.
                SYS_PRINT_KOUTB(3).KNAME = ""
                SYS_PRINT_KOUTB(3).KSIZE = 30
                SYS_PRINT_KOUTB(3).KTYPE = 0

                SYS_PRINT_KOUTB(4).KNAME = "バーコード"
                SYS_PRINT_KOUTB(4).KSIZE = 80
                SYS_PRINT_KOUTB(4).KTYPE = 2
            Else
                SYS_PRINT_KOUTB(3).KNAME = "原価"
                SYS_PRINT_KOUTB(3).KSIZE = 60
                SYS_PRINT_KOUTB(3).KTYPE = 1

                SYS_PRINT_KOUTB(4).KNAME = "部門"
                SYS_PRINT_KOUTB(4).KSIZE = 30
                SYS_PRINT_KOUTB(4).KTYPE = 0
            End If

            Dim I4 As Integer = 0
            For ICN As Integer = 0 To M_ITEM_CNT - 1
                ' Every row gets code L, so REPORT_PRINT draws a rule under each product.
                SYS_PRINT_SEIGYO(ICN) = "L"
                SYS_PRINT_GYOTB(ICN, 0) = M_ITEM_TB(ICN).D0010
                SYS_PRINT_GYOTB(ICN, 1) = M_ITEM_TB(ICN).D0020
                ' "#,0" adds separators, e.g. 1234 → "1,234". CSV export strips the separators
                ' from KTYPE 1 cells with CDec.
                SYS_PRINT_GYOTB(ICN, 2) = M_ITEM_TB(ICN).D0050.ToString("#,0")
                If picPRINT_ON.Visible Then     'バーコードの場合
                    SYS_PRINT_GYOTB(ICN, 3) = ""
                    SYS_PRINT_GYOTB(ICN, 4) = M_ITEM_TB(ICN).D0010
                Else
                    ' Format F gives fixed-point text with the culture's default number of
                    ' decimals, so with two decimals 120 becomes "120.00".
                    SYS_PRINT_GYOTB(ICN, 3) = M_ITEM_TB(ICN).D0060.ToString("F")
                    SYS_PRINT_GYOTB(ICN, 4) = M_ITEM_TB(ICN).D0070
                End If
                I4 = ICN + 1

            Next
            ' After a full loop the count equals M_ITEM_CNT, or 0 when there are no items.
            SYS_PRINT_GYOSU = I4
        Catch ex As Exception
            Call ERROR_MESSAGE("", "", ex.Message)
        End Try
    End Sub
    Private Sub PrintDocument1_BeginPrint(sender As Object, e As Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint

        '印刷開始
        Try
            ' The printer dialog appears only for real printing; a preview renders straight to the
            ' screen.
            If Not PrintDocument1.PrintController.IsPreview Then
                TraceOut("プリンタダイアログを表示", 0)

                '▼印刷ダイアログの設定のため
                With PrintDialog1
                    '印刷ページの設定を無効に
                    .AllowCurrentPage = False
                    .AllowPrintToFile = False
                    .PrintToFile = False
                    .AllowSelection = False
                    .AllowSomePages = False
                    .Document = Me.PrintDocument1
                    .PrinterSettings = Me.PrintDocument1.PrinterSettings
                    .ShowHelp = False
                    .ShowNetwork = True
                    .UseEXDialog = True
                End With

                If PrintDialog1.ShowDialog(CType(Me, IWin32Window)) <> DialogResult.OK Then
                    ' Cancelling sets e.Cancel, so no pages print, but the date and page counter
                    ' below are still set.
                    e.Cancel = True '印刷処理をキャンセル
                End If
                SYS_PRINT_DATE = Now.ToString("yyyy/MM/dd HH:mm")

                ' Page counting restarts at 0 for each real print job.
                m_NowPage = 0

                ' Repaints the form where the closed dialog covered it before pages render.
                Me.Refresh()

            End If
        Catch ex As Exception
            Call ERROR_MESSAGE("", "", ex.Message)
        End Try
    End Sub

    Private Sub PrintDocument1_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' When printing, page unit Point with a 0.72 scale makes one drawing unit 0.72 pt, which
        ' is 1/100 inch. That matches the default printer coordinates the preview uses, so both
        ' outputs share the same layout numbers.
        If Not PrintDocument1.PrintController.IsPreview Then
            e.Graphics.PageUnit = GraphicsUnit.Point
            e.Graphics.ScaleTransform(0.72F, 0.72F)
        End If

        ' Incremented before drawing, so REPORT_PRINT sees the 1-based number of the page it is
        ' drawing.
        m_NowPage += 1

        Select Case SYS_PRINT_TITLE
            Case "レジジャーナル"
                REPORT_PRINT(e, 6) '6ポイント
            Case Else
                REPORT_PRINT(e, 8) '8ポイント
        End Select

        '次のページがある(P.78)
        If m_NowPage < m_MaxPage Then
            ' More pages are requested while m_NowPage < m_MaxPage. With 0 rows, m_MaxPage is 0,
            ' and the single page drawn ends the job.
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
    End Sub

    ''' <summary>
    ''' Draws one page: the date, title, condition line and page number at the top, optional column
    ''' headings, up to SYS_PRINT_GYOMAX rows from the shared grid, and a closing rule at a fixed
    ''' height.
    ''' </summary>
    Private Sub REPORT_PRINT(e As Printing.PrintPageEventArgs, intFSIZE As Integer)
        ' intMX serves as the top y of the header, and intMY as the left x margin of every line
        ' and column.
        Const intMX As Integer = 40
        Const intMY As Integer = 60
        ' Ruled width is 700 in portrait and 1030 in landscape. Right-aligned header text ends at
        ' intMY + HABA, which is 760 in portrait.
        Dim HABA As Integer = 700

        If SYS_PRINT_PAPER_MUKI = "横" Then
            HABA = 1030
        End If


        Dim FORMAT1 As New StringFormat With {
            .Alignment = StringAlignment.Far
        }

        Dim TX As Integer = 0       'テキスト用
        Dim LX As Integer = 0       '罫線用

        TX = intMX
        LX = intMY

        TX = intMX
        e.Graphics.DrawString("作成日時　" & SYS_PRINT_DATE, F(7), Brushes.Black, intMY + HABA, TX, FORMAT1)

        ' When SYS_PRINT_TITLE_ICHI is 0, the title sits at x 260 in portrait or 460 in landscape;
        ' any other value is used as an absolute x.
        If SYS_PRINT_TITLE_ICHI = 0 Then
            If SYS_PRINT_PAPER_MUKI = "横" Then
                e.Graphics.DrawString(SYS_PRINT_TITLE, F(16, "P"), Brushes.Black, LX + 400, TX)
            Else
                e.Graphics.DrawString(SYS_PRINT_TITLE, F(16, "P"), Brushes.Black, LX + 200, TX)
            End If

        Else
            e.Graphics.DrawString(SYS_PRINT_TITLE, F(16, "P"), Brushes.Black, SYS_PRINT_TITLE_ICHI, TX)
        End If


        TX += 30
        ' Index of this page's first row; for example, page 3 at 20 rows per page starts at row
        ' 40.
        Dim RECENDTOP As Integer = (m_NowPage - 1) * SYS_PRINT_GYOMAX

        ' A break index outside the array is swallowed, so the page still prints without this
        ' line.
        Try         '該当なしのときエラー
            e.Graphics.DrawString(SYS_PRINT_JOKEN & SYS_PRINT_BREKE(RECENDTOP) & SYS_PRINT_COMENT, F(9, "P"), Brushes.Black, LX, TX)
        Catch ex As Exception
        End Try

        e.Graphics.DrawString("Page " & m_NowPage & " / " & m_MaxPage, F(7), Brushes.Black, intMY + HABA, TX, FORMAT1)

        TX += 15

        FORMAT1.Alignment = StringAlignment.Far

        '印刷項目タイトル
        If SYS_PRINT_HEADER = 1 Then
            e.Graphics.DrawLine(P1B, LX, TX, LX + HABA, TX)

            If SYS_PRINT_HEADER_A <> "" Then
                TX += 4
                e.Graphics.DrawString(SYS_PRINT_HEADER_A, F(intFSIZE), Brushes.Black, LX, TX)
                TX += 10
            End If

            TX += 3     'タイトルの上位置

            LX = intMY
            ' Text columns are drawn at LX. Numeric columns advance first, end their right-aligned
            ' heading at the column's right edge, then add a 5-unit gap. In the plain layout, the
            ' code starts at 60, the name at 155, the price ends at 515, the cost ends at 590 and
            ' the section starts at 595.
            For XI As Integer = 0 To SYS_PRINT_KOUSU - 1
                If SYS_PRINT_KOUTB(XI).KTYPE = 0 Or SYS_PRINT_KOUTB(XI).KTYPE = 2 Then
                    e.Graphics.DrawString(SYS_PRINT_KOUTB(XI).KNAME, F(intFSIZE), Brushes.Black, LX, TX)
                    LX = LX + SYS_PRINT_KOUTB(XI).KSIZE + 10
                Else
                    LX = LX + SYS_PRINT_KOUTB(XI).KSIZE + 10
                    e.Graphics.DrawString(SYS_PRINT_KOUTB(XI).KNAME, F(intFSIZE), Brushes.Black, LX, TX, FORMAT1)

                    LX = LX + 5
                End If
            Next
            TX += 14
            e.Graphics.DrawLine(P1B, intMY, TX, intMY + HABA, TX)
            TX += 2

        End If
        ' Drawn on every page; with headings it sits 2 units below the heading rule, forming a
        ' double line.
        e.Graphics.DrawLine(P1B, intMY, TX, intMY + HABA, TX)
        TX += 3

        Dim Y3 As Int16
        ' Y3 marks the bottom rule: the height of a full page of rows, each 15 + 2 × GYOHABA tall.
        ' A short last page therefore still ends at the same place.
        Y3 = TX + (15 + CInt(SYS_PRINT_GYOHABA) * 2) * SYS_PRINT_GYOMAX

        For I9 As Int16 = 0 To SYS_PRINT_GYOMAX - 1
            Dim R As Integer = RECENDTOP + I9
            ' Stops at the end of the grid on the final page.
            If R > SYS_PRINT_GYOSU - 1 Then Exit For
            ' H and HL draw a full-width rule above the row, S and SL draw one starting 90 units
            ' in, and U lifts the row 10 units and then restores it.
            If SYS_PRINT_SEIGYO(R) = "H" Or SYS_PRINT_SEIGYO(R) = "HL" Then
                ' 商品上段線
                e.Graphics.DrawLine(P1B, intMY, TX, intMY + HABA, TX)
            End If
            If SYS_PRINT_SEIGYO(R) = "S" Or SYS_PRINT_SEIGYO(R) = "SL" Then
                ' 商品上段線
                e.Graphics.DrawLine(P1B, intMY + 90, TX, intMY + HABA, TX)
            End If

            If SYS_PRINT_SEIGYO(R) = "U" Then
                TX = TX - 10
            End If

            TX += 2 + SYS_PRINT_GYOHABA
            LX = intMY
            ' 商品名  
            For XI As Integer = 0 To SYS_PRINT_KOUSU - 1
                If SYS_PRINT_KOUTB(XI).KTYPE = 0 Then
                    e.Graphics.DrawString(SYS_PRINT_GYOTB(R, XI), F(intFSIZE), Brushes.Black, LX, TX)
                    LX = LX + SYS_PRINT_KOUTB(XI).KSIZE + 10
                ElseIf SYS_PRINT_KOUTB(XI).KTYPE = 2 Then
                    ' Only 13-character values go to JAN_BARCODE_SAKUSEI; other values leave the
                    ' cell blank. A barcode column does not advance LX, so a column after it would
                    ' start at the same x.
                    If SYS_PRINT_GYOTB(R, XI).Length = 13 Then
                        JAN_BARCODE_SAKUSEI(e, SYS_PRINT_GYOTB(R, XI), LX, TX - 10, 25, 1)
                    End If
                Else
                    LX = LX + SYS_PRINT_KOUTB(XI).KSIZE + 10
                    e.Graphics.DrawString(SYS_PRINT_GYOTB(R, XI), F(intFSIZE), Brushes.Black, LX, TX, FORMAT1)
                    LX = LX + 5
                End If
            Next


            If SYS_PRINT_SEIGYO(R) = "U" Then
                TX = TX + 10
            End If

            ' Each row advances (2 + GYOHABA) + (13 + GYOHABA) in total, the same row height used
            ' for Y3.
            TX += 13 + SYS_PRINT_GYOHABA
            ' L, HL and SL draw a full-width rule under the row.
            If SYS_PRINT_SEIGYO(R) = "L" Or SYS_PRINT_SEIGYO(R) = "HL" Or SYS_PRINT_SEIGYO(R) = "SL" Then
                ' 行間線
                e.Graphics.DrawLine(P1B, intMY, TX, intMY + HABA, TX)

            End If

        Next

        ' Jumps to the precomputed bottom, however many rows this page drew.
        TX = CInt(Y3)

        e.Graphics.DrawLine(P1B, intMY, TX, intMY + HABA, TX)

    End Sub

    Private Sub picHELP_Click(sender As Object, e As EventArgs) Handles picHELP.Click

        ' Every branch is empty, so a click has no effect.
        Select Case SYS_PRINT_TITLE
            Case "施設売掛一覧"

            Case "棚　卸　表"

            Case Else


        End Select

    End Sub

    ''' <summary>
    ''' Sets the printer, orientation and paper on PrintDocument1. Returns True only if the printer
    ''' lists a paper size of the requested kind; any exception is swallowed and yields False.
    ''' </summary>
    Private Function SET_PAPER_SIZE(ByVal strPrinterName As String, ByVal strPaperSizes As String, ByVal strPaperMuki As String) As Boolean
        Dim wPaperKind As System.Drawing.Printing.PaperKind
        Dim wStatus As Boolean = False

        Try
            ''プリンタホルダーのセット
            Me.PrintDocument1.PrinterSettings.PrinterName = strPrinterName
            ''用紙サイズ
            Dim ps As System.Drawing.Printing.PaperSize

            ' Only A4 and A5 are recognized. Any other string leaves wPaperKind at its default
            ' enum value.
            Select Case strPaperSizes
                Case "A4"
                    wPaperKind = Drawing.Printing.PaperKind.A4
                Case "A5"
                    wPaperKind = Drawing.Printing.PaperKind.A5
            End Select

            ''用紙の向き
            If SYS_PRINT_PAPER_MUKI = "縦" Then
                Me.PrintDocument1.DefaultPageSettings.Landscape = False
            Else
                Me.PrintDocument1.DefaultPageSettings.Landscape = True
            End If

            ' If several entries share the requested kind, the last one is kept.
            For Each ps In Me.PrintDocument1.PrinterSettings.PaperSizes
                If ps.Kind = wPaperKind Then
                    Me.PrintDocument1.DefaultPageSettings.PaperSize = ps
                    wStatus = True
                End If

            Next

        Catch ex As Exception

        End Try

        Return wStatus

    End Function

    ''' <summary>
    ''' The two pictures switch barcode mode: showing picPRINT_ON turns barcodes on (する) and hiding
    ''' it turns them off (しない). SYOHIN_ICHIRAN_SAKUSEI reads picPRINT_ON.Visible to pick the
    ''' layout.
    ''' </summary>
    Private Sub picPRINT_OFF_Click(sender As Object, e As EventArgs) Handles picPRINT_OFF.Click
        picPRINT_ON.Visible = True
        lblPRINT.Text = "する"
    End Sub

    Private Sub picPRINT_ON_Click(sender As Object, e As EventArgs) Handles picPRINT_ON.Click
        picPRINT_ON.Visible = False
        lblPRINT.Text = "しない"
    End Sub
End Class
