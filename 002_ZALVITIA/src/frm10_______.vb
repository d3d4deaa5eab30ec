' Lets the user pick a period (a date range or a month range), one store or all stores, and a
' printer, then prints, previews or saves a register totals report as CSV. Each action first calls
' JYOKEN_CHECK to copy the choices into the shared SYS_REPORT_* values, then calls レジ集計表作成 to fill
' the shared report tables, and stops with a message if either returns False. Printing and preview
' both go through PrintDocument1. BeginPrint resets the page counters, and for a real print it
' shows the printer dialog. Each PrintPage then raises m_NowPage and calls REPORT_PRINT, which
' reads those tables to draw one page. The page fields of this form are therefore valid only
' between BeginPrint and the last PrintPage.
Option Explicit On        '明示的宣言

Imports System.IO.File
Imports System.IO.Directory

Public Class frm10レジ集計表印刷

    ''' <summary>
    ''' Current page number. BeginPrint resets it to 0 and PrintPage raises it before drawing, so
    ''' REPORT_PRINT sees 1 on the first page.
    ''' </summary>
    Private m_NowPage As Integer = 0
    ''' <summary>
    ''' Page count that ends the job. The buttons compute it from row counts, but BeginPrint
    ''' replaces it with SYS_REPORT_YOKO_PAGESU before the first page.
    ''' </summary>
    Private m_MaxPage As Integer = 0
    Private m_StartRec As Integer = 0

    Private Sub frm59レジ集計表印刷_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Each ON picture is stacked on its OFF picture. Which ON picture is visible is the state
        ' JYOKEN_CHECK reads to choose the period mode, and the date-range mode is the default.
        picKIKAN1_ON.Top = picKIKAN1_OFF.Top
        picKIKAN2_ON.Top = picKIKAN2_OFF.Top
        picKIKAN1_ON.Visible = True
        dtpDATE1.MaxDate = Now()
        dtpDATE2.MaxDate = Now()
        lblERRMSG.Text = ""

        ' When D_TENPO_MINDATE succeeds, SYS_REPORT_MINDATE and SYS_REPORT_MAXDATE are read as
        ' yyyyMMdd text and cut into yyyy/MM/dd for CDate. Both pickers share the resulting range.
        If D_TENPO_MINDATE() = True Then
            '期間データの作成
            dtpDATE1.MinDate = CDate(Mid(SYS_REPORT_MINDATE, 1, 4) & "/" & Mid(SYS_REPORT_MINDATE, 5, 2) & "/" & Mid(SYS_REPORT_MINDATE, 7, 2))
            dtpDATE1.MaxDate = CDate(Mid(SYS_REPORT_MAXDATE, 1, 4) & "/" & Mid(SYS_REPORT_MAXDATE, 5, 2) & "/" & Mid(SYS_REPORT_MAXDATE, 7, 2))
            dtpDATE2.MinDate = dtpDATE1.MinDate
            dtpDATE2.MaxDate = dtpDATE1.MaxDate

            '対象月の選択コンボボックス
            cmbYYMM1.Items.Clear()
            cmbYYMM2.Items.Clear()

            Dim s_YYMM As String
            Dim s_BeforeYM As Date
            ' This relies on CStr of a Date starting with yyyy/MM, so that it matches the text
            ' built at the end of the loop. The list runs newest month first down to the minimum
            ' date's month.
            s_YYMM = Mid(CStr(dtpDATE1.MaxDate), 1, 7)
            Do While s_YYMM >= Mid(CStr(dtpDATE1.MinDate), 1, 7)
                cmbYYMM1.Items.Add(Mid(s_YYMM, 1, 4) & "年" & Mid(s_YYMM, 6, 2) & "月")
                cmbYYMM2.Items.Add(Mid(s_YYMM, 1, 4) & "年" & Mid(s_YYMM, 6, 2) & "月")
                ' Stepping back from the first of the month always lands on the first of the
                ' previous month, so no month is skipped because of its day count.
                s_BeforeYM = DateAdd(DateInterval.Month, -1, CDate(s_YYMM & "/01"))
                s_YYMM = s_BeforeYM.ToString("yyyy/MM")
            Loop
            ' Index 0 is the newest month, so both month combos start at the latest month.
            cmbYYMM1.SelectedIndex = 0
            cmbYYMM2.SelectedIndex = 0
        Else
            ' Without stored report dates, both pickers are pinned to today and the month combos
            ' are not filled here.
            dtpDATE1.MinDate = CDate(Now().ToString("yyyy/MM/dd"))
            dtpDATE1.MaxDate = CDate(Now().ToString("yyyy/MM/dd"))
            dtpDATE2.MinDate = dtpDATE1.MinDate
            dtpDATE2.MaxDate = dtpDATE1.MaxDate
        End If

        ' The month panel sits over the date panel, and only one of them is shown at a time.
        pnlKIKAN2.Top = pnlKIKAN1.Top
        pnlKIKAN2.Visible = False
        picTENPO1_ON.Top = picTENPO1_OFF.Top
        picTENPO2_ON.Top = picTENPO2_OFF.Top
        picTENPO1_ON.Visible = True
        pnlTENPO.Visible = False

        Dim ii As Integer
        cmbTENPO.Items.Clear()

        '店舗マスタ読込処理
        M_TENP_CNT = 0
        ' The store master is read into M_TENP_TB. With no stores, a message is shown through
        ' frm01BACKFORM and the form closes before the rest of the setup runs.
        M_TENP_GETALL(0)
        If M_TENP_CNT = 0 Then
            '店舗が登録されていません。
            frm91KAKUNIN_MSG1 = "店舗が登録されていません"
            frm91KAKUNIN_MSG2 = ""
            frm91KAKUNIN_MSG3 = ""
            SYS_BLACKBACK_FORM = "frm91KAKUNIN"
            Dim frm As New frm01BACKFORM
            frm.ShowDialog()
            Me.Close()
            Exit Sub
        End If
        ' W_TENP_TB is filled in the same order as the items of cmbTENPO, so a combo index is also
        ' that store's index in W_TENP_TB. JYOKEN_CHECK relies on this. ReDim with M_TENP_CNT
        ' leaves one spare element.
        ReDim W_TENP_TB(M_TENP_CNT)
        For ii = 0 To M_TENP_CNT - 1
            ' Code 0 shows the name alone. Other codes are padded to three digits, so code 5 shows
            ' as 005, a space and the name.
            If M_TENP_TB(ii).D0010 = 0 Then
                cmbTENPO.Items.Add(M_TENP_TB(ii).D0030)
            Else
                cmbTENPO.Items.Add(M_TENP_TB(ii).D0010.ToString("D3") & " " & M_TENP_TB(ii).D0030)
            End If
            W_TENP_TB(ii) = M_TENP_TB(ii)
        Next
        W_TENP_CNT = M_TENP_CNT
        ' Index 0 exists here, because the zero-store case has already closed the form.
        cmbTENPO.SelectedIndex = 0

        btnFOCUS.Top = 500

        'タイトルの設定
        lblTITLE.Text = SYS_REPORT_TITLE

        lblERRMSG.Text = ""

        'プリンターのセット
        cmbPRINTER.Items.Clear()
        For Each iStr As String In Printing.PrinterSettings.InstalledPrinters
            cmbPRINTER.Items.Add(iStr)
        Next
        ' A saved printer name is preselected. cmbPRINTER_SelectedIndexChanged writes any later
        ' choice back to M_ONPHRUSR.OUTPRT.
        If M_ONPHRUSR.OUTPRT <> "" Then
            cmbPRINTER.Text = M_ONPHRUSR.OUTPRT
        End If

        ' For the daily report, the preview button takes the daily-report image, the CSV and print
        ' buttons are hidden, and cancel moves into the print button's place. btnPREVIEW_Click
        ' then opens frm45日報 instead of a preview.
        Select Case SYS_REPORT_TITLE
            Case "日次報告書"
                btnPREVIEW.Image = btnNIPPO.Image
                btnCSVFILE.Visible = False
                btnPRINT.Visible = False
                btnCANCEL.Left = btnPRINT.Left

            Case "仕訳データ作成"

        End Select

    End Sub

    Private Sub btnCANCEL_Click(sender As Object, e As EventArgs) Handles btnCANCEL.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds the conditions and data, sets the paper and prints directly. Print raises BeginPrint,
    ''' which shows the printer dialog, and then one PrintPage event per page.
    ''' </summary>
    Private Sub btnPRINT_Click(sender As Object, e As EventArgs) Handles btnPRINT.Click

        btnFOCUS.Focus()
        Try
            ' The print button sets flag 0 and the CSV button sets 1, each before レジ集計表作成 runs.
            SYS_CSV_SAKUSEI = 0
            lblERRMSG.Text = ""

            If JYOKEN_CHECK() = False Then
                Exit Sub
            End If

            lblERRMSG.Text = "データ作成中"
            ' DoEvents lets the label repaint before the data build runs.
            My.Application.DoEvents()

            ' A False result from the build is reported as no data, and nothing is printed.
            If レジ集計表作成() = False Then
                lblERRMSG.Text = "印刷データがありません。"
                Exit Sub
            End If
            lblERRMSG.Text = ""
            My.Application.DoEvents()

            ' Rounds up, so 45 rows at 20 per page gives 3 pages.
            m_MaxPage = CInt(Math.Ceiling(SYS_REPORT_GYOSU / SYS_REPORT_GYOMAX))

            PrintDocument1.PrinterSettings.PrinterName = cmbPRINTER.Text

            Dim kind As Printing.PaperKind
            ' Any size other than A3, A4 or A5 leaves kind at its default value.
            Select Case SYS_REPORT_PAPER_SIZE
                Case "A3"
                    kind = Printing.PaperKind.A3
                Case "A4"
                    kind = Printing.PaperKind.A4
                Case "A5"
                    kind = Printing.PaperKind.A5
            End Select
            Dim ponk As Boolean = False
            ' When several sizes match, the last one the printer reports is kept. ponk records
            ' whether any size matched at all.
            For Each size As Printing.PaperSize In PrintDocument1.PrinterSettings.PaperSizes
                If size.Kind = kind Then
                    PrintDocument1.DefaultPageSettings.PaperSize = size
                    ponk = True
                End If
            Next
            ' Only 縦 gives portrait. Any other value prints in landscape.
            If SYS_REPORT_PAPER_MUKI = "縦" Then
                PrintDocument1.DefaultPageSettings.Landscape = False
            Else
                PrintDocument1.DefaultPageSettings.Landscape = True
            End If
            PrintDialog1.AllowPrintToFile = False
            PrintDialog1.AllowSelection = False
            PrintDialog1.ShowHelp = False
            ' StandardPrintController prints without the page-progress window. When the printer
            ' has no matching paper, a message is shown and nothing is printed.
            If ponk = True Then
                PrintDocument1.PrintController = New Printing.StandardPrintController
                PrintDocument1.Print()
            Else
                MessageBox.Show("指定の用紙サイズが設定できませんでした。")
            End If

            Me.Cursor = Cursors.Default
            PrintDialog1.Dispose()

            lblERRMSG.Text = ""
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            ERROR_MESSAGE("frm10レジ集計表印刷", "btnPRINT_Click", ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Copies the on-screen conditions into the shared SYS_REPORT_* values that the data build
    ''' reads. It returns False, with a message in lblERRMSG, when no store or no printer is
    ''' selected. Any values written before the failure stay set.
    ''' </summary>
    Private Function JYOKEN_CHECK() As Boolean

        JYOKEN_CHECK = False

        '条件のチェック
        If picKIKAN1_ON.Visible = True Then
            '日付指定
            SYS_REPORT_JOKEN_KUBUN = "集計期間"
            SYS_REPORT_JOKEN_FROM = dtpDATE1.Value.ToString("yyyy/MM/dd")
            SYS_REPORT_JOKEN_TO = dtpDATE2.Value.ToString("yyyy/MM/dd")
            ' SDATE and EDATE are yyyyMMdd keys, while JOKEN_FROM and JOKEN_TO keep the text as
            ' shown on screen.
            SYS_REPORT_SDATE = dtpDATE1.Value.ToString("yyyyMMdd")
            SYS_REPORT_EDATE = dtpDATE2.Value.ToString("yyyyMMdd")
        ElseIf picKIKAN2_ON.Visible = True Then
            '年月指定
            SYS_REPORT_JOKEN_KUBUN = "集計年月"
            SYS_REPORT_JOKEN_FROM = cmbYYMM1.Text
            SYS_REPORT_JOKEN_TO = cmbYYMM2.Text
            ' Month items read yyyy年MM月, so adding 01日 gives a Japanese date for the first day of
            ' that month.
            SYS_REPORT_SDATE = (CDate(cmbYYMM1.Text & "01日")).ToString("yyyyMMdd")
            Dim d_YYMM As Date = CDate(cmbYYMM2.Text & "01日")
            ' The end date is the day before the first of the following month, which is the last
            ' day of the chosen month. A February in a leap year gives day 29.
            Dim d_YYMM2 As Date = DateAdd(DateInterval.Month, 1, d_YYMM)
            SYS_REPORT_EDATE = DateAdd(DateInterval.Day, -1, d_YYMM2).ToString("yyyyMMdd")
        End If

        ' Single-store mode uses the combo index directly as the W_TENP_TB index. All-store mode
        ' sends 0 as the store number and user ID and an empty store name.
        If picTENPO2_ON.Visible = True Then
            '店舗指定
            If cmbTENPO.SelectedIndex < 0 Then
                lblERRMSG.Text = "店舗を選んでください"
                Exit Function
            Else
                SYS_REPORT_JOKEN_TENBAN = W_TENP_TB(cmbTENPO.SelectedIndex).D0010
                If W_TENP_TB(cmbTENPO.SelectedIndex).D0040 = 0 Then
                    SYS_REPORT_JOKEN_USERID = 0
                Else
                    SYS_REPORT_JOKEN_USERID = W_TENP_TB(cmbTENPO.SelectedIndex).D0040
                End If
                SYS_REPORT_JOKEN_TENMEI = W_TENP_TB(cmbTENPO.SelectedIndex).D0020
            End If
        Else
            '全店
            SYS_REPORT_JOKEN_TENBAN = 0
            SYS_REPORT_JOKEN_USERID = 0
            SYS_REPORT_JOKEN_TENMEI = ""
        End If

        ' The printer is checked last, so the period and store values are already written when
        ' this check fails.
        If cmbPRINTER.SelectedIndex < 0 Then
            lblERRMSG.Text = "プリンターを選んでください"
            Exit Function
        End If

        JYOKEN_CHECK = True

    End Function


    ''' <summary>
    ''' Uses the same build and paper setup as printing, but shows the document in
    ''' PrintPreviewDialog1, where BeginPrint skips the printer dialog. No message is given when no
    ''' paper size matches, and the printer's current size is kept.
    ''' </summary>
    Private Sub btnPREVIEW_Click(sender As Object, e As EventArgs) Handles btnPREVIEW.Click

        btnFOCUS.Focus()
        Try
            Dim kind As Printing.PaperKind

            SYS_CSV_SAKUSEI = 0
            lblERRMSG.Text = ""

            Select Case SYS_REPORT_TITLE
                ' The daily report opens frm45日報 modally and returns without checking conditions.
                ' SYS_FORM_NAME is set only after that dialog closes.
                Case "日次報告書"
                    Dim frm As New frm45日報
                    frm.ShowDialog()
                    SYS_FORM_NAME = Me.Name
                    Exit Sub
                Case "仕訳データ作成"

            End Select

            If JYOKEN_CHECK() = False Then
                Exit Sub
            End If

            If レジ集計表作成() = False Then
                lblERRMSG.Text = "印刷データがありません。"
                Exit Sub
            End If

            m_MaxPage = CInt(Math.Ceiling(SYS_REPORT_GYOSU / SYS_REPORT_GYOMAX))

            PrintDocument1.PrinterSettings.PrinterName = cmbPRINTER.Text

            Select Case SYS_REPORT_PAPER_SIZE
                Case "A3"
                    kind = Printing.PaperKind.A3
                Case "A4"
                    kind = Printing.PaperKind.A4
                Case "A5"
                    kind = Printing.PaperKind.A5
            End Select
            For Each size As Printing.PaperSize In PrintDocument1.PrinterSettings.PaperSizes
                If size.Kind = kind Then
                    PrintDocument1.DefaultPageSettings.PaperSize = size
                End If
            Next

            If SYS_REPORT_PAPER_MUKI = "縦" Then
                PrintDocument1.DefaultPageSettings.Landscape = False
            Else
                PrintDocument1.DefaultPageSettings.Landscape = True
            End If

            lblERRMSG.Text = "プレビュー中"
            My.Application.DoEvents()

            Me.Cursor = Cursors.WaitCursor

            ' プレビューダイアログで表示
            With PrintPreviewDialog1
                .Document = PrintDocument1
                .ShowIcon = True
                .UseAntiAlias = True
                .StartPosition = FormStartPosition.CenterParent
                ' The preview window is fixed at 1366 by 768 with 110% zoom. Preview renders pages
                ' through PrintPage with a preview controller, so the 0.72 scaling in PrintPage is
                ' not applied there.
                .SetBounds(0, 0, 1366, 768)
                .PrintPreviewControl.Zoom = 1.1
            End With
            PrintPreviewDialog1.ShowDialog(Me)

            lblERRMSG.Text = ""
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            ERROR_MESSAGE("frm10レジ集計表印刷", "btnPREVIEW_Click", ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the data with flag 1 and writes it as Shift_JIS text to a file the user chooses. Only
    ''' the four report titles listed below get content. For any other title, the chosen file is
    ''' created and left empty.
    ''' </summary>
    Private Sub btnCSVFILE_Click(sender As Object, e As EventArgs) Handles btnCSVFILE.Click
        'CSVファイル作成

        btnFOCUS.Focus()
        Try
            SYS_CSV_SAKUSEI = 1
            lblERRMSG.Text = ""

            If JYOKEN_CHECK() = False Then
                Exit Sub
            End If

            lblERRMSG.Text = "データ作成中"
            My.Application.DoEvents()


            If レジ集計表作成() = False Then
                lblERRMSG.Text = "出力するデータがありません。"
                Exit Sub
            End If
            lblERRMSG.Text = ""
            My.Application.DoEvents()

            Dim sfd As New SaveFileDialog
            sfd.FileName = SYS_REPORT_TITLE & ".csv"
            'ダイアログボックスに表示されるファイルの種類を指定する
            sfd.Filter = "csvファイル(*.csv)|*.csv"
            sfd.Title = "保存するファイル名を入力してください"
            '次回起動時に前回のフォルダを開く設定にする
            sfd.RestoreDirectory = True
            'ダイアログを表示する
            If sfd.ShowDialog() = DialogResult.OK Then
                lblERRMSG.Text = "データ出力中"
                My.Application.DoEvents()

                ' The second argument, False, overwrites an existing file instead of appending to
                ' it.
                Dim myStr As System.IO.StreamWriter = New System.IO.StreamWriter(sfd.FileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
                Dim writeLine As String
                Select Case SYS_REPORT_TITLE
                    ' The layout is a title line, a creation-time line, the condition text, one or
                    ' two header lines from the column names of store group 0, and then the data
                    ' rows. Every field ends with a comma, including the last field on each line.
                    Case "店舗会計レポート", "部門売上レポート", "ＯＴＣ商品売上レポート", "時間帯売上レポート"
                        writeLine = ""
                        writeLine = writeLine & SYS_REPORT_TITLE
                        myStr.WriteLine(writeLine)
                        writeLine = ""
                        writeLine = writeLine & "作成日時:" & Now.ToString("yyyy/MM/dd HH:mm")
                        myStr.WriteLine(writeLine)
                        writeLine = ""
                        writeLine = writeLine & SYS_REPORT_JOKEN
                        myStr.WriteLine(writeLine)
                        If SYS_REPORT_HEADER = 1 Then
                            writeLine = ""
                            For ii As Integer = 0 To SYS_REPORT_KOUSU - 1
                                writeLine = writeLine & SYS_REPORT_KOUTB(0, ii).KNAME & ","
                            Next
                            myStr.WriteLine(writeLine)
                            ' The KNAM2 header line is written only when the report has two header
                            ' rows.
                            If SYS_REPORT_HGYOSU = 2 Then
                                writeLine = ""
                                For ii As Integer = 0 To SYS_REPORT_KOUSU - 1
                                    writeLine = writeLine & SYS_REPORT_KOUTB(0, ii).KNAM2 & ","
                                Next
                                myStr.WriteLine(writeLine)
                            End If
                        End If
                        ' For CSV every report puts all stores in store group 0, and all its rows
                        ' are written.
                        For jj As Int16 = 0 To SYS_REPORT_GYOSU - 1
                            If jj > SYS_REPORT_GYOSU - 1 Then
                                Exit For
                            End If
                            writeLine = ""
                            For uu As Integer = 0 To SYS_REPORT_KOUSU - 1
                                ' Non-numeric text is written unchanged, with no quoting.
                                If IsNumeric(SYS_REPORT_GYOTB(0, jj, uu)) = False Then
                                    writeLine = writeLine & SYS_REPORT_GYOTB(0, jj, uu) & ","
                                Else
                                    ' Numbers shorter than 8 characters go through CInt, which
                                    ' drops leading zeros and group separators (007 becomes 7,
                                    ' 1,234 becomes 1234) and rounds decimals to whole numbers.
                                    ' Longer values are written as they are, less their group
                                    ' separators (1,234,567 becomes 1234567).
                                    If SYS_REPORT_GYOTB(0, jj, uu).Length < 8 Then
                                        writeLine = writeLine & CStr(CInt(SYS_REPORT_GYOTB(0, jj, uu))) & ","
                                    Else
                                        writeLine = writeLine & SYS_REPORT_GYOTB(0, jj, uu).Replace(",", "") & ","
                                    End If
                                End If
                            Next
                            myStr.WriteLine(writeLine)
                        Next
                End Select
                myStr.Close()
                ' The confirmation goes through frm01BACKFORM with the frm91KAKUNIN messages, the
                ' same way Load reports a missing store.
                frm91KAKUNIN_MSG1 = SYS_REPORT_TITLE & ".csv を出力しました。"
                frm91KAKUNIN_MSG2 = ""
                frm91KAKUNIN_MSG3 = ""
                SYS_BLACKBACK_FORM = "frm91KAKUNIN"
                Dim frm As New frm01BACKFORM
                frm.ShowDialog()
                lblERRMSG.Text = ""
            End If

        Catch ex As Exception
            ERROR_MESSAGE("frm20月間実績帳票", "btnEXPORT_Click", ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Runs at the start of each print or preview job, so the counters restart every time.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(sender As Object, e As Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        '印刷開始
        Try

            m_NowPage = 0
            ' Here the total page count comes from SYS_REPORT_YOKO_PAGESU, replacing the value the
            ' buttons computed.
            m_MaxPage = SYS_REPORT_YOKO_PAGESU
            m_PrintCount = 0

            '印刷の開始
            If Not PrintDocument1.PrintController.IsPreview Then
                TraceOut("プリンタダイアログを表示", 0)
                With PrintDialog1
                    .AllowCurrentPage = False
                    .AllowPrintToFile = False
                    .PrintToFile = False
                    .AllowSelection = False
                    .AllowSomePages = False
                    .Document = PrintDocument1
                    .PrinterSettings = PrintDocument1.PrinterSettings
                    .ShowHelp = False
                    .ShowNetwork = True
                    .UseEXDialog = True
                End With
                If PrintDialog1.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                    e.Cancel = True
                End If
                ' Repaints the form after the dialog closes.
                Me.Refresh()
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub PrintDocument1_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' On the printer, the page unit is points scaled by 0.72, so one drawing unit is 0.72 pt,
        ' which is a hundredth of an inch. That is the unit preview already uses, so the
        ' coordinates in REPORT_PRINT land in the same places on paper and on screen.
        If Not PrintDocument1.PrintController.IsPreview Then
            e.Graphics.PageUnit = GraphicsUnit.Point
            e.Graphics.ScaleTransform(0.72F, 0.72F)
        End If
        '印刷データの生成
        '一枚ごとの印刷処理
        m_NowPage = m_NowPage + 1
        REPORT_PRINT(e)
        If m_NowPage >= m_MaxPage Then
            '帳票に次のページがなくなったとき HasMorePages に False を設定します
            e.HasMorePages = False
        Else
            '帳票に次のページがあるとき HasMorePages に True を設定します
            e.HasMorePages = True
        End If
    End Sub

    ''' <summary>
    ''' Draws one page: the date, title, conditions and page number, the column header, this page's
    ''' block of rows, and the outer frame. Exceptions are caught and ignored, so a failure leaves
    ''' the page partly drawn.
    ''' </summary>
    Private Sub REPORT_PRINT(e As System.Drawing.Printing.PrintPageEventArgs)
        '帳票印刷

        Try

            Dim fchk As Int16
            Dim s_Y As Integer
            '
            Dim kasiPage As Double
            Dim mytenpoPage As Integer
            Dim mygyoPage As Integer
            '
            kasiPage = Math.Ceiling(M_TENP_CNT / SYS_REPORT_TENMAX)
            Dim d_GYOPAGE As Double
            d_GYOPAGE = Math.Ceiling(D_TENPO_DATA_CNT / SYS_REPORT_GYOMAX)
            mygyoPage = (m_NowPage - 1) \ System.Math.Round(kasiPage)
            mytenpoPage = CInt(m_NowPage - (kasiPage * mygyoPage) - 1)

            ' p_X 40 is the top margin, and x 60 is the left edge of the table.
            Dim p_X As Integer = 40
            Dim p_Y As Integer
            '
            Dim x As Integer = 60       'X軸開始位置(ドット)
            Dim y As Integer            'Y軸開始位置(ドット)
            Dim myYSTART As Integer
            Dim myGYOMAX As Integer
            Dim wREC As Integer
            Dim wGyox As Integer
            Dim wGyoy As Integer
            Dim ii As Integer

            '縦横設定
            If SYS_REPORT_PAPER_MUKI = "縦" Then
                myYSTART = 700
            Else
                myYSTART = 1053
            End If

            '日付印字
            Dim fmt As New StringFormat()
            fmt.Alignment = StringAlignment.Far
            p_Y = p_X
            y = x

            p_Y = p_X

            ' Far alignment makes the text end at the right edge rather than start there.
            e.Graphics.DrawString(Now.ToString("yyyy/MM/dd HH:mm"), F(9, "", ""), Brushes.Black, x + myYSTART, p_Y, fmt)

            '帳票名
            If SYS_REPORT_PAPER_MUKI = "縦" Then
                e.Graphics.DrawString(SYS_REPORT_TITLE, F(16, "P", ""), Brushes.Black, y + 200, p_Y)
            Else
                e.Graphics.DrawString(SYS_REPORT_TITLE, F(16, "P", ""), Brushes.Black, y + 450, p_Y)
            End If
            p_Y = p_Y + 30

            '条件印字
            e.Graphics.DrawString(SYS_REPORT_JOKEN, F(9, "P", ""), Brushes.Black, y, p_Y)
            e.Graphics.DrawString("Page " & m_NowPage & " / " & m_MaxPage, F(7, "", ""), Brushes.Black, x + myYSTART, p_Y, fmt)
            p_Y = p_Y + 15

            '見出し部 横起動
            s_Y = p_Y
            If SYS_REPORT_HGYOSU = 1 Then
                fchk = CShort(p_Y + 15 + 4 + (12 + SYS_REPORT_GYOHABA * 2) * SYS_REPORT_GYOMAX)
            ElseIf SYS_REPORT_HGYOSU = 2 Then
                fchk = CShort(p_Y + 25 + 4 + (12 + SYS_REPORT_GYOHABA * 2) * SYS_REPORT_GYOMAX)
            End If
            fmt.Alignment = StringAlignment.Far

            If SYS_REPORT_HEADER = 1 Then
                e.Graphics.DrawLine(P1B, y, p_Y, y + myYSTART, p_Y)
                p_Y = p_Y + 3
                y = x
                For ii = 0 To SYS_REPORT_KOUSU - 1
                    ' Header columns stop at this store group's own column count.
                    If ii = SYS_REPORT_KOUTB_CNT(mytenpoPage) Then
                        Exit For
                    End If
                    '罫線（縦）
                    If SYS_REPORT_KOUTB(mytenpoPage, ii).KESEN = 1 Then
                        e.Graphics.DrawLine(P1B, y, s_Y, y, fchk)
                    End If

                    ' Each column is KSIZE+10 wide, and columns with a nonzero KTYPE get 5 more
                    ' units of padding. HTYPE 0 draws the name at the column start. Other HTYPE
                    ' values move to the column's right edge first and right-align the name there.
                    If SYS_REPORT_KOUTB(mytenpoPage, ii).KTYPE = 0 Then
                        If SYS_REPORT_KOUTB(mytenpoPage, ii).HTYPE = 0 Then
                            e.Graphics.DrawString(SYS_REPORT_KOUTB(mytenpoPage, ii).KNAME, F(8, "", ""), Brushes.Black, y, p_Y)
                            y = y + SYS_REPORT_KOUTB(mytenpoPage, ii).KSIZE + 10
                        Else
                            y = y + SYS_REPORT_KOUTB(mytenpoPage, ii).KSIZE + 10
                            e.Graphics.DrawString(SYS_REPORT_KOUTB(mytenpoPage, ii).KNAME, F(8, "", ""), Brushes.Black, y, p_Y, fmt)
                        End If
                    Else
                        If SYS_REPORT_KOUTB(mytenpoPage, ii).HTYPE = 0 Then
                            y = y + 5
                            e.Graphics.DrawString(SYS_REPORT_KOUTB(mytenpoPage, ii).KNAME, F(8, "", ""), Brushes.Black, y, p_Y)
                            y = y + SYS_REPORT_KOUTB(mytenpoPage, ii).KSIZE + 10
                        Else
                            y = y + SYS_REPORT_KOUTB(mytenpoPage, ii).KSIZE + 10
                            e.Graphics.DrawString(SYS_REPORT_KOUTB(mytenpoPage, ii).KNAME, F(8, "", ""), Brushes.Black, y, p_Y, fmt)
                            y = y + 5
                        End If
                    End If
                Next
                '罫線（縦）
                e.Graphics.DrawLine(P1B, y, s_Y, y, fchk)
                p_Y = p_Y + 4

                ' The second header row uses KNAM2 in a smaller font, and its alignment depends on
                ' KTYPE alone.
                If SYS_REPORT_HGYOSU = 2 Then
                    p_Y = p_Y + 10
                    y = x

                    For ii = 0 To SYS_REPORT_KOUSU - 1
                        If SYS_REPORT_KOUTB(mytenpoPage, ii).KTYPE = 0 Then
                            y = y + 5
                            e.Graphics.DrawString(SYS_REPORT_KOUTB(mytenpoPage, ii).KNAM2, F(7, "", ""), Brushes.Black, y, p_Y)
                            y = y + SYS_REPORT_KOUTB(mytenpoPage, ii).KSIZE + 10
                        Else
                            y = y + SYS_REPORT_KOUTB(mytenpoPage, ii).KSIZE + 5
                            e.Graphics.DrawString(SYS_REPORT_KOUTB(mytenpoPage, ii).KNAM2, F(7, "", ""), Brushes.Black, y, p_Y, fmt)
                            y = y + 10
                        End If
                    Next
                End If
                p_Y = p_Y + 10
                e.Graphics.DrawLine(P1B, x, p_Y, x + myYSTART, p_Y)
                p_Y = p_Y + 2
            End If

            '罫線（横）
            e.Graphics.DrawLine(P1B, x, p_Y, x + myYSTART, p_Y)

            ' This page shows the mygyoPage block of rows: with GYOMAX 20 and mygyoPage 1, that is
            ' rows 20 to 39, cut short at SYS_REPORT_GYOSU.
            myGYOMAX = (mygyoPage * SYS_REPORT_GYOMAX) + SYS_REPORT_GYOMAX
            '伝票部
            For ui As Int16 = (mygyoPage * SYS_REPORT_GYOMAX) To myGYOMAX - 1
                If ui > SYS_REPORT_GYOSU - 1 Then
                    Exit For
                End If
                p_Y = p_Y + 2
                wREC = ui
                '処理制御による線の引き
                If SYS_REPORT_SEIGYO(mytenpoPage, wREC) = "H" Or SYS_REPORT_SEIGYO(mytenpoPage, wREC) = "HL" Or SYS_REPORT_SEIGYO(mytenpoPage, wREC) = "GL" Then
                    If ui > 0 Then
                        '罫線(横)
                        e.Graphics.DrawLine(P1B, x, p_Y, x + myYSTART, p_Y)
                    End If
                End If
                ' A row takes 2 + GYOHABA units before the text and 8 + GYOHABA after it, plus 2
                ' more when a rule follows.
                p_Y = p_Y + SYS_REPORT_GYOHABA

                y = x
                For ii = 0 To SYS_REPORT_KOUSU - 1
                    ' Cells align like the header: KTYPE 0 is left-aligned at the column start,
                    ' and others are right-aligned at the column end with 5 units after.
                    If SYS_REPORT_KOUTB(mytenpoPage, ii).KTYPE = 0 Then
                        e.Graphics.DrawString(SYS_REPORT_GYOTB(mytenpoPage, wREC, ii), F(8, "", ""), Brushes.Black, y, p_Y)
                        y = y + SYS_REPORT_KOUTB(mytenpoPage, ii).KSIZE + 10
                    Else
                        y = y + SYS_REPORT_KOUTB(mytenpoPage, ii).KSIZE + 10
                        e.Graphics.DrawString(SYS_REPORT_GYOTB(mytenpoPage, wREC, ii), F(8, "", ""), Brushes.Black, y, p_Y, fmt)
                        y = y + 5
                    End If
                Next

                p_Y = p_Y + 8 + SYS_REPORT_GYOHABA
                '処理制御による線の引き
                If SYS_REPORT_SEIGYO(mytenpoPage, wREC) = "L" Or SYS_REPORT_SEIGYO(mytenpoPage, wREC) = "HL" Or SYS_REPORT_SEIGYO(mytenpoPage, wREC) = "GL" Then
                    '罫線(横)
                    p_Y = p_Y + 2
                    e.Graphics.DrawLine(P1B, x, p_Y, x + myYSTART, p_Y)
                End If
            Next

            TraceOut("◆◆" & x, 0)
            TraceOut("◆◆" & x + myYSTART, 0)

            '罫線（縦）の出力
            wGyox = x
            wGyoy = x + myYSTART

            '罫線（縦）
            e.Graphics.DrawLine(P1B, wGyox, s_Y, wGyox, fchk)
            e.Graphics.DrawLine(P1B, wGyoy, s_Y, wGyoy, fchk)

            e.Graphics.DrawLine(P1B, wGyox, fchk, wGyoy, fchk)


        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' The ON pictures act as radio-button state, so one period picture and one store picture are
    ''' always visible, and JYOKEN_CHECK reads them.
    ''' </summary>
    Private Sub picKIKAN1_OFF_Click(sender As Object, e As EventArgs) Handles picKIKAN1_OFF.Click
        '日付指定
        '表示制御
        picKIKAN1_ON.Visible = True
        picKIKAN2_ON.Visible = False
        pnlKIKAN1.Visible = True
        pnlKIKAN2.Visible = False
    End Sub

    Private Sub picKIKAN2_OFF_Click(sender As Object, e As EventArgs) Handles picKIKAN2_OFF.Click
        '年月指定
        '表示制御
        picKIKAN1_ON.Visible = False
        picKIKAN2_ON.Visible = True
        pnlKIKAN1.Visible = False
        pnlKIKAN2.Visible = True
    End Sub

    ''' <summary>
    ''' All-store mode hides the store combo, and JYOKEN_CHECK then ignores its selection.
    ''' </summary>
    Private Sub picTENPO1_OFF_Click(sender As Object, e As EventArgs) Handles picTENPO1_OFF.Click
        '表示制御
        picTENPO1_ON.Visible = True
        picTENPO2_ON.Visible = False
        pnlTENPO.Visible = False
    End Sub

    Private Sub picTENPO2_OFF_Click(sender As Object, e As EventArgs) Handles picTENPO2_OFF.Click
        '表示制御
        picTENPO1_ON.Visible = False
        picTENPO2_ON.Visible = True
        pnlTENPO.Visible = True
    End Sub

    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles dtpDATE1.ValueChanged
        ' Changing the start date resets the end date to it, so the end date has to be set after
        ' the start date.
        dtpDATE2.Value = dtpDATE1.Value
    End Sub

    Private Sub cmbPRINTER_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPRINTER.SelectedIndexChanged
        ' Remembers the chosen printer in M_ONPHRUSR.OUTPRT, the value Load preselects.
        M_ONPHRUSR.OUTPRT = cmbPRINTER.Text
    End Sub

    Private Sub cmbYYMM1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbYYMM1.SelectedIndexChanged
        ' Picking a start month resets the end month to the same month.
        cmbYYMM2.Text = cmbYYMM1.Text
    End Sub
End Class
