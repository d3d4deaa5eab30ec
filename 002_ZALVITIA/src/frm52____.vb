''' <summary>
''' Records a payment against one supplier's month of accounts payable, using the shared D_SIIRESAKI
''' record. Load shows the outstanding balance and selects the first payment method. The update
''' handler checks the amount, then fills the D_KKKE fields from D_SIIRESAKI and the form. The
''' Escape, Add and F12 keys call the same handlers as the buttons.
''' </summary>
Public Class frm52買掛支払
    Private Sub frm52買掛支払_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        lblSIMEYM.Text = D_SIIRESAKI.年月
        lblSIIRE.Text = D_SIIRESAKI.仕入先コード & " " & D_SIIRESAKI.仕入先名
        ' The balance shown is payable minus paid: 50000 minus 20000 displays "30,000円".
        lblKAIKAKE.Text = (D_SIIRESAKI.買掛金額 - D_SIIRESAKI.支払金額).ToString("#,0") & "円"

        txtSHIHARAI.Text = 0

        cmbHOUHOU.Items.Clear()
        cmbHOUHOU.Items.Add("現金")
        cmbHOUHOU.Items.Add("手形")
        cmbHOUHOU.SelectedIndex = 0

    End Sub

    Private Sub frm52買掛支払_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyData
            Case Keys.Escape '戻る
                Me.btnCANCEL_Click(sender, e)
            Case Keys.Add, Keys.F12
                Me.btnUPDATE_Click(sender, e)
            Case Else
                '処理なし
        End Select

    End Sub


    '● 買掛支払
    Private Sub btnUPDATE_Click(sender As Object, e As EventArgs) Handles btnUPDATE.Click

        lblERRMSG.Text = ""

        ' IsNumeric also accepts decimal text, which CInt below rounds to a whole number.
        If Not IsNumeric(txtSHIHARAI.Text) Then
            lblERRMSG.Text = "支払金額を数値で入力してください。"
            Exit Sub
        End If

        D_KKKE.D0010 = D_SIIRESAKI.年月
        D_KKKE.D0020 = D_SIIRESAKI.仕入先コード

        ' The index follows the order of the items added in Load: 0 is 現金 and 1 is 手形.
        D_KKKE.D0040 = cmbHOUHOU.SelectedIndex
        D_KKKE.D0050 = Now().ToString("yyyyMMdd")
        ' With nothing paid yet, D0030 is simply the entered amount.
        If D_SIIRESAKI.支払金額 = 0 Then
            D_KKKE.D0030 = CInt(txtSHIHARAI.Text)
        Else
            ' D0030 keeps the running paid total, not this payment alone; e.g. 10,000 already paid
            ' plus 5,000 entered stores 15,000. Blank or non-numeric text is rejected above.
            D_KKKE.D0030 = D_SIIRESAKI.支払金額 + CInt(txtSHIHARAI.Text)
        End If

        lblERRMSG.Text = "買掛支払の登録に失敗しました。"
        Me.Close()

    End Sub

    Private Sub btnCANCEL_Click(sender As Object, e As EventArgs) Handles btnCANCEL.Click
        Me.Close()
    End Sub
End Class
