''' <summary>
''' Links this PC to a chain by its MAC address. On load, each of the machine's MAC addresses is
''' looked up with M_ONPHRUSR_GET, and the first match prefills the chain code and marks the save as
''' an update. The update button checks the chain code and password against the chain record from
''' M_CHAIN_GET, then saves through M_ONPHRUSR_UPD or M_ONPHRUSR_INS. After an insert it fills
''' entries 1 and 2 of M_SYSF_TB and mirrors them into W_SYSF_TB. The global form name is saved at
''' load and restored at close.
''' </summary>
Public Class frm93ユーザーＩＤ取得
    Private UPDKBN As String
    Private MACADDR As String

    '----------------------------------------------------------------------
    '機能：フォームロード時処理
    '引数：なし
    '戻値：なし
    '備考：
    '----------------------------------------------------------------------
    Private Sub frm93ユーザーＩＤ取得_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Keeps the caller's form name so FormClosing can put it back when this dialog closes.
        SYS_FORM_NAME_SAVE = SYS_FORM_NAME
        SYS_FORM_NAME = Me.Name

        UPDKBN = ""
        MACADDR = ""

        txtCHAIN.Text = ""
        txtPSWD.Text = ""

        ' If no address matches, UPDKBN stays empty and MACADDR keeps the last address tried,
        ' which a later insert then uses. With MAC_ADDR_CNT at zero it stays empty.
        For SEQ As Integer = 0 To MAC_ADDR_CNT - 1
            MACADDR = MAC_ADDR(SEQ)
            If M_ONPHRUSR_GET("MACADDR", MACADDR) = True Then
                txtCHAIN.Text = M_ONPHRUSR.CHAIN
                UPDKBN = "UPD"
                MACADDR = MAC_ADDR(SEQ)
                Exit For
            End If
        Next
    End Sub


    '----------------------------------------------------------------------
    '機能：フォームクローズ時処理
    '引数：なし
    '戻値：なし
    '備考：
    '----------------------------------------------------------------------
    Private Sub frm93ユーザーＩＤ取得_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        SYS_FORM_NAME = SYS_FORM_NAME_SAVE

    End Sub


    '----------------------------------------------------------------------
    '機能：チェーンコード入力処理
    '引数：なし
    '戻値：なし
    '備考：
    '----------------------------------------------------------------------
    Private Sub txtCHAIN_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCHAIN.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            Me.txtPSWD.Focus()

        ElseIf (e.KeyChar < ChrW(48) Or ChrW(57) < e.KeyChar) _
                    And e.KeyChar <> vbBack Then
            e.Handled = True
        End If
    End Sub


    '----------------------------------------------------------------------
    '機能：パスワード入力処理
    '引数：なし
    '戻値：なし
    '備考：
    '----------------------------------------------------------------------
    Private Sub txtPSWD_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPSWD.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            Me.btnUPDATE.Focus()
        End If
    End Sub


    '----------------------------------------------------------------------
    '機能：更新ボタンクリックイベント
    '引数：なし
    '戻値：なし
    '備考：
    '----------------------------------------------------------------------
    Private Sub btnUPDATE_Click(sender As Object, e As EventArgs) Handles btnUPDATE.Click

        lblERRMSG.Text = ""

        If txtCHAIN.Text = "" Then
            lblERRMSG.Text = "チェーンＩＤを入力してください"
            txtCHAIN.Focus()
            Exit Sub
        End If

        If txtPSWD.Text = "" Then
            lblERRMSG.Text = "パスワードを入力してください"
            txtPSWD.Focus()
            Exit Sub
        End If

        'チェーン情報チェック
        Dim CHAINCD As Integer
        ' TryParse also fails on overflow, such as "99999999999". OrElse skips the lookup in that
        ' case, and an unknown chain gets the same message as a wrong password.
        If Integer.TryParse(txtCHAIN.Text, CHAINCD) = False OrElse M_CHAIN_GET(CHAINCD) = False Then
            lblERRMSG.Text = "チェーンＩＤ又はパスワードに誤りがあります。"
            txtCHAIN.Focus()
            Exit Sub
        End If

        If M_CHAIN.CHAPSWD <> txtPSWD.Text Then
            lblERRMSG.Text = "チェーンＩＤ又はパスワードに誤りがあります。"
            txtCHAIN.Focus()
            Exit Sub
        End If

        ' Each failed check above exits without closing, so the user can correct the input and
        ' retry.
        M_ONPHRUSR.MACADDR = MACADDR
        M_ONPHRUSR.CHAIN = CInt(txtCHAIN.Text)
        ' PCNAME stays blank on update and is only set to the machine name on insert.
        M_ONPHRUSR.PCNAME = ""

        If UPDKBN = "UPD" Then
            'ユーザチェーン情報更新
            If M_ONPHRUSR_UPD() = False Then
                lblERRMSG.Text = "ユーザー情報の変更に失敗しました"
                Exit Sub
            End If

        Else
            M_ONPHRUSR.PCNAME = Environment.MachineName

            'ユーザチェーン情報登録
            If M_ONPHRUSR_INS() = False Then
                lblERRMSG.Text = "ユーザー情報の登録に失敗しました"
                Exit Sub
            End If

            ' Reads the row back by MAC address to obtain the USERID stored with it.
            If M_ONPHRUSR_GET("MACADDR", MACADDR) = True Then
                'システム環境設定（ユーザＩＤ）
                M_SYSF_TB(1).PARA2 = M_ONPHRUSR.USERID
                M_SYSF_TB(1).PARA3 = Now.ToString("yyyy/MM/dd")
                M_SYSF_TB(1).PARA4 = ""

                ' W_SYSF_TB slot 0 receives entry 1 and slot 1 receives entry 2, one position
                ' lower.
                W_SYSF_TB(0) = M_SYSF_TB(1)

                ' チェーン情報を保管
                M_SYSF_TB(2).PARA1 = M_CHAIN.CHACODE
                M_SYSF_TB(2).PARA2 = M_CHAIN.CHANAME
                M_SYSF_TB(2).PARA3 = M_CHAIN.CHAPSWD
                M_SYSF_TB(2).PARA4 = M_CHAIN.CHASVER

                W_SYSF_TB(1) = M_SYSF_TB(2)

            End If
        End If

        ' Closing raises FormClosing, which restores the saved form name.
        Me.Close()

    End Sub


    '----------------------------------------------------------------------
    '機能：キャンセルボタンクリックイベント
    '引数：なし
    '戻値：なし
    '備考：
    '----------------------------------------------------------------------
    Private Sub btnCANCEL_Click(sender As Object, e As EventArgs) Handles btnCANCEL.Click
        End
    End Sub

End Class
