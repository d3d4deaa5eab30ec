''' <summary>
''' Shows an operation help page in an embedded browser, chosen by the global help name, and keeps
''' the global current-form name pointing at this form while open, restoring the caller's name on
''' close.
''' </summary>
Public Class frm07OperationManual
    Private Sub frm08OperationManual_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'フォーム名 2010/09/09
        SYS_FORM_NAME_SAV2 = SYS_FORM_NAME				'2011/10/20
        SYS_FORM_NAME = Me.Name					'2011/10/20

        ' Lets the form's KeyDown see Escape and F12 before the focused browser control does.
        Me.KeyPreview = True
        lblKUBUN.Text = SYS_HELP_NAME

        ' Only the document title shows the index page and the INDEX button; any other help name
        ' opens the PDF of that name on the web server.
        If SYS_HELP_NAME = "ＯＮレジ　ドキュメント" Then
            btnINDEX.Visible = True
            WebBrowser1.Navigate("http://pos-docs.example/download2.htm")
        Else
            btnINDEX.Visible = False
            WebBrowser1.Navigate("http://pos-docs.example/help/" & SYS_HELP_NAME & ".pdf")    'Webサーバを参照する
        End If

    End Sub
    'フォーム名 2010/09/09
    Private Sub ME_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        SYS_FORM_NAME = SYS_FORM_NAME_SAV2					'2011/10/20
    End Sub

    Private Sub frm41ARIDAKA_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyData
            Case Keys.Escape
                btnCANCEL_Click(sender, e)
            Case Keys.F12
                ' F12 works only while the INDEX button is visible, which is only for the document
                ' title.
                If btnINDEX.Visible = True Then
                    btnINDEX_Click(sender, e)
                End If
        End Select
    End Sub
    Private Sub btnINDEX_Click(sender As Object, e As EventArgs) Handles btnINDEX.Click
        WebBrowser1.Navigate("http://pos-docs.example/download2.htm")    'Webサーバを参照する
    End Sub

    ''' <summary>
    ''' Close raises FormClosing, which restores the saved form name.
    ''' </summary>
    Private Sub btnCANCEL_Click(sender As Object, e As EventArgs) Handles btnCANCEL.Click
        Me.Close()
    End Sub

End Class
