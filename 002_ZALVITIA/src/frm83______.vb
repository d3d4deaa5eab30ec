''' <summary>
''' Prints login barcode stickers for the staff in M_TANT_TB on A4 sheets. Load fills SEAL_CODE and
''' SEAL_NAME only when frm83バーコードシール_KUBUN is "ログイン" and works out the page count; for any other
''' value SEAL_CNT stays 0 and both buttons only show an error. Print and preview each set the
''' printer and A4 paper through SET_PAPER_SIZE. PrintDocument1 then raises BeginPrint, which asks
''' for a printer only on a real print and resets the page counter, and then PrintPage once per
''' sheet. The form closes after either run.
''' </summary>
Public Class frm83バーコードシール

    ' One A4 sheet holds SHEET_RETSU x SHEET_GYO stickers (3 x 8 = 24), each SHEET_W x SHEET_H in
    ' 1/100 inch, from the top-left corner of the sheet.
    Const SHEET_RETSU As Integer = 3
    Const SHEET_GYO As Integer = 8
    ''' <summary>
    ''' The stickers span 3 x 275 = 825 across and 8 x 146 = 1168 down, in 1/100 inch, so a sheet
    ''' takes 8.25 x 11.68 inches of the portrait page.
    ''' </summary>
    Const SHEET_W As Integer = 275
    Const SHEET_H As Integer = 146

    ''' <summary>
    ''' m_NowPage counts the sheets drawn in the current run and must be 0 before it starts;
    ''' m_MaxPage is set once in Load.
    ''' </summary>
    Private m_NowPage As Integer = 0
    Private m_MaxPage As Integer = 0

    ' The stickers to print: barcode and the name under it.
    Private SEAL_CODE() As String
    Private SEAL_NAME() As String
    Private SEAL_CNT As Integer = 0

    Private Sub frm83BARCODE_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        btnFOCUS.Top = 500     '隠しボタンを画面外

        Select Case frm83バーコードシール_KUBUN
            Case "ログイン"      '担当者ログイン用
                lblTITLE.Text = "ログイン バーコードシール印刷"

                ' ReDim takes an upper bound, so each array has M_TANT_CNT + 1 slots; only the
                ' first SEAL_CNT are filled.
                ReDim SEAL_CODE(M_TANT_CNT)
                ReDim SEAL_NAME(M_TANT_CNT)
                SEAL_CNT = 0
                For i As Integer = 0 To M_TANT_CNT - 1
                    If M_TANT_TB(i).D0010 <> 999 Then       'ヒストリー管理する為コード999は印刷しない
                        SEAL_CODE(SEAL_CNT) = LOGIN_BARCODE(M_TANT_TB(i).D0010)
                        SEAL_NAME(SEAL_CNT) = CStr(M_TANT_TB(i).D0010) & "  " & M_TANT_TB(i).D0020
                        SEAL_CNT += 1
                    End If
                Next i
        End Select

        ' Whole sheets needed: 25 stickers give Ceiling(25 / 24) = 2 pages, 24 give 1, none give
        ' 0.
        m_MaxPage = Math.Ceiling(SEAL_CNT / (SHEET_RETSU * SHEET_GYO))
        lblKENSU.Text = SEAL_CNT & " 枚  (" & m_MaxPage & " ページ)"

        JAN_BARCODE_SETUP()

    End Sub

    ''' <summary>
    ''' The login barcode of a staff code: the staff prefix of M_SYSF row 132 PARA2 (the one
    ''' M_TANT_GETBAR checks), the code padded with zeros to 12 digits, and the JAN check digit.
    ''' </summary>
    Private Function LOGIN_BARCODE(intCODE As Integer) As String
        Dim strCODE As String = M_SYSF_TB(132).PARA2
        ' With a two-character prefix the code takes 10 digits: code 7 becomes the prefix and
        ' "0000000007", twelve characters, and the check digit makes thirteen.
        strCODE = strCODE & Strings.Right("000000000000" & CStr(intCODE), 12 - Len(strCODE))
        Return strCODE & CALC_CHECK_DIGIT(strCODE)
    End Function

    Private Sub frm83BARCODE_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown

        Select Case e.KeyData
            Case Keys.Escape      '戻る
                btnCANCEL_Click(sender, e)
            Case Keys.F4     '印刷開始
                btnPRINT_Click(sender, e)
            Case Keys.F5     'プレビュー
                btnPREVIEW_Click(sender, e)
        End Select

    End Sub

    Private Sub btnCANCEL_Click(sender As Object, e As EventArgs) Handles btnCANCEL.Click

        Me.Close()

    End Sub

    Private Sub btnPRINT_Click(sender As Object, e As EventArgs) Handles btnPRINT.Click

        btnFOCUS.Focus()

        Try
            If SEAL_CNT = 0 Then
                DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "印刷する担当者がありません。", True)
                Exit Sub
            End If

            lblERRMSG.Text = "印刷中"
            My.Application.DoEvents()

            Me.Cursor = Cursors.WaitCursor

            ' The printer name comes from M_SYSF_TB(71).PARA1; if it or its A4 paper can't be set,
            ' the form stays open with the default cursor.
            If SET_PAPER_SIZE(M_SYSF_TB(71).PARA1) = False Then
                Me.Cursor = Cursors.Default
                MessageBox.Show("指定の用紙サイズが設定できませんでした。")
                Exit Sub
            End If

            Me.PrintDocument1.PrintController = New Printing.StandardPrintController
            Me.PrintDocument1.Print()

            Me.Cursor = Cursors.Default
            Me.Close()
        Catch ex As Exception
            Call ERROR_MESSAGE(Me.Name, "btnPRINT_Click", ex.Message)
        End Try

    End Sub

    Private Sub btnPREVIEW_Click(sender As Object, e As EventArgs) Handles btnPREVIEW.Click

        btnFOCUS.Focus()

        Try
            If SEAL_CNT = 0 Then
                DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "印刷する担当者がありません。", True)
                Exit Sub
            End If

            lblERRMSG.Text = "プレビュー中"
            My.Application.DoEvents()

            Me.Cursor = Cursors.WaitCursor
            m_NowPage = 0

            If SET_PAPER_SIZE(M_SYSF_TB(71).PARA1) = False Then
                Me.Cursor = Cursors.Default
                MessageBox.Show("指定の用紙サイズが設定できませんでした。")
                Exit Sub
            End If
            With PrintPreviewDialog1
                .Document = PrintDocument1
                .UseAntiAlias = True
                .StartPosition = FormStartPosition.CenterParent
                .SetBounds(0, 0, 1366, 768)
                .PrintPreviewControl.Zoom = 1.0
            End With
            PrintPreviewDialog1.ShowDialog(CType(Me, IWin32Window))

            lblERRMSG.Text = ""
            Me.Cursor = Cursors.Default

            Me.Close()
        Catch ex As Exception
            Call ERROR_MESSAGE(Me.Name, "btnPREVIEW_Click", ex.Message)
        End Try

    End Sub

    Private Sub PrintDocument1_BeginPrint(sender As Object, e As Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint

        Try
            ' Only a real print asks for the printer; the preview's controller reports IsPreview
            ' and skips the dialog. Sharing PrinterSettings makes the chosen printer the one
            ' PrintDocument1 uses, and e.Cancel stops the job before any page.
            If Not PrintDocument1.PrintController.IsPreview Then
                With PrintDialog1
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
                    e.Cancel = True '印刷処理をキャンセル
                End If
            End If
            ' Reset on every run so a print started from the preview window begins again at sheet
            ' 1.
            m_NowPage = 0
        Catch ex As Exception
            Call ERROR_MESSAGE("", "", ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' One sheet per page: stickers fill the rows left to right, top to bottom; each shows the
    ''' barcode with its digits and the code and name under it.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' On a printer, points scaled by 0.72 make one drawing unit 1/100 inch (72 points per inch
        ' x 0.01), the unit the sticker layout is measured in; preview keeps its default unit.
        If Not PrintDocument1.PrintController.IsPreview Then
            e.Graphics.PageUnit = GraphicsUnit.Point
            e.Graphics.ScaleTransform(0.72F, 0.72F)
        End If

        m_NowPage += 1

        Dim TOP As Integer = (m_NowPage - 1) * SHEET_RETSU * SHEET_GYO
        For i As Integer = 0 To SHEET_RETSU * SHEET_GYO - 1
            ' Stops on the last sheet once the stickers run out: with 25, sheet 2 draws only index
            ' 24.
            If TOP + i > SEAL_CNT - 1 Then Exit For
            Dim X As Integer = (i Mod SHEET_RETSU) * SHEET_W
            ' Sticker i fills the rows left to right: i = 4 is column 1, row 1, at X = 275, Y =
            ' 146.
            Dim Y As Integer = (i \ SHEET_RETSU) * SHEET_H
            JAN_BARCODE_SAKUSEI(e, SEAL_CODE(TOP + i), X + 90, Y + 35, 40, 1)
            e.Graphics.DrawString(SEAL_NAME(TOP + i), F(9), Brushes.Black, X + 40, Y + 95)
        Next

        e.HasMorePages = (m_NowPage < m_MaxPage)

    End Sub

    Private Function SET_PAPER_SIZE(ByVal strPrinterName As String) As Boolean
        Dim wStatus As Boolean = False

        Try
            Me.PrintDocument1.PrinterSettings.PrinterName = strPrinterName
            Me.PrintDocument1.DefaultPageSettings.Landscape = False

            ' If the printer lists several A4 sizes, the last one wins; a printer without A4 gives
            ' False, and an exception leaves the result as it stood when it was thrown.
            For Each ps As System.Drawing.Printing.PaperSize In Me.PrintDocument1.PrinterSettings.PaperSizes
                If ps.Kind = Drawing.Printing.PaperKind.A4 Then
                    Me.PrintDocument1.DefaultPageSettings.PaperSize = ps
                    wStatus = True
                End If
            Next
        Catch ex As Exception

        End Try

        Return wStatus

    End Function

End Class
