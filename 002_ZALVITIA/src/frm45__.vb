' Builds a per-store daily or monthly report from D_NIPO records and shows it in the lvwNIPOU list
' view, while filling a parallel print table (SYS_PRINT_GYOTB with row codes in SYS_PRINT_SEIGYO)
' that a print form later reads. Load fills the store combo and the print column layout. Choosing
' a store asks frm09OnRegiDB for the newest report date, sets the range SYS_NDATE1 to SYS_NDATE2
' and calls GAMEN_HYOUJI, which calls NIPPOU_DATA_SAKUSEI to load D_NIPO_TB and then lays out
' title, detail, subtotal and blank rows. The date button, the month combo and the daily/monthly
' radio change only the range and redisplay. Data moves between forms through shared SYS_ and
' MySQL_ globals, and intSTART stops handlers from reacting to changes the code makes itself.
Option Explicit On

Public Class frm45日報
    ''' <summary>
    ''' Re-entry guard for the event handlers: while it is 1 they return at once. It starts at 1 so
    ''' that events raised during Load are ignored, and Load sets it to 0 only at the end.
    ''' </summary>
    Dim intSTART As Integer = 1
    ''' <summary>
    ''' Set to 1 once the class 1 title row has been written in the current display pass, so that
    ''' title appears only once. GAMEN_HYOUJI resets it to 0 at the start of each pass.
    ''' </summary>
    Dim intGENKIN_TITLE As Integer = 0
    ''' <summary>
    ''' Same once-per-pass flag as intGENKIN_TITLE, but for the class 50 title row.
    ''' </summary>
    Dim intSHIIRE_TITLE As Integer = 0
    '*****************************************************************************************************
    '   処理内容：初期処理
    '   関数名　：frm10NIPPO_Load
    '   引数　　：sender As System.Object　　...(I/-) 呼び出し元
    '　　　　　：e As System.EventArgs　　　...(-/O) イベント引数
    '*****************************************************************************************************
    Private Sub frm10NIPPO_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' Keeps the caller's form name so ME_FormClosing can put it back when this form
            ' closes.
            SYS_FORM_NAME_SAV2 = SYS_FORM_NAME
            SYS_FORM_NAME = Me.Name

            ' Moves the focus-holder button to Top 2000 and gives it focus, so no input control
            ' starts with focus. btnPRINT_Click gives it focus again for the same reason.
            btnFOCUS.Top = 2000
            btnFOCUS.Focus()

            lblERRMSG.Text = ""

            TraceOut("■■■■■　日次報告データ作成　開始　■■■■■", 0)

            '店舗マスタ読込
            cmbTENPO.Items.Clear()

            ' M_TENP_GETALL fills M_TENP_TB and M_TENP_CNT. Each combo index equals the M_TENP_TB
            ' index, and the other handlers rely on this when they read
            ' M_TENP_TB(cmbTENPO.SelectedIndex). If the load fails, the combo stays empty.
            If M_TENP_GETALL(0) = True Then
                For W_TENP_CNT As Integer = 0 To M_TENP_CNT - 1
                    cmbTENPO.Items.Add(M_TENP_TB(W_TENP_CNT).D0010 & " " & M_TENP_TB(W_TENP_CNT).D0020)
                Next W_TENP_CNT
            End If
            ' Starts with no store chosen. btnHENKOU_Click tests for -1 and refuses to run until a
            ' store is picked.
            cmbTENPO.SelectedIndex = -1

            lblDATE.Text = ""
            SYS_CALEN_DATE = ""

            ' The month combo sits just under the date label's position and starts hidden.
            ' radNIKKEI_CheckedChanged shows one or the other depending on daily or monthly mode.
            cmbNENGETSU.Top = lblDATE.Top + 1
            cmbNENGETSU.Visible = False

            lblERRMSG.Text = "店舗を選んでください。"

            ' Page and column settings for the print form. SYS_PRINT_KOUSU is 6, so the ReDim that
            ' follows gives column indices 0 to 6, and only 0 to 5 are defined here.
            SYS_PRINT_HEADER = 0
            SYS_PRINT_KOUSU = 6
            SYS_PRINT_GYOHABA = 0
            SYS_PRINT_GYOMAX = 68
            ReDim SYS_PRINT_KOUTB(SYS_PRINT_KOUSU)

            ' Sized for 201 rows at first. GAMEN_HYOUJI reallocates both arrays to 2001 rows on
            ' every display.
            ReDim SYS_PRINT_GYOTB(200, SYS_PRINT_KOUSU)
            ReDim SYS_PRINT_SEIGYO(200)

            ' KTYPE 1 is set only on the amount and tax columns; the text columns use 0. Column 2
            ' has no heading, and the detail rows in GAMEN_HYOUJI leave it unset.
            SYS_PRINT_KOUTB(0).KNAME = "区分" : SYS_PRINT_KOUTB(0).KSIZE = 80 : SYS_PRINT_KOUTB(0).KTYPE = 0
            SYS_PRINT_KOUTB(1).KNAME = "項目" : SYS_PRINT_KOUTB(1).KSIZE = 100 : SYS_PRINT_KOUTB(1).KTYPE = 0
            SYS_PRINT_KOUTB(2).KNAME = "" : SYS_PRINT_KOUTB(2).KSIZE = 80 : SYS_PRINT_KOUTB(2).KTYPE = 0
            SYS_PRINT_KOUTB(3).KNAME = "金額" : SYS_PRINT_KOUTB(3).KSIZE = 60 : SYS_PRINT_KOUTB(3).KTYPE = 1
            SYS_PRINT_KOUTB(4).KNAME = "消費税" : SYS_PRINT_KOUTB(4).KSIZE = 50 : SYS_PRINT_KOUTB(4).KTYPE = 1
            SYS_PRINT_KOUTB(5).KNAME = "摘要" : SYS_PRINT_KOUTB(5).KSIZE = 300 : SYS_PRINT_KOUTB(5).KTYPE = 0

            ' Setup is done, so the guard is opened and the first store choice will run its query.
            intSTART = 0

        Catch ex As Exception
            ERROR_MESSAGE("", "frm10NIPPO_Load", ex.Message)
        End Try
    End Sub
    '*****************************************************************************************************
    '   処理内容：隠し「戻る」Formの終了
    '   関数名　：20XX年XX月XX日  ME_FormClosing
    '   引数　　：sender　　...(I/-) イベント発生オブジェクト
    '　　　　　：e　　...(-/O) フォームを閉じた場合情報格納
    '*****************************************************************************************************
    ''' <summary>
    ''' 隠し「戻る」Formの終了
    ''' 　「終了」時にMainFormへ戻る
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub ME_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        SYS_FORM_NAME = SYS_FORM_NAME_SAV2
    End Sub
    '***********************************************************************************************
    '   処理名　：店舗コンボイベント
    '   関数名　：
    '   機能　　：
    '   引数　　：なし
    '   戻り値　：なし
    '***********************************************************************************************
    ''' <summary>
    ''' 店舗コンボイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub cmbTENPO_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTENPO.SelectedIndexChanged
        Dim W_MySQL As String

        ' Sets the guard again right away so that checking radNIKKEI and hiding the month combo do
        ' not run their handlers and redisplay before the new store's dates are known.
        If intSTART = 1 Then Exit Sub
        intSTART = 1
        radNIKKEI.Checked = True
        lblDATE.Visible = True
        cmbNENGETSU.Visible = False

        ' D0040 holds the store's user id. Values from 10001 to 19999 have 10000 taken off (10025
        ' becomes 25), while 10000 and 20000 themselves stay as they are. NIPPOU_DATA_SAKUSEI and
        ' the query further down apply the same mapping.
        Dim W_USER As Integer = M_TENP_TB(cmbTENPO.SelectedIndex).D0040
        If W_USER > 10000 And W_USER < 20000 Then
            W_USER = W_USER - 10000
        End If
        ' frm48日報_カレンダ marks the days of this user id.
        SYS_USERID = W_USER
        ' Gets the newest D0010 date string stored for this chain and user id. The values are
        ' joined straight into the SQL text.
        W_MySQL = "SELECT MAX(D0010) FROM D_NIPO" &
                    " WHERE chain  = " & SYS_CHAIN_CODE _
                    & "   %a% userid = " & W_USER

        ' frm09OnRegiDB runs the statement in MySQL_SQL as a modal dialog. It returns its records
        ' in MySQL_REC: data rows sit from index 1 to MySQL_CNT-2, fields are split by "<>", and
        ' the last entry is the status compared with MySQL_OK.
        MySQL_MODE = "select"
        MySQL_SQL = W_MySQL
        frm09OnRegiDB.ShowDialog()

        lblERRMSG.Text = ""
        SYS_CALEN_DATE = ""

        If MySQL_REC(MySQL_CNT - 1) = MySQL_OK Then
            ' MySQL_CNT greater than 2 means at least one data row exists before the status entry.
            ' The first field of that row is the newest date, and it may be empty when the store
            ' has no data.
            If MySQL_CNT > 2 Then SYS_CALEN_DATE = Split(MySQL_REC(1), "<>")(0)
            ' No date was found, so the list, the count and the print state are cleared and
            ' printing is disabled.
            If SYS_CALEN_DATE = "" Then
                lblDATE.Text = ""
                lvwNIPOU.Items.Clear()
                D_NIPO_COUNT = 0
                btnPRINT.Enabled = False
                SYS_PRINT_JOKEN = ""
            Else
                ' Start and end dates are set equal, which is what makes NIPPOU_DATA_SAKUSEI query
                ' a single day.
                SYS_NDATE1 = SYS_CALEN_DATE
                SYS_NDATE2 = SYS_CALEN_DATE
                ' A yyyyMMdd string is cut into year, month and day to form YYYY/MM/DD.
                ' btnHENKOU_Click and radNIKKEI_CheckedChanged later parse this text again.
                lblDATE.Text = Mid(SYS_CALEN_DATE, 1, 4) & "/" & Mid(SYS_CALEN_DATE, 5, 2) & "/" & Mid(SYS_CALEN_DATE, 7, 2)

                W_USER = M_TENP_TB(cmbTENPO.SelectedIndex).D0040
                If W_USER > 10000 And W_USER < 20000 Then
                    W_USER = W_USER - 10000
                End If
                ' Lists each year and month that has data, newest first. Because of this order,
                ' index 0 of cmbNENGETSU is always the latest month.
                W_MySQL = "SELECT SUBSTRING(D0010,1,6) AS YM FROM D_NIPO" &
                    " WHERE chain  = " & SYS_CHAIN_CODE _
                    & "   %a% userid = " & W_USER _
                        & " GROUP BY SUBSTRING(D0010,1,6) ORDER BY SUBSTRING(D0010,1,6) DESC"
                'Group By 日付を取得(’YYYYYMMDD')の先頭6桁(YYYYMM)

                MySQL_MODE = "select"
                MySQL_SQL = W_MySQL
                frm09OnRegiDB.ShowDialog()

                ' Items are written as "YYYY年MM月". With 年 as a single character, the month is at
                ' positions 6 to 7, and the other handlers read it from there.
                cmbNENGETSU.Items.Clear()
                If MySQL_REC(MySQL_CNT - 1) = MySQL_OK Then
                    For W_CNT As Integer = 1 To MySQL_CNT - 2
                        Dim W_BSNDATE As String
                        W_BSNDATE = Split(MySQL_REC(W_CNT), "<>")(0)
                        cmbNENGETSU.Items.Add(Mid(W_BSNDATE, 1, 4) & "年" & Mid(W_BSNDATE, 5, 2) & "月")
                    Next W_CNT
                End If

                '印刷条件
                SYS_PRINT_JOKEN = "店舗：" & cmbTENPO.Text & "　　　営業日：" & lblDATE.Text

                '画面表示処理
                GAMEN_HYOUJI()

            End If
        Else
            ' The status entry was not MySQL_OK, so only a message is shown and the list keeps its
            ' old contents.
            lblERRMSG.Text = "表示するデータがありません。"
        End If

        ' Opens the guard again so the user's later radio and month choices are handled.
        intSTART = 0
    End Sub
    '***********************************************************************************************
    '   処理名　：日付変更ボタンのクリックイベント
    '   関数名　：
    '   機能　　：
    '   引数　　：なし
    '   戻り値　：なし
    '***********************************************************************************************
    ''' <summary>
    ''' 日付変更ボタンのクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub btnHENKOU_Click(sender As Object, e As EventArgs) Handles btnHENKOU.Click

        lblERRMSG.Text = ""
        ' A store must be chosen and a date must be shown before the calendar opens.
        If cmbTENPO.SelectedIndex = -1 Then
            lblERRMSG.Text = "店舗を選んでください。"
            Exit Sub
        End If
        If lblDATE.Text = "" Then
            lblERRMSG.Text = "表示するデータがありません。"
            Exit Sub
        End If

        'レイアウト初期設定
        SYS_CALENDAR_MSG = SYS_CALENDAR_MSG4
        SYS_CALENDAR_FROM = "20230101"
        SYS_CALENDAR_TO = SYS_EDATE

        ' The label's YYYY/MM/DD text is turned back into yyyyMMdd, so the calendar opens on the
        ' date now shown. The calendar returns its choice in this same variable.
        SYS_CALEN_DATE = CDate(lblDATE.Text).ToString("yyyyMMdd")
        SYS_BLACKBACK_FORM = "frm48日報_カレンダ"

        ' frm01BACKFORM opens modally and receives the form name just placed in
        ' SYS_BLACKBACK_FORM. The code waits here until the calendar is closed.
        Dim frm As New frm01BACKFORM
        frm.ShowDialog()

        '日付が変わった場合

        If SYS_CALEN_DATE <> "" Then

            ' An empty result means nothing was chosen. A date equal to the current start date
            ' causes no redisplay.
            If SYS_NDATE1 <> SYS_CALEN_DATE Then

                SYS_NDATE1 = SYS_CALEN_DATE
                SYS_NDATE2 = SYS_CALEN_DATE

                lblDATE.Text = Mid(SYS_CALEN_DATE, 1, 4) & "/" & Mid(SYS_CALEN_DATE, 5, 2) & "/" & Mid(SYS_CALEN_DATE, 7, 2)

                ' The radio is forced back to daily mode with the guard raised, so its handler
                ' does not run. That is why the title label and the combo visibility are set here
                ' by hand.
                intSTART = 1
                radNIKKEI.Checked = True
                lblSEL_TITLE.Text = "営業日"
                cmbNENGETSU.Visible = False
                intSTART = 0

                '画面表示処理
                GAMEN_HYOUJI()

                '印刷条件
                SYS_PRINT_JOKEN = "店舗：" & cmbTENPO.Text & "　　　営業日：" & lblDATE.Text
            End If
        End If

    End Sub
    '***********************************************************************************************
    '   処理名　：集計年月コンボボックス選択イベント
    '   関数名　：
    '   機能　　：
    '   引数　　：なし
    '   戻り値　：なし
    '***********************************************************************************************
    ''' <summary>
    ''' 集計年月コンボボックス選択イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub cmbNENGETSU_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbNENGETSU.SelectedIndexChanged

        ' The message is cleared before the guard check, so even changes the code makes itself
        ' clear it.
        lblERRMSG.Text = ""

        Try

            If intSTART = 1 Then Exit Sub

            ' "YYYY年MM月" becomes YYYYMM01: the year comes from positions 1 to 4 and the month from
            ' positions 6 to 7.
            SYS_NDATE1 = Mid(cmbNENGETSU.Text, 1, 4) & Mid(cmbNENGETSU.Text, 6, 2) & "01"
            ' The last day of the month is found by adding one month to day 01 and then taking
            ' away one day. For February in a leap year this gives day 29.
            SYS_NDATE2 = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, CDate(Mid(cmbNENGETSU.Text, 1, 4) & "/" & Mid(cmbNENGETSU.Text, 6, 2) & "/01"))).ToString("yyyyMMdd")
            '印刷条件
            SYS_PRINT_JOKEN = "集計年月：" & Mid(cmbNENGETSU.Text, 1, 4) & "年" & Mid(cmbNENGETSU.Text, 6, 2) & "月"
            '画面表示処理
            GAMEN_HYOUJI()

        Catch ex As Exception
            ERROR_MESSAGE(Me.Name, "cmbNENGETSU_SelectedIndexChanged", ex.Message)
        End Try

    End Sub
    '***********************************************************************************************
    '   処理名　：日計チェックラジオボタンのチェック変更イベント
    '   関数名　：
    '   機能　　：
    '   引数　　：なし
    '   戻り値　：なし
    '***********************************************************************************************
    ''' <summary>
    ''' 日計チェックラジオボタンのチェック変更イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub radNIKKEI_CheckedChanged(sender As Object, e As EventArgs) Handles radNIKKEI.CheckedChanged

        lblERRMSG.Text = ""

        Try

            ' Being a radio button, this handler runs both when radNIKKEI becomes checked and when
            ' it is cleared by choosing the monthly option, so both modes are handled here.
            If intSTART = 1 Then Exit Sub

            If radNIKKEI.Checked = True Then
                lblSEL_TITLE.Text = "営業日"
                ' Daily mode goes back to SYS_CALEN_DATE, which is the newest date or the date
                ' last picked in the calendar.
                SYS_NDATE1 = SYS_CALEN_DATE
                SYS_NDATE2 = SYS_CALEN_DATE
                cmbNENGETSU.Visible = False
                SYS_PRINT_JOKEN = "店舗：" & cmbTENPO.Text & "　　　営業日：" & lblDATE.Text
            Else
                lblSEL_TITLE.Text = "営業年月"
                cmbNENGETSU.Visible = True
                ' Selecting index 0 raises cmbNENGETSU_SelectedIndexChanged while intSTART is 0.
                ' That handler displays the newest month first, and then the steps that follow
                ' switch the range to the month of the date in lblDATE.
                cmbNENGETSU.SelectedIndex = 0
                ' Takes the year (positions 1 to 4) and month (positions 6 to 7) from the
                ' YYYY/MM/DD label to build day 01. The month end is found the same way as in
                ' cmbNENGETSU_SelectedIndexChanged.
                SYS_NDATE1 = Mid(lblDATE.Text, 1, 4) & Mid(lblDATE.Text, 6, 2) & "01"
                SYS_NDATE2 = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, CDate(Mid(lblDATE.Text, 1, 4) & "/" & Mid(lblDATE.Text, 6, 2) & "/01"))).ToString("yyyyMMdd")
                ' Puts the shown month text back in the combo in the same "YYYY年MM月" form as its
                ' items.
                cmbNENGETSU.Text = Mid(SYS_NDATE1, 1, 4) & "年" & Mid(SYS_NDATE1, 5, 2) & "月"
                SYS_PRINT_JOKEN = "集計年月：" & Mid(SYS_NDATE1, 1, 4) & "年" & Mid(SYS_NDATE1, 5, 2) & "月"
            End If

            intSTART = 0

            '画面表示処理
            GAMEN_HYOUJI()

        Catch ex As Exception
            ERROR_MESSAGE(Me.Name, "radNIKKEI_CheckedChanged", ex.Message)
        End Try

    End Sub
    '***********************************************************************************************
    '   処理名　：キー押下時 (プレビューキー) による系
    '   関数名　：frm41ARIDAKA_KeyDown
    '   機能　　：
    '   引数　　：
    '   戻り値　：
    '***********************************************************************************************
    ''' <summary>
    '''  キー押下時 (プレビューキー) による系
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub frm41ARIDAKA_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        ' Escape closes the form and F4 prints. KeyData includes modifier keys, so a combination
        ' such as Shift+F4 matches neither case.
        Select Case e.KeyData
            Case Keys.Escape
                Call btnCLOSE_Click(sender, e)
            Case Keys.F4
                Call btnPRINT_Click(sender, e)
            Case Else
        End Select
    End Sub
    '***********************************************************************************************
    '   処理名　：画面表示処理
    '   関数名　：
    '   機能　　：
    '   引数　　：なし
    '   戻り値　：なし
    '***********************************************************************************************
    ''' <summary>
    ''' 画面表示処理
    ''' </summary>
    Public Sub GAMEN_HYOUJI()
        ' Index of the row now being written. The list view and the print arrays share it, and
        ' each row added to lvwNIPOU must advance it by one, because styling finds the new row
        ' through lvwNIPOU.Items(W_GYO).
        Dim W_GYO As Integer

        Try

            lvwNIPOU.Items.Clear()
            lblERRMSG.Text = ""

            TraceOut("表示日付を変更　" & SYS_NDATE1 & "～" & SYS_NDATE2, 0)

            ' The progress panel is shown, and DoEvents lets it paint before the query blocks the
            ' screen.
            pnlSYUKEI.Visible = True
            Application.DoEvents()

            intGENKIN_TITLE = 0
            intSHIIRE_TITLE = 0

            '画面表示処理
            W_GYO = 0
            '日次報告データ作成
            '   --実行--
            If NIPPOU_DATA_SAKUSEI(SYS_NDATE1, SYS_NDATE2) = False Then
                SYS_PRINT_GYOSU = W_GYO
                D_NIPO_COUNT = 0
                btnPRINT.Enabled = False
                pnlSYUKEI.Visible = False
                Exit Sub
            End If

            pnlSYUKEI.Visible = False

            ' The query worked but found no rows. The list was already cleared above, so only the
            ' message is left.
            If D_NIPO_COUNT = 0 Then
                lblERRMSG.Text = "表示するデータがありません"
                btnPRINT.Enabled = False
                Exit Sub
            Else
                btnPRINT.Enabled = True
            End If


            ' Control-break keys for D0015, D0020 and D0025. They start at 0, so the first record
            ' always opens a group unless all three of its keys are 0.
            Dim W_KUBUN As Integer = 0
            Dim W_KUBUN2 As Integer = 0
            Dim W_USER As Integer = 0
            Dim W_NIPO_KUBUN_NAME As String = ""
            Dim W_SYUKEI_KUBUN_NAME As String = ""

            ' W_KUBUN_KEI and W_SYOHIKEI hold the last D0030 and D0080 values seen, so a repeated
            ' item name can be left blank on detail rows.
            Dim W_KUBUN_KEI As Integer = 0
            Dim W_SYOHIKEI As String = ""
            Dim W_SYOUSAI As String = ""

            Dim W_BUF_CON As Integer
            ' Running amount and tax totals of the current group, shown in its subtotal row and
            ' reset at each group break.
            Dim W_BUF_KKEI As Integer
            Dim W_BUF_SYOHIKEI As Integer
            Dim W_BUF_UKEKUBA As Integer

            W_BUF_CON = SYS_PRINT_GYOTB.Length

            ' Reallocated to 2001 rows without Preserve, so anything left from an earlier display
            ' or from Load is thrown away.
            ReDim SYS_PRINT_SEIGYO(2000)
            ReDim SYS_PRINT_GYOTB(2000, 6)

            For W_CNT As Short = 0 To D_NIPO_COUNT - 1
                Try
                    ' A group breaks when the class, the subclass or the user changes. The ORDER
                    ' BY in NIPPOU_DATA_SAKUSEI begins with these three columns, so each group is
                    ' contiguous.
                    If D_NIPO_TB(W_CNT).D0015 <> W_KUBUN Or
                            D_NIPO_TB(W_CNT).D0020 <> W_KUBUN2 Or
                            D_NIPO_TB(W_CNT).D0025 <> W_USER Then

                        ' The group being closed gets a subtotal row unless its class is 0 (no
                        ' group yet) or 9.
                        If W_KUBUN <> 0 And W_KUBUN <> 9 Then
                            ' The subtotal row puts its label in list column 2. Format "#,0" shows
                            ' zero as "0", but "#,#" shows zero as an empty string. For example,
                            ' 1234567 becomes "1,234,567", and a tax of 0 shows as blank.
                            lvwNIPOU.Items.Add(New ListViewItem({New String("".ToCharArray), New String("".ToCharArray), New String(("【" & W_SYUKEI_KUBUN_NAME & "　合計】").ToCharArray), New String(W_BUF_KKEI.ToString("#,0").ToCharArray), New String(W_BUF_SYOHIKEI.ToString("#,#").ToCharArray), New String("".ToCharArray), New String("".ToCharArray)}))

                            ' Row codes for the print table: "SL" marks subtotal rows, "H" marks
                            ' title, blank and group-first rows, and "" marks other detail rows.
                            SYS_PRINT_SEIGYO(W_GYO) = "SL"
                            SYS_PRINT_GYOTB(W_GYO, 0) = ""
                            ' In the print table the label goes in column 1, while the amounts
                            ' stay in columns 3 and 4 as on screen.
                            SYS_PRINT_GYOTB(W_GYO, 1) = "【" & W_SYUKEI_KUBUN_NAME & "　合計】"
                            SYS_PRINT_GYOTB(W_GYO, 2) = ""
                            SYS_PRINT_GYOTB(W_GYO, 3) = W_BUF_KKEI.ToString("#,0")
                            SYS_PRINT_GYOTB(W_GYO, 4) = W_BUF_SYOHIKEI.ToString("#,#")
                            SYS_PRINT_GYOTB(W_GYO, 5) = ""

                            ' Per-subitem colors take effect only when item-level styling is
                            ' turned off.
                            lvwNIPOU.Items(W_GYO).UseItemStyleForSubItems = False

                            For W_CNT2 As Integer = 2 To 5
                                lvwNIPOU.Items(W_GYO).SubItems(W_CNT2).ForeColor = Color.Black
                                lvwNIPOU.Items(W_GYO).SubItems(W_CNT2).BackColor = Color.LightSteelBlue
                            Next W_CNT2

                            '区分変更の場合
                            Select Case W_KUBUN
                                Case 1
                                    ' Class 3 adds its subtotal to W_BUF_UKEKUBA. Classes 1, 2 and
                                    ' 4 compute W_BUF_CON from that value. For example, with
                                    ' W_BUF_UKEKUBA 1000, amount 300 and tax 30, class 2 gives 670
                                    ' and class 1 gives 1330.
                                    W_BUF_CON = W_BUF_UKEKUBA + W_BUF_KKEI + W_BUF_SYOHIKEI
                                Case 2
                                    W_BUF_CON = W_BUF_UKEKUBA - W_BUF_KKEI - W_BUF_SYOHIKEI
                                Case 3
                                    W_BUF_UKEKUBA = W_BUF_UKEKUBA + W_BUF_KKEI + W_BUF_SYOHIKEI
                                Case 4
                                    W_BUF_CON = W_BUF_UKEKUBA - W_BUF_KKEI - W_BUF_SYOHIKEI
                            End Select
                            W_GYO += 1
                        End If
                        ' Totals are reset at every break, including after class 9 groups that get
                        ' no subtotal row.
                        W_BUF_KKEI = 0
                        W_BUF_SYOHIKEI = 0
                        '空行追加
                        If W_GYO > 0 Then
                            ' A blank separator row is added only when rows already exist, so the
                            ' list never begins with an empty line.
                            lvwNIPOU.Items.Add(New ListViewItem({New String("".ToCharArray)}))
                            SYS_PRINT_SEIGYO(W_GYO) = "H"
                            SYS_PRINT_GYOTB(W_GYO, 0) = ""
                            SYS_PRINT_GYOTB(W_GYO, 1) = ""
                            SYS_PRINT_GYOTB(W_GYO, 2) = ""
                            SYS_PRINT_GYOTB(W_GYO, 3) = ""
                            SYS_PRINT_GYOTB(W_GYO, 4) = ""
                            SYS_PRINT_GYOTB(W_GYO, 5) = ""
                            W_GYO += 1
                        End If
                        'タイトル行表示
                        If D_NIPO_TB(W_CNT).D0015 <> W_KUBUN Or
                                           D_NIPO_TB(W_CNT).D0020 <> W_KUBUN2 Then
                            ' GAMEN_TITLE_HYOUJI returns True only when it actually added a row,
                            ' and only then does the row index move on. Classes 1 and 50 get a
                            ' title once per pass, and classes other than 1, 9, 10 and 50 get
                            ' none.
                            If GAMEN_TITLE_HYOUJI(W_GYO, D_NIPO_TB(W_CNT).D0015, D_NIPO_TB(W_CNT).D0020, D_NIPO_TB(W_CNT).D0070) = True Then
                                W_KUBUN_KEI = 0
                                W_SYOHIKEI = ""
                                W_GYO += 1
                            End If
                        End If

                        ' The new group's keys and names are recorded. The class name goes only on
                        ' this first row, because the else branch below blanks it.
                        W_KUBUN = D_NIPO_TB(W_CNT).D0015
                        W_KUBUN2 = D_NIPO_TB(W_CNT).D0020
                        W_USER = D_NIPO_TB(W_CNT).D0025
                        W_KUBUN_KEI = D_NIPO_TB(W_CNT).D0030
                        W_SYUKEI_KUBUN_NAME = D_NIPO_TB(W_CNT).D0070
                        W_NIPO_KUBUN_NAME = D_NIPO_TB(W_CNT).D0070
                        W_SYOHIKEI = D_NIPO_TB(W_CNT).D0080
                        W_SYOUSAI = D_NIPO_TB(W_CNT).D0080

                    Else
                        ' Inside a group, an item name is shown when D0030 changes or when D0080
                        ' differs from the previous row. Otherwise it is blank, so D0080 values A,
                        ' A, B show as "A", "", "B".
                        W_NIPO_KUBUN_NAME = ""
                        If D_NIPO_TB(W_CNT).D0030 <> W_KUBUN_KEI Then
                            W_SYOHIKEI = D_NIPO_TB(W_CNT).D0080
                            W_SYOUSAI = D_NIPO_TB(W_CNT).D0080
                            W_KUBUN_KEI = D_NIPO_TB(W_CNT).D0030
                        Else
                            If W_SYOHIKEI <> D_NIPO_TB(W_CNT).D0080 Then
                                W_SYOHIKEI = D_NIPO_TB(W_CNT).D0080
                                W_SYOUSAI = D_NIPO_TB(W_CNT).D0080
                            Else
                                W_SYOUSAI = ""
                            End If
                        End If

                    End If

                    ' D0090 and D0095 are already sums from the query, and every detail row adds
                    ' them to the group totals.
                    W_BUF_KKEI += D_NIPO_TB(W_CNT).D0090
                    W_BUF_SYOHIKEI += D_NIPO_TB(W_CNT).D0095

                    ' Column 0 shows the record index, so the list view uses seven columns where
                    ' the print table uses only 0 to 5.
                    lvwNIPOU.Items.Add(New ListViewItem({New String(W_CNT.ToString.ToCharArray), New String(W_NIPO_KUBUN_NAME.ToCharArray), New String(W_SYOUSAI.ToCharArray), New String(D_NIPO_TB(W_CNT).D0090.ToString("#,0").ToCharArray), New String(D_NIPO_TB(W_CNT).D0095.ToString("#,#").ToCharArray), New String(D_NIPO_TB(W_CNT).D0150.ToCharArray), New String(D_NIPO_TB(W_CNT).D0170.ToCharArray)}))

                    ' A detail row that carries the class name is the first row of its group and
                    ' is marked as a heading for printing.
                    If W_NIPO_KUBUN_NAME <> "" Then
                        SYS_PRINT_SEIGYO(W_GYO) = "H"
                    Else
                        SYS_PRINT_SEIGYO(W_GYO) = ""
                    End If
                    SYS_PRINT_GYOTB(W_GYO, 0) = W_NIPO_KUBUN_NAME
                    SYS_PRINT_GYOTB(W_GYO, 1) = W_SYOUSAI
                    SYS_PRINT_GYOTB(W_GYO, 3) = D_NIPO_TB(W_CNT).D0090.ToString("#,0")
                    SYS_PRINT_GYOTB(W_GYO, 4) = D_NIPO_TB(W_CNT).D0095.ToString("#,#")
                    SYS_PRINT_GYOTB(W_GYO, 5) = D_NIPO_TB(W_CNT).D0150

                    lvwNIPOU.Items(W_GYO).UseItemStyleForSubItems = False

                    ' D0035 chooses the shading. A value of 1 shades columns 3 to 6, a value of 2
                    ' shades columns 2 to 6, and any other value gives a white background.
                    If D_NIPO_TB(W_CNT).D0035 = 1 Then
                        For W_CNT2 As Integer = 3 To 6
                            lvwNIPOU.Items(W_GYO).SubItems(W_CNT2).ForeColor = Color.Black
                            lvwNIPOU.Items(W_GYO).SubItems(W_CNT2).BackColor = Color.LightSteelBlue
                        Next W_CNT2
                    ElseIf D_NIPO_TB(W_CNT).D0035 = 2 Then
                        For W_CNT2 As Integer = 2 To 6
                            lvwNIPOU.Items(W_GYO).SubItems(W_CNT2).ForeColor = Color.Black
                            lvwNIPOU.Items(W_GYO).SubItems(W_CNT2).BackColor = Color.LightSteelBlue
                        Next W_CNT2
                    Else
                        For W_CNT2 As Integer = 2 To 6
                            lvwNIPOU.Items(W_GYO).SubItems(W_CNT2).ForeColor = Color.Black
                            lvwNIPOU.Items(W_GYO).SubItems(W_CNT2).BackColor = Color.White
                        Next W_CNT2
                    End If

                    '売掛の場合は、売掛に背景換えた場合
                    If D_NIPO_TB(W_CNT).D0020 = 9 AndAlso D_NIPO_TB(W_CNT).D0030 = "7" Then
                        For W_CNT2 As Integer = 2 To 4
                            lvwNIPOU.Items(W_GYO).SubItems(W_CNT2).BackColor = Color.LightPink
                        Next W_CNT2
                    End If
                    '摘要が入力されていない場合
                    If D_NIPO_TB(W_CNT).D0170 = "摘要を入力してください" Then
                        lvwNIPOU.Items(W_GYO).SubItems(5).ForeColor = Color.White
                        lvwNIPOU.Items(W_GYO).SubItems(5).BackColor = Color.Red
                    End If

                Catch ex As Exception
                    ' An error on one record is reported and the loop goes on. The row index still
                    ' moves forward for that record.
                    ERROR_MESSAGE("", "GAMEN_HYOUJI", ex.Message)
                End Try

                ' Each record uses one row index, whether or not a title, subtotal or blank row
                ' came before it.
                W_GYO += 1
            Next W_CNT
            ' Closes the last group with the same rule as at a break: classes 0 and 9 get no
            ' subtotal row.
            Select Case W_KUBUN
                Case 0
                Case 9
                Case Else
                    lvwNIPOU.Items.Add(New ListViewItem({New String("".ToCharArray), New String("".ToCharArray), New String(("【" & W_SYUKEI_KUBUN_NAME & "　合計】").ToCharArray), New String(W_BUF_KKEI.ToString("#,0").ToCharArray), New String(W_BUF_SYOHIKEI.ToString("#,#").ToCharArray), New String("".ToCharArray), New String("".ToCharArray)}))

                    SYS_PRINT_SEIGYO(W_GYO) = "SL"
                    SYS_PRINT_GYOTB(W_GYO, 0) = ""
                    SYS_PRINT_GYOTB(W_GYO, 1) = "【" & W_SYUKEI_KUBUN_NAME & "　合計】"
                    SYS_PRINT_GYOTB(W_GYO, 2) = ""
                    SYS_PRINT_GYOTB(W_GYO, 3) = W_BUF_KKEI.ToString("#,0")
                    SYS_PRINT_GYOTB(W_GYO, 4) = W_BUF_SYOHIKEI.ToString("#,#")
                    SYS_PRINT_GYOTB(W_GYO, 5) = ""

                    lvwNIPOU.Items(W_GYO).UseItemStyleForSubItems = False
                    For W_CNT2 As Integer = 2 To 5
                        lvwNIPOU.Items(W_GYO).SubItems(W_CNT2).ForeColor = Color.Black
                        lvwNIPOU.Items(W_GYO).SubItems(W_CNT2).BackColor = Color.LightSteelBlue
                    Next W_CNT2

                    W_GYO += 1
            End Select

            ' A blank row is always added at the end, so the final count includes it.
            lvwNIPOU.Items.Add(New ListViewItem({New String("".ToCharArray)}))
            SYS_PRINT_SEIGYO(W_GYO) = "H"
            SYS_PRINT_GYOTB(W_GYO, 0) = ""
            SYS_PRINT_GYOTB(W_GYO, 1) = ""
            SYS_PRINT_GYOTB(W_GYO, 2) = ""
            SYS_PRINT_GYOTB(W_GYO, 3) = ""
            SYS_PRINT_GYOTB(W_GYO, 4) = ""
            SYS_PRINT_GYOTB(W_GYO, 5) = ""
            W_GYO += 1

            '合計表示
            SYS_PRINT_GYOSU = W_GYO
            ' Hides the progress panel again on the normal path; the early exits hide it
            ' themselves.
            pnlSYUKEI.Visible = False

        Catch ex As Exception
            ERROR_MESSAGE("", "GAMEN_HYOUJI", ex.Message)
        End Try

    End Sub
    '*****************************************************************************************************
    '   処理内容：日次報告データ作成
    '   関数名　：20XX年XX月XX日  NIPPOU_DATA_SAKUSEI
    '   引数　　：W_NDATE1
    '　　　　　：W_NDATE2
    '*****************************************************************************************************
    ''' <summary>
    ''' 日次報告データ作成処理
    ''' </summary>
    ''' <param name="W_NDATE1"></param>
    ''' <param name="W_NDATE2"></param>
    ''' <returns></returns>
    Public Function NIPPOU_DATA_SAKUSEI(ByVal W_NDATE1 As String, ByVal W_NDATE2 As String) As Boolean
        ' The function stays False unless it reaches the end, so any exception leads to a False
        ' result.
        NIPPOU_DATA_SAKUSEI = False
        Try
            Dim W_MySQL As String = ""
            ' Amounts and taxes are summed, and every other selected column is grouped on. D0010,
            ' the date, is not grouped on, so in monthly mode the same item on different days
            ' becomes one row, for example 500 and 300 become 800.
            W_MySQL = W_MySQL & "SELECT D0015"
            W_MySQL = W_MySQL & "     , D0020"
            W_MySQL = W_MySQL & "     , D0025"
            W_MySQL = W_MySQL & "     , D0030"
            W_MySQL = W_MySQL & "     , D0035"
            W_MySQL = W_MySQL & "     , D0038"
            W_MySQL = W_MySQL & "     , D0040"
            W_MySQL = W_MySQL & "     , D0050"
            W_MySQL = W_MySQL & "     , D0060"
            W_MySQL = W_MySQL & "     , D0070"
            W_MySQL = W_MySQL & "     , D0080"
            W_MySQL = W_MySQL & "     , D0085"
            W_MySQL = W_MySQL & "     , SUM(D0090) AS S0090"
            W_MySQL = W_MySQL & "     , SUM(D0095) AS S0095"
            W_MySQL = W_MySQL & "     , D0100"
            W_MySQL = W_MySQL & "     , D0105"
            W_MySQL = W_MySQL & "     , D0110"
            W_MySQL = W_MySQL & "     , D0115"
            W_MySQL = W_MySQL & "     , D0120"
            W_MySQL = W_MySQL & "     , D0125"
            W_MySQL = W_MySQL & "     , D0130"
            W_MySQL = W_MySQL & "     , D0135"
            W_MySQL = W_MySQL & "     , D0140"
            W_MySQL = W_MySQL & "     , D0150"
            W_MySQL = W_MySQL & "     , D0160"
            W_MySQL = W_MySQL & "     , D0170"
            W_MySQL = W_MySQL & "     , D0180"
            W_MySQL = W_MySQL & "     , D0185"
            W_MySQL = W_MySQL & "     , D0190"
            W_MySQL = W_MySQL & "     , D0195"
            W_MySQL = W_MySQL & "  FROM D_NIPO"
            W_MySQL = W_MySQL & " WHERE chain  = " & SYS_CHAIN_CODE

            ' Same user-id mapping as in cmbTENPO_SelectedIndexChanged, so 10025 is queried as 25.
            Dim W_USER As Integer = M_TENP_TB(cmbTENPO.SelectedIndex).D0040
            If W_USER > 10000 And W_USER < 20000 Then
                W_USER = W_USER - 10000
            End If

            W_MySQL = W_MySQL & "   %a% userid = " & W_USER

            ' Equal dates give a single-day equality test. Otherwise an inclusive range is used,
            ' and because the dates are yyyyMMdd strings their text order matches date order.
            If W_NDATE1 = W_NDATE2 Then
                W_MySQL = W_MySQL & "   %a% D0010 =  '" & W_NDATE1 & "'"
            Else
                W_MySQL = W_MySQL & "   %a% D0010 >= '" & W_NDATE1 & "'"
                W_MySQL = W_MySQL & "   %a% D0010 <= '" & W_NDATE2 & "'"
            End If

            W_MySQL = W_MySQL & " GROUP BY D0015, D0020, D0025, D0030, D0035, D0038, D0040, D0050, D0060, D0070, D0080, D0085"
            W_MySQL = W_MySQL & "         ,D0100, D0105, D0110, D0115, D0120, D0125, D0130, D0135, D0140, D0150, D0160, D0170"
            W_MySQL = W_MySQL & "         ,D0180, D0185, D0190, D0195"

            ' The sort starts with the three control-break keys that GAMEN_HYOUJI groups on.
            W_MySQL = W_MySQL & " ORDER BY D0015, D0020, D0025, D0030, D0035, D0038, D0040, D0050"


            MySQL_MODE = "select"
            MySQL_SQL = W_MySQL
            frm09OnRegiDB.ShowDialog()

            Dim W_CNT As Integer = 0

            ' When the status is not OK, no rows are loaded and D_NIPO_COUNT becomes 0, yet the
            ' function still returns True. GAMEN_HYOUJI then shows its no-data message.
            If MySQL_REC(MySQL_CNT - 1) = MySQL_OK Then
                For I As Integer = 1 To MySQL_CNT - 2
                    ' Field positions follow the SELECT order, so indices 12 and 13 hold the two
                    ' sums.
                    Dim W_RECTB() As String = Split(MySQL_REC(I), "<>")
                    ' The array grows by one for each row and is never made smaller, so only
                    ' D_NIPO_COUNT tells how many entries belong to this query.
                    ReDim Preserve D_NIPO_TB(W_CNT)
                    ' If CInt cannot convert a field, an exception jumps to the handler. Then
                    ' D_NIPO_COUNT is not updated and the function returns False.
                    D_NIPO_TB(W_CNT).D0015 = CInt(W_RECTB(0))
                    D_NIPO_TB(W_CNT).D0020 = CInt(W_RECTB(1))
                    D_NIPO_TB(W_CNT).D0025 = CInt(W_RECTB(2))
                    D_NIPO_TB(W_CNT).D0030 = CInt(W_RECTB(3))
                    D_NIPO_TB(W_CNT).D0035 = CInt(W_RECTB(4))
                    D_NIPO_TB(W_CNT).D0038 = CInt(W_RECTB(5))
                    D_NIPO_TB(W_CNT).D0040 = CInt(W_RECTB(6))
                    D_NIPO_TB(W_CNT).D0050 = CInt(W_RECTB(7))
                    D_NIPO_TB(W_CNT).D0060 = CInt(W_RECTB(8))
                    D_NIPO_TB(W_CNT).D0070 = W_RECTB(9)
                    D_NIPO_TB(W_CNT).D0080 = W_RECTB(10)
                    D_NIPO_TB(W_CNT).D0085 = W_RECTB(11)
                    D_NIPO_TB(W_CNT).D0090 = CInt(W_RECTB(12))
                    D_NIPO_TB(W_CNT).D0095 = CInt(W_RECTB(13))
                    D_NIPO_TB(W_CNT).D0100 = W_RECTB(14)
                    D_NIPO_TB(W_CNT).D0105 = W_RECTB(15)
                    D_NIPO_TB(W_CNT).D0110 = W_RECTB(16)
                    D_NIPO_TB(W_CNT).D0115 = W_RECTB(17)
                    D_NIPO_TB(W_CNT).D0120 = W_RECTB(18)
                    D_NIPO_TB(W_CNT).D0125 = W_RECTB(19)
                    D_NIPO_TB(W_CNT).D0130 = W_RECTB(20)
                    D_NIPO_TB(W_CNT).D0135 = W_RECTB(21)
                    D_NIPO_TB(W_CNT).D0140 = W_RECTB(22)
                    D_NIPO_TB(W_CNT).D0150 = W_RECTB(23)
                    D_NIPO_TB(W_CNT).D0160 = W_RECTB(24)
                    D_NIPO_TB(W_CNT).D0170 = W_RECTB(25)
                    D_NIPO_TB(W_CNT).D0180 = W_RECTB(26)
                    D_NIPO_TB(W_CNT).D0185 = CInt(W_RECTB(27))
                    D_NIPO_TB(W_CNT).D0190 = W_RECTB(28)
                    D_NIPO_TB(W_CNT).D0195 = CInt(W_RECTB(29))

                    W_CNT = W_CNT + 1
                Next I
            End If
            D_NIPO_COUNT = W_CNT

            NIPPOU_DATA_SAKUSEI = True
        Catch ex As Exception
            ERROR_MESSAGE("", "NIPPOU_DATA_SAKUSEI", ex.Message)
        End Try
    End Function
    '*****************************************************************************************************
    '   処理内容：画面項目一覧タイトル制御
    '   関数名　：
    '   引数　　：m 
    '　　　　　：strKUBUN
    '　　　　　：strKUBUN2
    '　　　　　：strKUBUNNAME
    '*****************************************************************************************************
    ''' <summary>
    ''' 画面項目一覧タイトル制御
    ''' </summary>
    ''' <param name="m"></param>
    ''' <param name="strKUBUN"></param>
    ''' <param name="strKUBUN2"></param>
    ''' <param name="strKUBUNNAME"></param>
    Public Function GAMEN_TITLE_HYOUJI(ByVal m As Integer, ByVal strKUBUN As Integer, ByVal strKUBUN2 As Integer, ByVal strKUBUNNAME As String) As Boolean
        ' Adds a title row at index m to both the list view and the print arrays. m must equal the
        ' current item count, because the new row is styled through lvwNIPOU.Items(m). The
        ' function returns True only when a row was added.
        Try
            '   ***** 出力行バッファ制御 *****
            Select Case strKUBUN
                ' The class 1 title is written once per pass, but SYS_NIPPOU_KUBUN is updated even
                ' when the title is skipped.
                Case 1          '   既に行が存在する場合は、「空行」「タイトル行」をスキップ
                    '   現金入出金
                    If intGENKIN_TITLE = 0 Then
                        intGENKIN_TITLE = 1
                        ' Title rows have six subitems where detail rows have seven, so the color
                        ' loop covers indices 0 to 5.
                        lvwNIPOU.Items.Add(New ListViewItem({New String("".ToCharArray), New String("区分".ToCharArray), New String("項　目".ToCharArray), New String("金　額".ToCharArray), New String("消費税".ToCharArray), New String("摘　　要".ToCharArray)}))
                        SYS_PRINT_SEIGYO(m) = "H"
                        ' The printed heading for column 0 names the class, while the screen shows
                        ' 区分.
                        SYS_PRINT_GYOTB(m, 0) = "現金入出金"
                        SYS_PRINT_GYOTB(m, 1) = "項　　目"
                        SYS_PRINT_GYOTB(m, 2) = ""
                        SYS_PRINT_GYOTB(m, 3) = "金　額"
                        SYS_PRINT_GYOTB(m, 4) = "消費税"
                        SYS_PRINT_GYOTB(m, 5) = "摘　　要"

                        lvwNIPOU.Items(m).UseItemStyleForSubItems = False
                        For W_CNT As Integer = 0 To 5
                            lvwNIPOU.Items(m).SubItems(W_CNT).ForeColor = Color.White
                            lvwNIPOU.Items(m).SubItems(W_CNT).BackColor = Color.DarkSlateGray
                        Next W_CNT
                        GAMEN_TITLE_HYOUJI = True
                    End If
                    SYS_NIPPOU_KUBUN = strKUBUNNAME
                ' The class 9 title is repeated for each subclass and has no tax heading.
                ' SYS_NIPPOU_KUBUN is set to a fixed text, not the passed name.
                Case 9          '   既に行が存在する場合は、「空行」「タイトル行」をスキップ
                    '   現金在高
                    lvwNIPOU.Items.Add(New ListViewItem({New String("".ToCharArray), New String("区分".ToCharArray), New String("項　　目".ToCharArray), New String("金　　額".ToCharArray), New String("".ToCharArray), New String("".ToCharArray)}))
                    SYS_PRINT_SEIGYO(m) = "H"
                    SYS_PRINT_GYOTB(m, 0) = "区分"
                    SYS_PRINT_GYOTB(m, 1) = "項　　目"
                    SYS_PRINT_GYOTB(m, 2) = ""
                    SYS_PRINT_GYOTB(m, 3) = "金　　額"
                    SYS_PRINT_GYOTB(m, 4) = ""
                    SYS_PRINT_GYOTB(m, 5) = ""

                    lvwNIPOU.Items(m).UseItemStyleForSubItems = False
                    For W_CNT As Integer = 0 To 5
                        lvwNIPOU.Items(m).SubItems(W_CNT).ForeColor = Color.White
                        lvwNIPOU.Items(m).SubItems(W_CNT).BackColor = Color.DarkSlateGray
                    Next W_CNT
                    GAMEN_TITLE_HYOUJI = True
                    SYS_NIPPOU_KUBUN = "現金在高"
                Case 10          '   既に行が存在する場合は、「空行」「タイトル行」をスキップ
                    ' Class 10 gets a title for each subclass, and subclass 3 adds a facility
                    ' heading in column 5.
                    If strKUBUN2 = 3 Then
                        '   売掛の場合
                        lvwNIPOU.Items.Add(New ListViewItem({New String("".ToCharArray), New String("区分".ToCharArray), New String("項　　目".ToCharArray), New String("金　　額".ToCharArray), New String("消費税".ToCharArray), New String("施　　設".ToCharArray)}))
                        SYS_PRINT_SEIGYO(m) = "H"
                        SYS_PRINT_GYOTB(m, 0) = "区分"
                        SYS_PRINT_GYOTB(m, 1) = "項　　目"
                        SYS_PRINT_GYOTB(m, 2) = ""
                        SYS_PRINT_GYOTB(m, 3) = "金　　額"
                        SYS_PRINT_GYOTB(m, 4) = "消費税"
                        SYS_PRINT_GYOTB(m, 5) = "施　　設"

                        lvwNIPOU.Items(m).UseItemStyleForSubItems = False
                        For W_CNT As Integer = 0 To 5
                            lvwNIPOU.Items(m).SubItems(W_CNT).ForeColor = Color.White
                            lvwNIPOU.Items(m).SubItems(W_CNT).BackColor = Color.DarkSlateGray
                        Next W_CNT
                        GAMEN_TITLE_HYOUJI = True
                        SYS_NIPPOU_KUBUN = "売掛"
                    Else
                        '   その他の場合
                        lvwNIPOU.Items.Add(New ListViewItem({New String("".ToCharArray), New String("区分".ToCharArray), New String("項　　目".ToCharArray), New String("金　　額".ToCharArray), New String("消費税".ToCharArray), New String("".ToCharArray)}))
                        SYS_PRINT_SEIGYO(m) = "H"
                        SYS_PRINT_GYOTB(m, 0) = "区分"
                        SYS_PRINT_GYOTB(m, 1) = "項　　目"
                        SYS_PRINT_GYOTB(m, 2) = ""
                        SYS_PRINT_GYOTB(m, 3) = "金　　額"
                        SYS_PRINT_GYOTB(m, 4) = "消費税"
                        SYS_PRINT_GYOTB(m, 5) = ""

                        lvwNIPOU.Items(m).UseItemStyleForSubItems = False
                        For W_CNT As Integer = 0 To 5
                            lvwNIPOU.Items(m).SubItems(W_CNT).ForeColor = Color.White
                            lvwNIPOU.Items(m).SubItems(W_CNT).BackColor = Color.DarkSlateGray
                        Next W_CNT
                        GAMEN_TITLE_HYOUJI = True
                        SYS_NIPPOU_KUBUN = strKUBUNNAME
                    End If
                Case 50          '   既に行が存在する場合は、「空行」「タイトル行」をスキップ
                    ' The class 50 title is written once per pass, using the purchase headings.
                    If intSHIIRE_TITLE = 0 Then
                        '   仕入
                        intSHIIRE_TITLE = 1

                        lvwNIPOU.Items.Add(New ListViewItem({New String("".ToCharArray), New String("区分".ToCharArray), New String("仕入部門".ToCharArray), New String("仕入金額".ToCharArray), New String("消費税".ToCharArray), New String("仕入先".ToCharArray)}))
                        SYS_PRINT_SEIGYO(m) = "H"
                        SYS_PRINT_GYOTB(m, 0) = "区分"
                        SYS_PRINT_GYOTB(m, 1) = "仕入部門"
                        SYS_PRINT_GYOTB(m, 2) = ""
                        SYS_PRINT_GYOTB(m, 3) = "仕入金額"
                        SYS_PRINT_GYOTB(m, 4) = "消費税"
                        SYS_PRINT_GYOTB(m, 5) = "仕入先"

                        lvwNIPOU.Items(m).UseItemStyleForSubItems = False
                        For W_CNT As Integer = 0 To 5
                            lvwNIPOU.Items(m).SubItems(W_CNT).ForeColor = Color.White
                            lvwNIPOU.Items(m).SubItems(W_CNT).BackColor = Color.DarkSlateGray
                        Next W_CNT
                        GAMEN_TITLE_HYOUJI = True
                    End If
                    SYS_NIPPOU_KUBUN = strKUBUNNAME
            End Select
            ' Sets the print row count to the title's index. GAMEN_HYOUJI sets the final count
            ' when it finishes.
            SYS_PRINT_GYOSU = m
        Catch ex As Exception
            ERROR_MESSAGE("", "", ex.Message)
        End Try
    End Function
    '***********************************************************************************************
    '   処理名　：日次報告印刷ボタンのクリックイベント
    '   関数名　：
    '   機能　　：
    '   引数　　：なし
    '   戻り値　：なし
    '***********************************************************************************************
    ''' <summary>
    ''' 日次報告印刷ボタンのクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub btnPRINT_Click(sender As Object, e As EventArgs) Handles btnPRINT.Click

        Try

            TraceOut("日次報告書印刷ボタンクリック", 0)

            lblERRMSG.Text = ""

            ' Moves focus to the off-screen button so the print button does not keep it.
            btnFOCUS.Focus()

            ' D_NIPO_COUNT is 0 after a failed or empty display, so nothing is sent to the print
            ' form then.
            If D_NIPO_COUNT = 0 Then
                lblERRMSG.Text = "印刷するデータがありません"
                Exit Sub
            End If

            ' The background form will open the print form named here, as it does for the
            ' calendar.
            SYS_BLACKBACK_FORM = "frm59帳票印刷"

            ' The title follows the mode: monthly when radTSUKIKEI is checked, daily otherwise.
            If radTSUKIKEI.Checked = True Then
                SYS_PRINT_TITLE = "月次報告書"
            Else
                SYS_PRINT_TITLE = "日次報告書"
            End If
            '印刷用紙サイズ　A4
            SYS_PRINT_PAPER_SIZE = "A4"
            SYS_PRINT_PAPER_MUKI = "縦"
            SYS_PRINT_TITLE_ICHI = 340
            ' Row count becomes the last row index, e.g. 40 rows give 39, while frm59 is open.
            Dim W_GYOSU As Integer = SYS_PRINT_GYOSU
            SYS_PRINT_GYOSU = SYS_PRINT_GYOSU - 1
            Dim frm As New frm01BACKFORM
            frm.ShowDialog()
            ' Puts the full count back after the dialog, so printing again with the button or F4
            ' subtracts from the full count again instead of lowering it further.
            SYS_PRINT_GYOSU = W_GYOSU

        Catch ex As Exception
            ERROR_MESSAGE("", "btnPRINT_Click", ex.Message)
        End Try
    End Sub
    '***********************************************************************************************
    '   処理名　：終了ボタンのクリックイベント
    '   関数名　：
    '   機能　　：終了処理
    '   引数　　：なし
    '   戻り値　：なし
    '***********************************************************************************************
    ''' <summary>
    ''' 終了ボタンのクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub btnCLOSE_Click(sender As Object, e As EventArgs) Handles btnCLOSE.Click
        TraceOut("■■■■■　日次報告データ作成　終了　■■■■■", 0)
        ' Closing raises ME_FormClosing, which gives the saved caller's name back to
        ' SYS_FORM_NAME.
        Me.Close()
    End Sub
    '***********************************************************************************************
    '   処理名　：ヘルプ画像クリックイベント
    '   関数名　：
    '   機能　　：
    '   引数　　：なし
    '   戻り値　：なし
    '***********************************************************************************************
    ''' <summary>
    ''' ヘルプ画像クリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub picHELP_Click(sender As Object, e As EventArgs) Handles picHELP.Click

    End Sub
    '***********************************************************************************************
    '   処理名　：タイマーイベント
    '   関数名　：
    '   機能　　：
    '   引数　　：なし
    '   戻り値　：なし
    '***********************************************************************************************
    ''' <summary>
    ''' タイマーイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub timSTART_Tick(sender As Object, e As EventArgs) Handles timSTART.Tick

    End Sub
End Class
