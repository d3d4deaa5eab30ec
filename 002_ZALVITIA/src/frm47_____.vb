''' <summary>
''' Exports journal entries for one store or all stores over a date range to a file, in the format
''' held in system setting 113. Load fills the store list, the default dates and the save path. The
''' create button, the numpad + key or F12 checks the settings and the path, saves the path to the
''' INI file, extracts the rows and test-opens the output file. It then writes the data and records
''' the path and end date in system setting 115.
''' </summary>
Public Class frm47日報_仕訳
    Dim KAIKEI_SOFT() As String
    Dim KAIKEI_SOFT_CNT As Integer = 5

    Private Sub frm47日報_仕訳_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblFORMAT.Text = M_SYSF_TB(113).PARA1

        cmbTENPO.Items.Clear()
        ' Index 0 means all stores, so store-table row ii sits at combo index ii + 1, which the
        ' create handler undoes with SelectedIndex - 1.
        cmbTENPO.Items.Add("全店")
        If M_TENP_GETALL(0) = True Then
            For ii As Integer = 0 To M_TENP_CNT - 1
                cmbTENPO.Items.Add(M_TENP_TB(ii).D0010 & " : " & M_TENP_TB(ii).D0020)
            Next
        End If
        cmbTENPO.SelectedIndex = 0

        ' Defaults to the whole previous month: the first day of last month through the day before
        ' the first of this month.
        txtDATE1.Value = CDate(DateAdd(DateInterval.Month, -1, Now).ToString("yyyy/MM") & "/01")
        txtDATE2.Value = DateAdd(DateInterval.Day, -1, CDate(Now.ToString("yyyy/MM") & "/01"))
        ' INI entry 22 holds the path saved by the last export, and falls back to a folder on the
        ' desktop.
        If INI_FILE(22) <> "" Then
            txtSAVE_PATH.Text = INI_FILE(22)
        Else
            txtSAVE_PATH.Text = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory) & "\仕訳データ"
        End If

        lblERRMSG.Text = ""

    End Sub

    Private Sub frm41ARIDAKA_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyData
            Case Keys.Escape
                btnCANCEL_Click(sender, e)
            Case Keys.Add, Keys.F12
                btnSAKUSEI_Click(sender, e)
        End Select
    End Sub

    Private Sub picHELP_Click(sender As Object, e As EventArgs) Handles picHELP.Click
        HELP_GAMEN(lblTITLE.Text, "H04_03Y.pdf")
    End Sub

    Private Sub btnSAKUSEI_Click(sender As Object, e As EventArgs) Handles btnSAKUSEI.Click
        Dim w_date1 As String
        Dim w_date2 As String
        Dim w_tenpo As String

        lblERRMSG.Text = ""

        ' The KAIKEI_TKC format needs the code in setting 116 PARA2, so the export stops before
        ' anything is saved.
        If M_SYSF_TB(113).PARA1 = KAIKEI_TKC AndAlso M_SYSF_TB(116).PARA2 = "" Then
            lblERRMSG.Text = "関与先コードが未設定です。"
            Exit Sub
        End If

        ' The format and path are written to the INI file before extraction, so they persist even
        ' if a later step fails.
        INI_FILE(21) = M_SYSF_TB(113).PARA1
        INI_FILE(22) = txtSAVE_PATH.Text
        Call INI_FILE_SAVE()

        w_date1 = txtDATE1.Value.ToString("yyyyMMdd")
        w_date2 = txtDATE2.Value.ToString("yyyyMMdd")
        w_tenpo = ""
        ' An empty store value selects all stores. A D0040 strictly between 10000 and 20000 has
        ' 10000 removed (10025 becomes 25), and other values pass unchanged.
        If cmbTENPO.SelectedIndex > 0 Then
            If M_TENP_TB(cmbTENPO.SelectedIndex - 1).D0040 > 10000 And M_TENP_TB(cmbTENPO.SelectedIndex - 1).D0040 < 20000 Then
                w_tenpo = M_TENP_TB(cmbTENPO.SelectedIndex - 1).D0040 - 10000
            Else
                w_tenpo = M_TENP_TB(cmbTENPO.SelectedIndex - 1).D0040
            End If
        End If

        If D_NIPO_SIWAKE_GETALL(w_tenpo, w_date1, w_date2, "", "") = False Then
            lblERRMSG.Text = "仕訳データの抽出に失敗しました。"
            Exit Sub
        End If

        If D_NIPO_COUNT = 0 Then
            lblERRMSG.Text = "該当する仕訳データがありません。"
            Exit Sub
        End If

        Try
            If txtSAVE_PATH.Text = "" Then
                lblERRMSG.Text = "出力ファイルを指定してください。"
                Exit Sub
            End If

            ' Only drive-letter paths such as C:\... pass, since characters 2–3 must be ":\".
            If Mid(txtSAVE_PATH.Text, 2, 2) <> ":\" Then
                lblERRMSG.Text = "出力ファイルを指定が不正です。"
                Exit Sub
            End If

            If System.IO.Directory.Exists(Mid(txtSAVE_PATH.Text, 1, 3)) = False Then
                lblERRMSG.Text = "指定したドライブが見つかりません。"
                Exit Sub
            End If

            ' Creating the writer with append False creates or empties the file. Any exception,
            ' including a missing folder, is reported as the file being in use.
            Dim writer As New System.IO.StreamWriter(txtSAVE_PATH.Text, False, System.Text.Encoding.GetEncoding("shift_jis"))
            writer.Close()
        Catch ex As Exception
            lblERRMSG.Text = "出力ファイルが使用中です。確認してください。"
            Exit Sub
        End Try

        If SHIWAKE_DATA_SAKUSEI(M_SYSF_TB(113).PARA1, txtSAVE_PATH.Text) = False Then
            lblERRMSG.Text = "仕訳データの出力に失敗しました。"
            Exit Sub
        End If

        frm91KAKUNIN_TITLE = "結果"
        frm91KAKUNIN_MSG1 = "仕訳データを出力しました。"
        frm91KAKUNIN_MSG2 = ""
        frm91KAKUNIN_MSG3 = ""
        SYS_BLACKBACK_FORM = "frm91KAKUNIN"
        Dim frm01BACK As New frm01BACKFORM
        frm01BACK.ShowDialog()

        ' Setting 115 is copied into the one-row work table with W_SYSF_CNT = 1 before M_SYSF_UPD
        ' writes it.
        M_SYSF_TB(115).PARA3 = txtSAVE_PATH.Text
        M_SYSF_TB(115).PARA4 = txtDATE2.Value.ToString("yyyyMMdd")

        W_SYSF_TB(0) = M_SYSF_TB(115)

        W_SYSF_CNT = 1
        Call M_SYSF_UPD()

        Me.Close()

    End Sub
    Private Sub btnCANCEL_Click(sender As Object, e As EventArgs) Handles btnCANCEL.Click
        Me.Close()
    End Sub

    Private Sub btnDLOG1_Click(sender As Object, e As EventArgs) Handles btnDLOG1.Click
        Dim sfd As New SaveFileDialog()

        ' The suggested file name and filter follow the export format: .slp for KAIKEI_TKC,
        ' otherwise .csv.
        If M_SYSF_TB(113).PARA1 = KAIKEI_TKC Then
            sfd.FileName = "仕訳データ.slp"

            sfd.Filter = "SLPファイル(*.slp)|*.slp"

        Else
            sfd.FileName = "仕訳データ.csv"

            sfd.Filter = "CSVファイル(*.csv)|*.csv"

        End If

        If txtSAVE_PATH.Text = "" Then
            sfd.InitialDirectory = "C:\"
        Else
            sfd.InitialDirectory = System.IO.Path.GetDirectoryName(txtSAVE_PATH.Text)

        End If

        sfd.FilterIndex = 1

        sfd.Title = "保存先のファイルを指定してください"

        sfd.RestoreDirectory = True

        If sfd.ShowDialog() = DialogResult.OK Then
            txtSAVE_PATH.Text = sfd.FileName

        End If

    End Sub

    Private Sub grpJYOKEN2_Enter(sender As Object, e As EventArgs) Handles grpJYOKEN2.Enter

    End Sub
End Class
