''' <summary>
''' Shows a login screen centred over the main form, with its layout chosen at load: a set-password
''' layout when the stored user record has no password, and a login layout otherwise. The caller
''' learns the outcome through SYS_TANTOU_KEKKA, which starts as "CANCEL" and is set to "OK" only by
''' the OK-button paths. Database writes put their statement in MySQL_MODE and MySQL_SQL, show
''' frm08MySQLServer modally, and then read MySQL_REC(0). Escape, F8 and F12 run the cancel,
''' new-password and OK handlers, while "/" moves focus back a field.
''' </summary>
Public Class frm02PSWDIN
    Private Sub frm1REGOPN_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The caller's form name is kept in SYS_FORM_NAME_SAV2 before this form claims
        ' SYS_FORM_NAME.
        SYS_FORM_NAME_SAV2 = SYS_FORM_NAME
        SYS_FORM_NAME = Me.Name
        TraceOut("操作開始画面を起動" & SYS_TANTOU_MODE, 0)

        ' The form stays on top only when PARA1 of system-table row 15 is "1".
        If M_SYSF_TB(15).PARA1 = "1" Then
            Me.TopMost = True
        End If

        ' Integer division centres the form on the main form: with a main width of 1000 and a form
        ' width of 400, Left is the main Left plus 300.
        Me.Left = My.Forms.frm00MAIN.Left + ((My.Forms.frm00MAIN.Width - Me.Width) \ 2)
        Me.Top = My.Forms.frm00MAIN.Top + ((My.Forms.frm00MAIN.Height - Me.Height) \ 2)

        txtPSWD1.Text = ""
        txtPSWD2.Text = ""
        txtPSWD3.Text = ""
        ' The address is prefilled from the user record, so the set-password path saves it back
        ' along with any edits.
        txtMAILADR.Text = M_ONPHRUSR.MAILADR
        DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)

        ' An empty stored password selects the set-password layout. The confirmation panel is
        ' moved up to the first password row, the send and new-password buttons are hidden, and
        ' cancel takes the new-password button's slot.
        If M_ONPHRUSR.PASSWD = "" Then
            lblTITLE.Text = "パスワード設定"
            pnlKAKUNIN.Top = lblPSWD1.Top
            pnlKAKUNIN.Visible = True
            lblPSWD2.Text = "パスワード"
            lblPSWD3.Text = "パスワード"
            btnSENDPSWD.Visible = False
            btnNEWPSWD.Visible = False
            btnCANCEL.Left = btnNEWPSWD.Left
            Me.ActiveControl = txtPSWD2
        Else
            lblTITLE.Text = "操作開始（ログイン）"
            lblMSG.Text = "パスワードを入力してください。"
            pnlKAKUNIN.Visible = False
            txtPSWD1.PasswordChar = "*"
            Me.ActiveControl = txtPSWD1
        End If
        ' An empty ContextMenu replaces the default right-click edit menu on both password boxes.
        Me.txtPSWD1.ContextMenu = New ContextMenu()
        Me.txtPSWD3.ContextMenu = New ContextMenu()

        ' Any close that does not pass through btnOK_Click leaves the result as "CANCEL".
        SYS_TANTOU_KEKKA = "CANCEL"
    End Sub

    Private Sub frm02REGOPN_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyData
            Case Keys.Escape                                        '*** ESCキー
                Call btnCANCEL_Click(sender, e)
            Case Keys.F8                                            '*** F8キー
                ' F8 acts only while the new-password button is visible, which is the login layout
                ' before a switch to change mode.
                If btnNEWPSWD.Visible = True Then
                    Call btnNEWPSWD_Click(sender, e)
                End If
            Case Keys.F12                                           '*** F12キー
                Call btnOK_Click(sender, e)
        End Select
    End Sub
    Private Sub txtCODE_GotFocus(sender As Object, e As EventArgs) Handles txtPSWD1.GotFocus
        txtPSWD1.SelectAll()
    End Sub

    ''' <summary>
    ''' Enter on an empty box shows an error and leaves the key unhandled. Otherwise it moves to the
    ''' confirmation box when the panel is shown, or to the OK button when it is not. "/" closes the
    ''' form with the result unchanged.
    ''' </summary>
    Private Sub txtPSWD1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPSWD1.KeyPress
        DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)
        Select Case e.KeyChar
            Case vbCr                                               '*** Enter
                If txtPSWD1.Text = "" Then
                    DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "パスワードを入力してください", True)
                    Exit Sub
                End If
                e.Handled = True
                If pnlKAKUNIN.Visible = True Then
                    txtPSWD3.SelectAll()
                    txtPSWD3.Focus()
                Else
                    btnOK.Focus()
                End If
            Case "/"
                e.Handled = True
                txtPSWD1.Focus()
                Me.Close()
        End Select
    End Sub

    Private Sub txtPSWD_Click(sender As Object, e As EventArgs) Handles txtPSWD3.Click
        txtPSWD3.SelectAll()
    End Sub

    Private Sub txtPSWD_GotFocus(sender As Object, e As EventArgs) Handles txtPSWD3.GotFocus
        txtPSWD3.SelectAll()
    End Sub

    Private Sub txtPSWD_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPSWD3.KeyPress
        Dim Len1 As Integer

        DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)
        Select Case e.KeyChar
            ' Enter with text moves focus to OK, and an empty box shows the error instead.
            Case vbCr                                               '*** Enter
                If txtPSWD3.Text = "" Then
                    DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "パスワードを入力してください", True)
                    Exit Sub
                End If
                Len1 = txtPSWD3.Text.Length
                e.Handled = True
                btnOK.Focus()

            Case "/"
                e.Handled = True
                txtPSWD1.Focus()
        End Select
    End Sub

    Private Sub btnOK_KeyPress(sender As Object, e As KeyPressEventArgs) Handles btnOK.KeyPress
        DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)
        Select Case e.KeyChar
            Case "/"
                e.Handled = True
                txtPSWD3.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' The first-box check runs in every mode. In set-password mode the stored password is "" and
    ''' the box was cleared at load, so "" equals "" and the check passes. In change mode the box
    ''' must hold the current password.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)
        TraceOut("開始ボタンを押下", 0)

        If M_ONPHRUSR.PASSWD <> txtPSWD1.Text Then
            DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "パスワードが違います", True)
            Return
        End If

        ' A hidden panel means the login layout, so only the login time of the row keyed by
        ' MACADDR is written, formatted as yyyy/MM/dd HH:mm:ss.
        If pnlKAKUNIN.Visible = False Then
            ' パスワード入力モードの時は、ログイン処理へ
            MySQL_MODE = "update"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "UPDATE m_onphrusr "
            MySQL_SQL = MySQL_SQL & "   SET logindate = '" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "'"
            MySQL_SQL = MySQL_SQL & " WHERE macaddr = '" & SQL_ESCAPE(M_ONPHRUSR.MACADDR) & "'"
            My.Forms.frm08MySQLServer.ShowDialog()

            If MySQL_REC(0) = "ＳＱＬ実行完了" Then
            End If
            SYS_TANTOU_KEKKA = "OK"
            Me.Close()
            Exit Sub
        End If
        ' パスワード設定モード　入力チェック
        If txtPSWD2.Text = "" Then
            DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "パスワードを入力してください", True)
            Exit Sub
        End If
        ' The two new entries must match exactly, with case and spaces included.
        If txtPSWD2.Text <> txtPSWD3.Text Then
            DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "新しい２つのパスワードが異なります", True)
            Exit Sub
        End If
        txtPSWD1.Focus()
        Try
            MySQL_MODE = "update"
            MySQL_SQL = ""
            MySQL_SQL = MySQL_SQL & "UPDATE m_onphrusr "
            ' Each user-entered value goes through SQL_ESCAPE because the statement is built by
            ' string concatenation.
            MySQL_SQL = MySQL_SQL & "   SET passwd  = '" & SQL_ESCAPE(txtPSWD2.Text) & "',"
            MySQL_SQL = MySQL_SQL & "       mailadr = '" & SQL_ESCAPE(txtMAILADR.Text) & "',"
            MySQL_SQL = MySQL_SQL & "       logindate = '" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "'"
            MySQL_SQL = MySQL_SQL & " WHERE macaddr = '" & SQL_ESCAPE(M_ONPHRUSR.MACADDR) & "'"
            My.Forms.frm08MySQLServer.ShowDialog()

            ' The in-memory record is updated only when the success text comes back, so later
            ' screens see the new password. On failure the form stays open and shows a message.
            If MySQL_REC(0) = "ＳＱＬ実行完了" Then
                M_ONPHRUSR.PASSWD = txtPSWD2.Text
                M_ONPHRUSR.MAILADR = txtMAILADR.Text
                SYS_TANTOU_KEKKA = "OK"
                Me.Close()
            Else
                DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "パスワードの登録に失敗しました", True)
            End If

        Catch er As Exception
            ERROR_MESSAGE("mod92MYSQL", "M_ONPHRUSR_UPD", er.Message)
        End Try
    End Sub

    '***************************************************************
    '*** SQL文字列リテラル用のエスケープ処理                     ***
    '***************************************************************
    Private Function SQL_ESCAPE(ByVal strVALUE As String) As String
        ' Backslashes are doubled because MySQL string literals treat them as escapes, and quotes
        ' are doubled to stay inside the literal: a'b\c becomes a''b\\c.
        Return Replace(Replace(strVALUE, "\", "\\"), "'", "''")
    End Function

    '***************************************************************
    '*** バーコードログイン処理　　　　　　              ***
    '***************************************************************
    Private Function BARCODE_LOGIN(ByVal strBARCODE As String) As Boolean
        Dim BARLOGIN_FLG As Boolean = False

        Return BARLOGIN_FLG
    End Function

    '***************************************************************
    '*** 操作担当者の入力チェック処理　　　　　　              ***
    '***************************************************************
    Private Function TANTOU_CHECK() As Boolean
        Dim TANTOU_FLG As Boolean = False

        Try
            DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "", True)

            ' Each failed check shows a message, focuses the field at fault and returns False.
            ' True is returned only after every check passes.
            If txtPSWD1.Text = "" Then
                DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "担当者コードを入力してください。", True)
                txtPSWD1.Focus()
                Exit Function
            End If
            If txtPSWD3.Text = "" Then
                DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "パスワードを入力してください。", True)
                txtPSWD3.Focus()
                Exit Function
            End If

            Me.Cursor = Cursors.WaitCursor
            ' This one fixed code and password pair skips M_TANT_GET and fills M_TANT with fixed
            ' values. Its D0040 is twenty "1" characters, so it passes the position check below
            ' for positions 1 to 20.
            If txtPSWD1.Text = "99999999" Then
                If txtPSWD3.Text <> "88888888" Then
                    DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "パスワードが一致しません。", True)
                    txtPSWD3.Focus()
                    Me.Cursor = Cursors.Default
                    Exit Function
                End If
                M_TANT.D0010 = 99999999
                M_TANT.D0020 = "システム設定"
                M_TANT.D0030 = "88888888"
                M_TANT.D0040 = "11111111111111111111"
                Me.Cursor = Cursors.Default
                TraceOut("システム管理者モードで操作開始", 0)
            Else
                ' CInt throws on non-numeric text. The Catch then reports the error and the
                ' function returns False.
                If M_TANT_GET(CInt(txtPSWD1.Text)) = False Then
                    DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "担当者コードが未登録です。", True)
                    Me.Cursor = Cursors.Default
                    txtPSWD1.Focus()
                    Exit Function
                Else
                    Me.Cursor = Cursors.Default
                    If M_TANT.D0030 <> txtPSWD3.Text Then
                        DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "パスワードが一致しません。", True)
                        txtPSWD3.Focus()
                        Exit Function
                    End If
                    ' SYS_EDATE is reshaped from eight digits into the same slash-separated form
                    ' as D0060, so the plain string comparison orders the two values correctly.
                    If M_TANT.D0060 < Mid(SYS_EDATE, 1, 4) & "/" & Mid(SYS_EDATE, 5, 2) & "/" & Mid(SYS_EDATE, 7, 2) Then
                        DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "使用期限が終了しています。", True)
                        txtPSWD3.Focus()
                        Exit Function
                    End If
                End If
            End If

            '*** 権限チェック
            If (SYS_TANTOU_MODE = "KENGEN" Or SYS_TANTOU_MODE = "SYUKUTAI") AndAlso
                Mid(M_TANT.D0040, SYS_TANTOU_KENGEN, 1) = "0" Then
                ' This check runs only in the KENGEN and SYUKUTAI modes, and a "0" at position
                ' SYS_TANTOU_KENGEN of D0040 denies access. With a KENGEN value of 3, the third
                ' character is read and the operation name in the message comes from row 173.
                DSP_ERROR_MSG(StatusStrip1, lblERRMSG, M_SYSF_TB(170 + SYS_TANTOU_KENGEN).PARA1 & "操作に対する操作権限がありません。", True)
                txtPSWD1.Focus()
                Exit Function
            End If
            SYS_TANTOU_NEW = M_TANT
            SYS_TRAINING = False
            TANTOU_FLG = True

        Catch ERR As Exception
            ERROR_MESSAGE(Me.Name, "TANTOU_CHECK", ERR.Message)
        End Try
        Return TANTOU_FLG
    End Function

    '***************************************************************
    '*** 操作中止ボタンクリック処理　　　　　　              ***
    '***************************************************************
    Private Sub btnCANCEL_Click(sender As Object, e As EventArgs) Handles btnCANCEL.Click
        Try
            TraceOut("操作開始を中止", 0)
            ' End stops the whole program at once, not just this form.
            txtPSWD1.Focus()
            End

        Catch er As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Showing the panel switches the form to change mode. btnOK_Click then takes its set-password
    ''' path, which still requires the current password in the first box.
    ''' </summary>
    Private Sub btnNEWPSWD_Click(sender As Object, e As EventArgs) Handles btnNEWPSWD.Click
        lblTITLE.Text = "新しいパスワード設定"
        lblMSG.Text = "新しいパスワードを入力してください。"
        lblPSWD1.Text = "現在のパスワード"

        pnlKAKUNIN.Visible = True
        btnSENDPSWD.Visible = False
        btnNEWPSWD.Visible = False
        btnCANCEL.Left = btnNEWPSWD.Left
        btnOK.Image = btnHENKOU.Image

    End Sub

    Private Sub btnSENDPSWD_Click(sender As Object, e As EventArgs) Handles btnSENDPSWD.Click
        Dim SENDMSG As String

        ' The confirmation dialog's text and its default of "NO" are passed through globals before
        ' frm01BACKFORM is shown. frm92KAKUNIN_STS is read after the dialog closes.
        frm92KAKUNIN_DEFAULT = "NO"
        frm92KAKUNIN_TITLE = "確認"
        frm92KAKUNIN_MSG1 = "パスワードを下記メールアドレスに送信しますか。"
        frm92KAKUNIN_MSG2 = "　送信元：" & SYS_MAILADDR
        frm92KAKUNIN_MSG3 = "　送信先：" & M_ONPHRUSR.MAILADR
        SYS_BLACKBACK_FORM = "frm92KAKUNIN"

        Dim frmCONFIRM As New frm01BACKFORM
        frmCONFIRM.ShowDialog()
        ' SYS_FORM_NAME is set again because forms overwrite it when they load.
        SYS_FORM_NAME = Me.Name

        If frm92KAKUNIN_STS = "YES" Then
            ' All buttons stay disabled while the mail is sent and the notice is shown, and they
            ' are re-enabled afterwards.
            btnCANCEL.Enabled = False
            btnSENDPSWD.Enabled = False
            btnNEWPSWD.Enabled = False
            btnOK.Enabled = False
            SENDMSG = "あなたのパスワードは" & "　" & M_ONPHRUSR.PASSWD & " になります。"
            SEND_MAIL(M_ONPHRUSR.MAILADR, "パスワードのお知らせ", SENDMSG)
            frm91KAKUNIN_MSG1 = "あなたのパスワードを"
            frm91KAKUNIN_MSG2 = "　" & M_ONPHRUSR.MAILADR
            frm91KAKUNIN_MSG3 = "に送りました。"
            SYS_BLACKBACK_FORM = "frm91KAKUNIN"

            Dim frmNOTICE As New frm01BACKFORM
            frmNOTICE.ShowDialog()

            btnCANCEL.Enabled = True
            btnSENDPSWD.Enabled = True
            btnNEWPSWD.Enabled = True
            btnOK.Enabled = True

        End If
    End Sub

End Class
