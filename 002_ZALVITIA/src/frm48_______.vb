' Shows a six-week month calendar from which the user picks a day, handing the pick back through
' the shared SYS_CALEN_DATE and closing. Load chooses the mode and starting month from shared
' SYS_CALENDAR_* values, binds the numbered designer controls into arrays with HAIRETSU_SETTEI,
' then draws with DISP_カレンダ; the back and next buttons move datDATE by a month and redraw. Each
' draw runs a query through the frm09OnRegiDB dialog to mark days that have D_NIPO rows, and fills
' strDATE with the selectable date of each cell. Clicks on a day label or its picture resolve to a
' cell index and go through DATE_SELECT, which enforces the SYS_CALENDAR_FROM to SYS_CALENDAR_TO
' range.
Partial Public Class frm48日報_カレンダ
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Cell arrays indexed 0 to 41, row by row from the grid's first Sunday; index 42 is allocated
    ''' but stays Nothing.
    ''' </summary>
    Dim pnlDATE() As Panel
    Dim lblDATE() As Label
    Dim picKAKU() As PictureBox
    ''' <summary>
    ''' First day of the displayed month; only Load and the month buttons set it, and both keep it
    ''' on day 1.
    ''' </summary>
    Dim datDATE As DateTime
    ''' <summary>
    ''' "1" when opened with SYS_CALENDAR_MSG1, else "0"; DISP_カレンダ uses it to decide whether days
    ''' outside the allowed range still get a date in strDATE.
    ''' </summary>
    Dim KINOU_KUBUN As String

    Private Sub frm48日報_カレンダ_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        lblERRMSG.Text = ""
        lblMSG.Text = SYS_CALENDAR_MSG

        ' btnFOCUS is moved to Top 1000 and serves as the place DATE_SELECT and the month buttons
        ' send focus after a click.
        btnFOCUS.Top = 1000

        If mod00MAIN.SYS_CALENDAR_MSG = mod00MAIN.SYS_CALENDAR_MSG1 Then
            KINOU_KUBUN = "1"
            lblTITLE.Text = "営業日カレンダー設定"
            btnCLOSE.Text = "終了"
            ' Starts on the month of SYS_CALENDAR_FROM: its first four characters give the year,
            ' the next two the month, and the day is fixed at 01.
            datDATE = CDate(Mid(SYS_CALENDAR_FROM, 1, 4) & "年" & Mid(SYS_CALENDAR_FROM, 5, 2) & "月" & "01日")
        Else
            ' An empty SYS_CALEN_DATE defaults to today and is written back to the shared value,
            ' so later code sees it too.
            If SYS_CALEN_DATE = "" Then SYS_CALEN_DATE = Now.ToString("yyyyMMdd")
            datDATE = CDate(Mid(SYS_CALEN_DATE, 1, 4) & "年" & Mid(SYS_CALEN_DATE, 5, 2) & "月" & "01日")
            KINOU_KUBUN = "0"
        End If

        ' The arrays must be bound before the first draw, since DISP_カレンダ addresses every cell
        ' through them.
        Call HAIRETSU_SETTEI()
        Call DISP_カレンダ()

    End Sub

    Private Sub DISP_カレンダ()

        Dim intDay As Integer
        Dim datFROM As DateTime
        Dim datTO As DateTime
        Dim int_USRE_ID As Integer = SYS_USERID

        lblERRMSG.Text = ""
        lblNENGETSU.Text = datDATE.ToString("yyyy年MM月")

        Dim strFROM As String = ""
        ' Distinct D0010 values for this chain and user within the displayed month; the fixed "31"
        ' upper bound also suits shorter months because the bounds are compared as text.
        strFROM = strFROM & "SELECT D0010 FROM D_NIPO"
        strFROM = strFROM & " WHERE chain  = " & SYS_CHAIN_CODE
        strFROM = strFROM & "   %a% userid = " & int_USRE_ID
        strFROM = strFROM & "   %a% D0010 >= '" & datDATE.ToString("yyyyMM") & "01'"
        strFROM = strFROM & "   %a% D0010 <= '" & datDATE.ToString("yyyyMM") & "31'"
        strFROM = strFROM & " GROUP BY D0010 ORDER BY D0010"

        MySQL_MODE = "select"
        MySQL_SQL = strFROM
        ' The modal dialog is given MySQL_MODE and MySQL_SQL; after it returns, the code below
        ' reads the result from MySQL_REC and MySQL_CNT.
        frm09OnRegiDB.ShowDialog()

        Dim intKAKU() As Integer
        Dim i As Integer
        Dim j As Integer
        Dim inti As Integer

        ' intKAKU(d) becomes 1 when day d of the month has a row; days run 1 to 31, so index 0 is
        ' never set.
        ReDim intKAKU(31)
        For i = 0 To 31
            intKAKU(i) = 0
        Next
        ' Rows are used only when the last record equals MySQL_OK; records 1 through MySQL_CNT-2
        ' are taken as data, skipping index 0 and the last.
        If MySQL_REC(MySQL_CNT - 1) = MySQL_OK Then
            For i = 1 To MySQL_CNT - 2
                Dim strREC() As String
                strREC = Split(MySQL_REC(i), "<>")
                ' Characters 7 and 8 of the first "<>"-separated field are the day, so a value
                ' ending in "15" sets intKAKU(15).
                inti = CInt(Mid(strREC(0), 7, 2))
                intKAKU(inti) = 1
            Next
        End If

        ''データを表示する日付をセット
        intDay = Weekday(datDATE, vbSunday)
        ' Weekday with vbSunday returns 1 for Sunday through 7 for Saturday, so stepping back
        ' intDay-1 days lands on the Sunday on or before the 1st: a month starting on Wednesday
        ' (4) begins the grid 3 days earlier. Six weeks of cells cover any month.
        datFROM = DateAdd(DateInterval.Day, 1 - intDay, datDATE)
        For i = 0 To 41

            ' 日付欄を初期化
            lblDATE(i).ForeColor = System.Drawing.Color.Black
            ' Column i Mod 7 (0 = Sunday) selects one character of M_SYSF_TB(5).PARA3: "0" paints
            ' the day red, "1" black, and anything else keeps the black set above.
            Select Case Mid(M_SYSF_TB(5).PARA3, (i Mod 7) + 1, 1)
                Case "0"        '週休日
                    lblDATE(i).ForeColor = System.Drawing.Color.Red
                Case "1"        '就業日
                    lblDATE(i).ForeColor = System.Drawing.Color.Black
                Case Else       '異常
            End Select
            picKAKU(i).Visible = False

            datTO = DateAdd(DateInterval.Day, i, datFROM)
            ' CInt drops the leading zero, so "05" shows as 5.
            lblDATE(i).Text = CInt(datTO.ToString("dd"))
            '' 背景色の設定
            picKAKU(i).Visible = False
            ' Marks appear only when SYS_BLACKBACK_FORM names this form, and only on cells of the
            ' displayed month, since intKAKU holds that month's days alone.
            If SYS_BLACKBACK_FORM = "frm48日報_カレンダ" Then     'ブラックバックからのカレンダ
                If datTO.ToString("yyyyMM") = datDATE.ToString("yyyyMM") Then
                    j = CInt(datTO.ToString("dd"))
                    If intKAKU(j) = 1 Then
                        picKAKU(i).Visible = True
                    End If
                End If
            End If

            ' In mode "1" every cell, adjacent months included, gets its date in strDATE and only
            ' the month decides colour; the range check is left to DATE_SELECT.
            If KINOU_KUBUN = "1" Then
                strDATE(i) = datTO.ToString("yyyyMMdd")
                If datTO.ToString("yyyyMM") = datDATE.ToString("yyyyMM") Then
                    pnlDATE(i).BackColor = System.Drawing.Color.White
                Else
                    lblDATE(i).ForeColor = System.Drawing.Color.White
                    pnlDATE(i).BackColor = System.Drawing.Color.Gray
                End If
            Else
                ' yyyyMMdd text compares in date order, so this tests the day against
                ' SYS_CALENDAR_FROM and SYS_CALENDAR_TO inclusive; an out-of-range day gets an
                ' empty strDATE, which DATE_SELECT rejects, and in-month ones are shaded light
                ' gray instead of white.
                If datTO.ToString("yyyyMMdd") < SYS_CALENDAR_FROM Or
                    datTO.ToString("yyyyMMdd") > SYS_CALENDAR_TO Then
                    strDATE(i) = ""
                    If datTO.ToString("yyyyMM") = datDATE.ToString("yyyyMM") Then
                        pnlDATE(i).BackColor = System.Drawing.Color.LightGray
                    Else
                        lblDATE(i).ForeColor = System.Drawing.Color.White
                        pnlDATE(i).BackColor = System.Drawing.Color.Gray
                    End If
                Else
                    strDATE(i) = datTO.ToString("yyyyMMdd")
                    If datTO.ToString("yyyyMM") = datDATE.ToString("yyyyMM") Then
                        pnlDATE(i).BackColor = System.Drawing.Color.White
                    Else
                        lblDATE(i).ForeColor = System.Drawing.Color.White
                        pnlDATE(i).BackColor = System.Drawing.Color.Gray
                    End If
                End If
            End If
        Next

        ' Uses ordered tests on fixed-width yyyyMM. The month buttons stop at the months of
        ' SYS_CALENDAR_TO and SYS_CALENDAR_FROM, even when Load opens on a month past them.
        If datDATE.ToString("yyyyMM") >= Mid(SYS_CALENDAR_TO, 1, 6) Then
            btnNEXT.Enabled = False
        Else
            btnNEXT.Enabled = True
        End If
        If datDATE.ToString("yyyyMM") <= Mid(SYS_CALENDAR_FROM, 1, 6) Then
            btnBACK.Enabled = False
        Else
            btnBACK.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Closes without changing SYS_CALEN_DATE.
    ''' </summary>
    Private Sub btnCLOSE_Click(sender As System.Object, e As System.EventArgs) Handles btnCLOSE.Click

        Me.Close()

    End Sub

    ''/// <summary>
    ''/// データの入った配列データを作成する
    ''/// </summary>
    Private Sub HAIRETSU_SETTEI()

        Dim i As Integer

        ' Binds the numbered designer controls so cell i is reachable by index; each call attaches
        ' the click handlers again, so a second call would run DATE_SELECT twice per click, and
        ' only Load calls it.
        Try
            '// パネル=日付を配列データセット
            ReDim pnlDATE(42)
            pnlDATE(0) = pnlDATE00
            pnlDATE(1) = pnlDATE01
            pnlDATE(2) = pnlDATE02
            pnlDATE(3) = pnlDATE03
            pnlDATE(4) = pnlDATE04
            pnlDATE(5) = pnlDATE05
            pnlDATE(6) = pnlDATE06
            pnlDATE(7) = pnlDATE07
            pnlDATE(8) = pnlDATE08
            pnlDATE(9) = pnlDATE09
            pnlDATE(10) = pnlDATE10
            pnlDATE(11) = pnlDATE11
            pnlDATE(12) = pnlDATE12
            pnlDATE(13) = pnlDATE13
            pnlDATE(14) = pnlDATE14
            pnlDATE(15) = pnlDATE15
            pnlDATE(16) = pnlDATE16
            pnlDATE(17) = pnlDATE17
            pnlDATE(18) = pnlDATE18
            pnlDATE(19) = pnlDATE19
            pnlDATE(20) = pnlDATE20
            pnlDATE(21) = pnlDATE21
            pnlDATE(22) = pnlDATE22
            pnlDATE(23) = pnlDATE23
            pnlDATE(24) = pnlDATE24
            pnlDATE(25) = pnlDATE25
            pnlDATE(26) = pnlDATE26
            pnlDATE(27) = pnlDATE27
            pnlDATE(28) = pnlDATE28
            pnlDATE(29) = pnlDATE29
            pnlDATE(30) = pnlDATE30
            pnlDATE(31) = pnlDATE31
            pnlDATE(32) = pnlDATE32
            pnlDATE(33) = pnlDATE33
            pnlDATE(34) = pnlDATE34
            pnlDATE(35) = pnlDATE35
            pnlDATE(36) = pnlDATE36
            pnlDATE(37) = pnlDATE37
            pnlDATE(38) = pnlDATE38
            pnlDATE(39) = pnlDATE39
            pnlDATE(40) = pnlDATE40
            pnlDATE(41) = pnlDATE41

            '// 表示ラベル=日付を配列データセット
            ReDim lblDATE(42)
            lblDATE(0) = lblDATE00
            lblDATE(1) = lblDATE01
            lblDATE(2) = lblDATE02
            lblDATE(3) = lblDATE03
            lblDATE(4) = lblDATE04
            lblDATE(5) = lblDATE05
            lblDATE(6) = lblDATE06
            lblDATE(7) = lblDATE07
            lblDATE(8) = lblDATE08
            lblDATE(9) = lblDATE09
            lblDATE(10) = lblDATE10
            lblDATE(11) = lblDATE11
            lblDATE(12) = lblDATE12
            lblDATE(13) = lblDATE13
            lblDATE(14) = lblDATE14
            lblDATE(15) = lblDATE15
            lblDATE(16) = lblDATE16
            lblDATE(17) = lblDATE17
            lblDATE(18) = lblDATE18
            lblDATE(19) = lblDATE19
            lblDATE(20) = lblDATE20
            lblDATE(21) = lblDATE21
            lblDATE(22) = lblDATE22
            lblDATE(23) = lblDATE23
            lblDATE(24) = lblDATE24
            lblDATE(25) = lblDATE25
            lblDATE(26) = lblDATE26
            lblDATE(27) = lblDATE27
            lblDATE(28) = lblDATE28
            lblDATE(29) = lblDATE29
            lblDATE(30) = lblDATE30
            lblDATE(31) = lblDATE31
            lblDATE(32) = lblDATE32
            lblDATE(33) = lblDATE33
            lblDATE(34) = lblDATE34
            lblDATE(35) = lblDATE35
            lblDATE(36) = lblDATE36
            lblDATE(37) = lblDATE37
            lblDATE(38) = lblDATE38
            lblDATE(39) = lblDATE39
            lblDATE(40) = lblDATE40
            lblDATE(41) = lblDATE41
            For i = 0 To 41
                AddHandler lblDATE(i).Click, AddressOf lblDATE_Click
            Next

            '// 表示画像=背景を配列データセット
            ReDim picKAKU(42)
            picKAKU(0) = picKAKU00
            picKAKU(1) = picKAKU01
            picKAKU(2) = picKAKU02
            picKAKU(3) = picKAKU03
            picKAKU(4) = picKAKU04
            picKAKU(5) = picKAKU05
            picKAKU(6) = picKAKU06
            picKAKU(7) = picKAKU07
            picKAKU(8) = picKAKU08
            picKAKU(9) = picKAKU09
            picKAKU(10) = picKAKU10
            picKAKU(11) = picKAKU11
            picKAKU(12) = picKAKU12
            picKAKU(13) = picKAKU13
            picKAKU(14) = picKAKU14
            picKAKU(15) = picKAKU15
            picKAKU(16) = picKAKU16
            picKAKU(17) = picKAKU17
            picKAKU(18) = picKAKU18
            picKAKU(19) = picKAKU19
            picKAKU(20) = picKAKU20
            picKAKU(21) = picKAKU21
            picKAKU(22) = picKAKU22
            picKAKU(23) = picKAKU23
            picKAKU(24) = picKAKU24
            picKAKU(25) = picKAKU25
            picKAKU(26) = picKAKU26
            picKAKU(27) = picKAKU27
            picKAKU(28) = picKAKU28
            picKAKU(29) = picKAKU29
            picKAKU(30) = picKAKU30
            picKAKU(31) = picKAKU31
            picKAKU(32) = picKAKU32
            picKAKU(33) = picKAKU33
            picKAKU(34) = picKAKU34
            picKAKU(35) = picKAKU35
            picKAKU(36) = picKAKU36
            picKAKU(37) = picKAKU37
            picKAKU(38) = picKAKU38
            picKAKU(39) = picKAKU39
            picKAKU(40) = picKAKU40
            picKAKU(41) = picKAKU41
            For i = 0 To 41
                AddHandler picKAKU(i).Click, AddressOf picKAKU_Click
            Next

        Catch ex As Exception
            ' A failure is reported through ERROR_MESSAGE with the form and routine name, and
            ' arrays filled before it stay partly set.
            Call ERROR_MESSAGE(Me.Name, "HAIRETSU_SETTEI", ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Shared by all 42 day labels: finds the clicked label's index by reference and hands it to
    ''' DATE_SELECT; exceptions are swallowed.
    ''' </summary>
    Private Sub lblDATE_Click(sender As System.Object, e As System.EventArgs)

        Dim i As Integer

        Try
            For i = 0 To 41
                If lblDATE(i).Equals(sender) Then
                    DATE_SELECT(i)
                    Exit Sub
                End If
            Next

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Accepts cell i only if DISP_カレンダ stored a date for it and that date lies within
    ''' SYS_CALENDAR_FROM to SYS_CALENDAR_TO; this check matters in mode "1", where strDATE is
    ''' filled for every cell. An accepted date goes back through SYS_CALEN_DATE before the form
    ''' closes.
    ''' </summary>
    Private Sub DATE_SELECT(ByVal i As Integer)

        Try
            lblERRMSG.Text = ""
            btnFOCUS.Focus()
            If strDATE(i) <> "" Then
                If SYS_CALENDAR_FROM > strDATE(i) Or
                    SYS_CALENDAR_TO < strDATE(i) Then
                    lblERRMSG.Text = "この日付は選択できません"
                Else
                    SYS_CALEN_DATE = strDATE(i)
                    Me.Close()
                End If
            Else
                lblERRMSG.Text = "この日付は選択できません"
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Same lookup as lblDATE_Click for the marker pictures, so clicking a mark selects its day.
    ''' </summary>
    Private Sub picKAKU_Click(sender As System.Object, e As System.EventArgs)

        Dim i As Integer

        Try
            For i = 0 To 41
                If picKAKU(i).Equals(sender) Then
                    DATE_SELECT(i)
                    Exit Sub
                End If
            Next

        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnBACK_Click(sender As System.Object, e As System.EventArgs) Handles btnBACK.Click

        ' datDATE stays on day 1, so adding or subtracting a month never clamps to a shorter
        ' month; the redraw reruns the query for the new month.
        datDATE = DateAdd(DateInterval.Month, -1, datDATE)
        Call DISP_カレンダ()
        btnFOCUS.Focus()

    End Sub

    Private Sub btnNEXT_Click(sender As System.Object, e As System.EventArgs) Handles btnNEXT.Click

        datDATE = DateAdd(DateInterval.Month, +1, datDATE)
        Call DISP_カレンダ()
        btnFOCUS.Focus()

    End Sub

    Private Sub picHELP_Click(sender As System.Object, e As System.EventArgs) Handles picHELP.Click

        ' Branches on the same mode values as Load; every case, including Else, has an empty body,
        ' so a click changes nothing.
        Select Case SYS_CALENDAR_MSG

            Case mod00MAIN.SYS_CALENDAR_MSG1        '営業日運用設定
            Case mod00MAIN.SYS_CALENDAR_MSG2        '棚卸月のみ
            Case mod00MAIN.SYS_CALENDAR_MSG3        '磨き指示の日付範囲
            Case mod00MAIN.SYS_CALENDAR_MSG4        '発注データ作成

            Case Else

        End Select

    End Sub
End Class
