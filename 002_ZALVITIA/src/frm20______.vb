' Lets the user pick a month range, a store and a printer, then aggregates and previews or prints
' one of several reports chosen by the global SYS_REPORT_TITLE. On load it fetches the available
' year-months through frm09OnRegiDB, which reads MySQL_MODE and MySQL_SQL and returns rows in
' MySQL_REC and MySQL_CNT, then fills the month, store and printer lists and arranges panels for
' the report. Preview and Print both check the store, copy its fields into the SYS_REPORT_JOKEN_
' globals and call PrintDataSyukei, and PrintDocument1 runs only when that returns True.
' BeginPrint shows the printer dialog for real prints, and PrintPage hands each page to the
' report's drawing routine.
Option Explicit On

Imports System.Data.Common
Imports System.Drawing.Printing

Partial Public Class frm20月間実績帳票
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to 1 while Load fills cmbYYMM1, so selecting index 0 does not run the cmbYYMM2 rebuild
    ''' in cmbYYMM1_SelectedIndexChanged; it is 0 at all other times.
    ''' </summary>
    Dim intSTART As Integer
    '----------------------------------------------------------------------
    ' FORM LOAD
    '----------------------------------------------------------------------
    Private Sub frm20月間実績帳票_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The previous form name is kept so ME_FormClosing can restore SYS_FORM_NAME when this
            ' form closes.
            SYS_FORM_NAME_SAV2 = SYS_FORM_NAME
            SYS_FORM_NAME = Me.Name

            Call TraceOut("■■" & SYS_REPORT_TITLE & "<開始>■■", 0)

            '----------------------------------------------------------------------
            ' 画面項目配置
            '----------------------------------------------------------------------
            lblTITLE.Text = SYS_REPORT_TITLE
            lblERRMSG.Text = ""
            '----------------------------------------------------------------------
            ' 初期処理
            '----------------------------------------------------------------------
            Dim WK_SQL As String = ""

            ' Sales and purchase reports take months from D_URIF, and the receipt-based reports
            ' take them from d_rezept for the user's chain; both give distinct yyyyMM values,
            ' newest first.
            Select Case SYS_REPORT_TITLE
                Case "月間実績集計", "売上仕入月報", "仕入月報"
                    WK_SQL &= "SELECT Mid([D0010], 1, 6) As YM"
                    WK_SQL &= "  FROM D_URIF"
                    WK_SQL &= " Group By Mid([D0010], 1, 6)"
                    WK_SQL &= " Order By Mid([D0010], 1, 6) DESC"
                Case "日別調剤報酬", "保険種別別実績", "時間帯別実績", "年齢・性別実績"
                    WK_SQL &= "SELECT LEFT( d0060, 6 ) As YM"
                    WK_SQL &= "  FROM d_rezept"
                    WK_SQL &= " WHERE chain = " & M_ONPHRUSR.CHAIN
                    WK_SQL &= " Group By LEFT( d0060, 6 )"
                    WK_SQL &= " Order By LEFT( d0060, 6 ) DESC"
            End Select

            ' For a title that is in neither list, the SQL stays empty and the month combos keep
            ' their designer contents.
            If WK_SQL <> "" Then
                MySQL_MODE = "select"
                MySQL_SQL = WK_SQL
                My.Forms.frm09OnRegiDB.ShowDialog()

                Dim ym() As String
                ' Only records 1 through MySQL_CNT-2 are read as months, so the first and last
                ' entries of MySQL_REC are never used; with MySQL_CNT = 5, three months are stored
                ' and SYS_EIGYO_CNT becomes 3.
                For i As Integer = 1 To MySQL_CNT - 2
                    ym = Split(MySQL_REC(i), "<>")
                    ' The first field of a row such as "202403" becomes "2024年03月"; the fixed
                    ' width lets later code compare months as strings.
                    SYS_EIGYO_YM(i - 1) = Mid(ym(0), 1, 4) & "年" & Mid(ym(0), 5, 2) & "月"
                Next
                SYS_EIGYO_CNT = MySQL_CNT - 2

                intSTART = 1
                cmbYYMM1.Items.Clear()
                For i As Integer = 0 To SYS_EIGYO_CNT - 1
                    cmbYYMM1.Items.Add(SYS_EIGYO_YM(i))
                Next i
                If SYS_EIGYO_CNT = 0 Then
                    cmbYYMM1.SelectedIndex = -1
                Else
                    cmbYYMM1.SelectedIndex = 0
                End If

                ' After the flag is cleared, cmbYYMM2 holds only the newest month, so the default
                ' range is that single month until the user changes cmbYYMM1.
                intSTART = 0
                cmbYYMM2.Items.Clear()
                If SYS_EIGYO_CNT = 0 Then
                    cmbYYMM2.SelectedIndex = -1
                Else
                    cmbYYMM2.Items.Add(SYS_EIGYO_YM(0))
                    cmbYYMM2.SelectedIndex = 0
                End If
            End If

            picTENPO1_ON.Top = picTENPO1_OFF.Top
            picTENPO2_ON.Top = picTENPO2_OFF.Top
            picTENPO1_ON.Visible = True
            pnlTENPO.Visible = False

            '店舗選択データ作成
            cmbTENPO.Items.Clear()
            ' cmbTENPO items are added in the same order as M_TENP_TB, so a combo index can later
            ' be used directly as an index into M_TENP_TB.
            If M_TENP_GETALL(0) = True Then
                ReDim W_TENP_TB(M_TENP_CNT)
                For i As Integer = 0 To M_TENP_CNT - 1
                    ' Store number 0 shows the name alone; any other number is zero-padded to
                    ' three digits, so store 5 shows as "005 " followed by its name.
                    If M_TENP_TB(i).D0010 = 0 Then
                        cmbTENPO.Items.Add(M_TENP_TB(i).D0030)
                    Else
                        cmbTENPO.Items.Add(M_TENP_TB(i).D0010.ToString("D3") & " " & M_TENP_TB(i).D0030)
                    End If
                    W_TENP_TB(i) = M_TENP_TB(i)
                Next i
                W_TENP_CNT = M_TENP_CNT
            End If
            ' With an empty store list no store is selected, and the printer and panel setup
            ' below still runs.
            If cmbTENPO.Items.Count > 0 Then
                cmbTENPO.SelectedIndex = 0
            End If

            btnFOCUS.Top = 500

            '画面ＰＧＭ_INIT
            lblTITLE.Text = SYS_REPORT_TITLE
            lblERRMSG.Text = ""

            cmbPRINTER.Items.Clear()
            For Each printer As String In PrinterSettings.InstalledPrinters
                cmbPRINTER.Items.Add(printer)
            Next printer

            ' A saved output printer is shown in the combo when the user record has one; otherwise
            ' the combo text is left as it is.
            If M_ONPHRUSR.OUTPRT <> "" Then
                cmbPRINTER.Text = M_ONPHRUSR.OUTPRT
            End If

            ' The receipt-based reports hide the first period panel and move the second up into
            ' its place, while 調剤実績一覧 keeps pnlKIKAN1 and hides pnlKIKAN2; in both cases the store
            ' panel is shown.
            Select Case SYS_REPORT_TITLE
                Case "日別調剤報酬", "保険種別別実績", "時間帯別実績", "年齢・性別実績"
                    Panel8.Visible = False
                    Panel9.Visible = False
                    Panel10.Visible = False
                    pnlKIKAN1.Visible = False
                    pnlKIKAN2.Top = pnlKIKAN1.Top
                    pnlTENPO.Visible = True
                Case "調剤実績一覧"
                    Panel8.Visible = False
                    Panel9.Visible = False
                    Panel11.Visible = False
                    pnlKIKAN1.Visible = True
                    pnlKIKAN2.Visible = False
                    pnlTENPO.Visible = True

            End Select

        Catch ex As Exception
            Call ERROR_MESSAGE("frm20月間実績帳票", "frm20月間実績帳票_Load", ex.Message)
        End Try
    End Sub
    '----------------------------------------------------------------------
    ' FORM CLOSED
    '----------------------------------------------------------------------
    Private Sub ME_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Restores the form name saved on load, whichever way the form is closed.
        SYS_FORM_NAME = SYS_FORM_NAME_SAV2
    End Sub
    '----------------------------------------------------------------------
    ' 店舗一覧ON/OFF
    '----------------------------------------------------------------------
    Private Sub picTENPO1_OFF_Click(sender As Object, e As EventArgs) Handles picTENPO1_OFF.Click
        ' Exactly one of the two ON pictures is visible at a time, and pnlTENPO is shown only when
        ' the second is.
        picTENPO1_ON.Visible = True
        picTENPO2_ON.Visible = False
        pnlTENPO.Visible = False
    End Sub

    Private Sub picTENPO2_OFF_Click(sender As Object, e As EventArgs) Handles picTENPO2_OFF.Click
        picTENPO1_ON.Visible = False
        picTENPO2_ON.Visible = True
        pnlTENPO.Visible = True
    End Sub
    '----------------------------------------------------------------------
    ' 比較先の集計単位決め
    '----------------------------------------------------------------------
    Private Sub cmbYYMM1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbYYMM1.SelectedIndexChanged
        ' Rebuilds the end-month choices from the selected start month: ym is the start month plus
        ' 11 months, and the list, which runs newest first, adds each month earlier than ym until
        ' it reaches the start month. With a start of 2023年05月, ym is 2024年04月, so 2024年03月 down
        ' to 2023年05月 are offered, capping the range at 12 months.
        If intSTART <> 1 Then
            Dim ym As String = DateAdd(DateInterval.Month, 11, CDate(cmbYYMM1.Text & "1日")).ToString("yyyy年MM月")
            cmbYYMM2.Items.Clear()
            For i As Integer = 0 To SYS_EIGYO_CNT - 1
                If SYS_EIGYO_YM(i) < ym Then cmbYYMM2.Items.Add(SYS_EIGYO_YM(i))
                If cmbYYMM1.Text = SYS_EIGYO_YM(i) Then Exit For
            Next i
            ' The end month is reset to the start month, so each change of start month gives a
            ' one-month range by default.
            cmbYYMM2.Text = cmbYYMM1.Text
        End If
    End Sub
    '----------------------------------------------------------------------
    ' プレビュー印刷
    '----------------------------------------------------------------------
    Private Sub btnPREVIEW_Click(sender As Object, e As EventArgs) Handles btnPREVIEW.Click
        ' Pending UI messages are processed before the wait cursor is set; every exit path below
        ' restores the default cursor.
        My.Application.DoEvents()
        Cursor = Cursors.WaitCursor
        Try
            lblERRMSG.Text = ""

            ' A store must be selected because its index is used to read M_TENP_TB just below.
            If cmbTENPO.SelectedIndex < 0 Then
                lblERRMSG.Text = "店舗を選んでください"
                Cursor = Cursors.Default
                Exit Sub
            End If
            Call TraceOut("プレビュークリック", 0)

            SYS_REPORT_JOKEN_USERID = M_TENP_TB(cmbTENPO.SelectedIndex).D0040
            SYS_REPORT_JOKEN_TENBAN = M_TENP_TB(cmbTENPO.SelectedIndex).D0010
            SYS_REPORT_JOKEN_TENMEI = M_TENP_TB(cmbTENPO.SelectedIndex).D0020

            'データ移送処理
            If PrintDataSyukei(e) = False Then
                Cursor = Cursors.Default
                Exit Sub
            End If

            Dim rec As Rectangle = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea
            ' The zoom scales the page to the primary screen's working width against a base of
            ' 1600 pixels, so a 1920-pixel-wide area gives a zoom of 1.2.
            Dim zoom As Double = rec.Width / 1600
            With PrintPreviewDialog1
                .Document = PrintDocument1
                .Top = -1 '2018/04/07 @@ 追加
                .ShowIcon = True
                .UseAntiAlias = True
                .StartPosition = FormStartPosition.CenterParent '画面中央表示 2018/04/07 @@ 追加
                ' The preview window covers the whole working area of the primary screen.
                .SetBounds(0, 0, rec.Width, rec.Height)
                .PrintPreviewControl.Zoom = zoom
            End With
            'プレビュー画面を表示する
            PrintPreviewDialog1.ShowDialog(Me)

            Cursor = Cursors.Default

        Catch ex As Exception
            Cursor = Cursors.Default
            Call ERROR_MESSAGE("frm20月間実績帳票", "btnPREVIEW_Click", ex.Message)
        End Try
    End Sub
    '----------------------------------------------------------------------
    ' プリンタ印刷
    '----------------------------------------------------------------------
    Private Sub btnPRINT_Click(sender As Object, e As EventArgs) Handles btnPRINT.Click
        My.Application.DoEvents()
        Cursor = Cursors.WaitCursor
        Try
            lblERRMSG.Text = ""

            If cmbTENPO.SelectedIndex < 0 Then
                lblERRMSG.Text = "店舗を選んでください"
                Cursor = Cursors.Default
                Exit Sub
            End If
            Call TraceOut("印刷クリック", 0)

            SYS_REPORT_JOKEN_USERID = M_TENP_TB(cmbTENPO.SelectedIndex).D0040
            SYS_REPORT_JOKEN_TENBAN = M_TENP_TB(cmbTENPO.SelectedIndex).D0010
            SYS_REPORT_JOKEN_TENMEI = M_TENP_TB(cmbTENPO.SelectedIndex).D0020

            'データ移送処理
            If PrintDataSyukei(e) = False Then
                Cursor = Cursors.Default
                Exit Sub
            End If

            ' The printer chosen in the combo replaces the one PrintDataSyukei set from M_SYSF_TB,
            ' so it is the one actually used.
            PrintDocument1.PrinterSettings.PrinterName = cmbPRINTER.Text
            Dim p As System.Drawing.Printing.PaperKind = System.Drawing.Printing.PaperKind.A4
            Dim ps As System.Drawing.Printing.PaperSize
            Dim setp As Boolean = False
            ' A4 is searched among the printer's paper sizes; if no A4 entry exists, nothing is
            ' printed and a message is shown.
            For Each ps In PrintDocument1.PrinterSettings.PaperSizes
                If ps.Kind = p Then
                    PrintDocument1.DefaultPageSettings.PaperSize = ps
                    setp = True
                End If
            Next ps
            If setp = True Then
                ' StandardPrintController prints without the page progress dialog that
                ' PrintDocument shows by default.
                PrintDocument1.PrintController = New Printing.StandardPrintController
                PrintDocument1.Print()
            Else
                MessageBox.Show("指定の用紙サイズが設定できませんでした。")
            End If

            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            Call ERROR_MESSAGE("frm20月間実績帳票", "btnPRINT_Click", ex.Message)
        End Try
    End Sub
    '----------------------------------------------------------------------
    ' 終了
    '----------------------------------------------------------------------
    Private Sub btnCANCEL_Click(sender As Object, e As EventArgs) Handles btnCANCEL.Click
        Call TraceOut("印刷終了", 0)
        Me.Close()
    End Sub
    '----------------------------------------------------------------------
    ' データ移送処理
    '----------------------------------------------------------------------
    Private Function PrintDataSyukei(e As EventArgs) As Boolean
        ' The result stays False unless every step reaches the end; an aggregation error or an
        ' exception returns False, and the callers then stop.
        PrintDataSyukei = False
        Try

            '----------------------------------------------------------------------
            ' 印刷条件セット 
            '----------------------------------------------------------------------
            SYS_PRINT_TOP = 60
            SYS_PRINT_JYOKEN1 = ""          '年月度
            ' The condition line starts with SYS_PRINT_TENMEI and adds the period; the end month
            ' is appended only when it is later than the start month, which works as a string
            ' comparison because both use the fixed yyyy年MM月 form.
            SYS_PRINT_JYOKEN2 = SYS_PRINT_TENMEI '店名

            SYS_PRINT_JYOKEN2 &= "集計年月 : " & cmbYYMM1.Text
            If cmbYYMM1.Text < cmbYYMM2.Text Then
                SYS_PRINT_JYOKEN2 &= "～" & cmbYYMM2.Text
            End If

            Dim dt1 As DateTime
            Dim dt2 As DateTime
            Dim dt3 As DateTime
            '集計の開始日、終了日の設定
            If SYS_REPORT_TITLE <> "調剤実績一覧" Then
                dt1 = CDate(cmbYYMM1.Text & "1日")
                SYS_PRINT_SDATE = dt1.ToString("yyyyMMdd")
                ' The end date is the last day of the end month: first day, plus one month, minus
                ' one day, so 2024年02月 gives 20240229.
                dt2 = CDate(cmbYYMM2.Text & "1日")
                dt2 = DateAdd(DateInterval.Month, 1, dt2)
                dt3 = DateAdd(DateInterval.Day, -1, dt2)
                SYS_PRINT_EDATE = dt3.ToString("yyyyMMdd")
            End If

            PrintDocument1.PrinterSettings.PrinterName = M_SYSF_TB(71).PARA1

            ' Each report sets its page orientation and runs its aggregation, which returns
            ' nonzero on failure and leaves the reason in SYS_PRINT_ERROR. 日別調剤報酬 passes only the
            ' start month, and the other receipt-based reports pass both month texts.
            Select Case SYS_REPORT_TITLE
                Case "月間実績集計"
                    PrintDocument1.DefaultPageSettings.Landscape = False
                    '----------------------------------------------------------------------
                    ' 月間実績集計
                    '----------------------------------------------------------------------
                    If 月次実績_集計(SYS_PRINT_SDATE, SYS_PRINT_EDATE) <> 0 Then
                        lblERRMSG.Text = SYS_PRINT_ERROR
                        Exit Function
                    End If

                Case "売上仕入月報"
                    PrintDocument1.DefaultPageSettings.Landscape = True

                    '----------------------------------------------------------------------
                    ' 売上・仕入月報集計
                    '----------------------------------------------------------------------
                    If 売上仕入月報_集計(SYS_PRINT_SDATE, SYS_PRINT_EDATE) <> 0 Then
                        lblERRMSG.Text = SYS_PRINT_ERROR
                        Exit Function
                    End If

                Case "仕入月報"
                    PrintDocument1.DefaultPageSettings.Landscape = True

                    '----------------------------------------------------------------------
                    ' 仕入月報集計
                    '----------------------------------------------------------------------
                    If 仕入月報_集計(SYS_PRINT_SDATE, SYS_PRINT_EDATE) <> 0 Then
                        lblERRMSG.Text = SYS_PRINT_ERROR
                        Exit Function
                    End If

                Case "日別調剤報酬"
                    PrintDocument1.DefaultPageSettings.Landscape = True

                    '----------------------------------------------------------------------
                    ' レジ集計データ集計（時系列）
                    '----------------------------------------------------------------------
                    If 日別調剤報酬実績_集計(cmbYYMM1.Text) <> 0 Then
                        lblERRMSG.Text = SYS_PRINT_ERROR
                        Exit Function
                    End If

                Case "保険種別別実績"
                    PrintDocument1.DefaultPageSettings.Landscape = True

                    '----------------------------------------------------------------------
                    ' 保険種別ごとの実績集計（時系列）
                    '----------------------------------------------------------------------
                    If 保険種別別実績_集計(cmbYYMM1.Text, cmbYYMM2.Text) <> 0 Then
                        lblERRMSG.Text = SYS_PRINT_ERROR
                        Exit Function
                    End If

                Case "時間帯別実績"
                    PrintDocument1.DefaultPageSettings.Landscape = True

                    If 時間帯別実績_集計(cmbYYMM1.Text, cmbYYMM2.Text) <> 0 Then
                        lblERRMSG.Text = SYS_PRINT_ERROR
                        Exit Function
                    End If

                Case "年齢・性別実績"
                    PrintDocument1.DefaultPageSettings.Landscape = True

                    If 年齢別性別受付状況_集計(cmbYYMM1.Text, cmbYYMM2.Text) <> 0 Then
                        lblERRMSG.Text = SYS_PRINT_ERROR
                        Exit Function
                    End If
                Case "調剤実績一覧"
                    PrintDocument1.DefaultPageSettings.Landscape = True

                    If 調剤実績一覧_集計(dtpDATE1.Value.ToString("yyyyMMdd")) <> 0 Then
                        lblERRMSG.Text = SYS_PRINT_ERROR
                        Exit Function
                    End If

            End Select

            ' Reached only when the selected aggregation succeeded, or when the title matched no
            ' case.
            PrintDataSyukei = True

        Catch ex As Exception
            Call ERROR_MESSAGE("frm20月間実績帳票", "PrintDataSyukei", ex.Message)
        End Try
    End Function
    '----------------------------------------------------------------------
    ' 印刷モード SET
    '----------------------------------------------------------------------
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        '----------------------------------------------------------------------
        ' 印刷準備イベント処理
        '----------------------------------------------------------------------
        Try
            ' The printer dialog appears only for real printing; in preview the page counters and
            ' orientation are left as they are.
            If Not PrintDocument1.PrintController.IsPreview Then
                '印刷ダイアログボックスの実行
                Call TraceOut("プリンタダイアログを表示", 0)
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
                ' Choosing anything but OK cancels the print job through e.Cancel.
                If Me.PrintDialog1.ShowDialog(Me) <> DialogResult.OK Then
                    e.Cancel = True
                End If
                ' The page number and print count are reset for each real print job, before the
                ' PrintPage handler runs.
                m_Page = 1
                m_PrintCount = 0
                ' Orientation is set again here, portrait only for 月間実績集計, because the dialog can
                ' replace the printer settings.
                Select Case SYS_REPORT_TITLE
                    Case "月間実績集計"
                        PrintDocument1.DefaultPageSettings.Landscape = False
                    Case Else
                        PrintDocument1.DefaultPageSettings.Landscape = True
                End Select

                Me.Refresh()
            End If
        Catch ex As Exception
        End Try
    End Sub
    '----------------------------------------------------------------------
    ' 印刷実行処理 2016.08.27
    '----------------------------------------------------------------------
    Private Sub PrintDocument1_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' On a real printer the units become points scaled by 0.72, so one drawing unit is one
        ' hundredth of an inch, the same as the preview's default units; the report routines can
        ' therefore use the same coordinates for both.
        If Not PrintDocument1.PrintController.IsPreview Then
            e.Graphics.PageUnit = GraphicsUnit.Point
            e.Graphics.ScaleTransform(0.72F, 0.72F)
        End If
        ' Each title has its own drawing routine, except 日別調剤報酬 and 保険種別別実績, which share
        ' 調剤報酬レポート_印刷; an unknown title draws nothing on the page.
        Select Case SYS_REPORT_TITLE
            Case "仕入月報"
                Call 仕入月報_印刷(e)
            Case "月間実績集計"     '2016.08.27
                Call 月次実績集計_印刷(e)
            Case "売上仕入月報"    '2016.08.27
                Call 売上仕入月報_印刷(e)
            Case "日別調剤報酬", "保険種別別実績"
                Call 調剤報酬レポート_印刷(e)
            Case "時間帯別実績"
                Call 時間帯別受付状況_印刷(e)
            Case "年齢・性別実績"
                Call 年齢別性別受付状況_印刷(e)
            Case "調剤実績一覧"
                Call 調剤実績一覧_印刷(e)
        End Select
    End Sub

End Class
