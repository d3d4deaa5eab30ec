' Shows a yes/no confirmation dialog whose title and three message lines come from shared
' frm92KAKUNIN_ variables, and logs each non-empty message. The answer goes back through
' frm92KAKUNIN_STS as "YES" or "NO", and the shared current-form name is swapped in on load and
' restored on close.
Option Explicit On

Public Class frm92選択
    Private Sub frm92KAKUNIN_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The caller's form name is kept here so that FormClosing can restore it.
        SYS_FORM_NAME_SAVE = SYS_FORM_NAME
        SYS_FORM_NAME = Me.Name
        Me.TopMost = True

        Me.lblTITLE.Text = frm92KAKUNIN_TITLE
        Me.lblMSG1.Text = frm92KAKUNIN_MSG1
        Me.lblMSG2.Text = frm92KAKUNIN_MSG2
        Me.lblMSG3.Text = frm92KAKUNIN_MSG3
        lblERRMSG.Text = ""

        If frm92KAKUNIN_MSG1 <> "" Then
            TraceOut(frm92KAKUNIN_MSG1, 0)
        End If
        If frm92KAKUNIN_MSG2 <> "" Then
            TraceOut(frm92KAKUNIN_MSG2, 0)
        End If
        If frm92KAKUNIN_MSG3 <> "" Then
            TraceOut(frm92KAKUNIN_MSG3, 0)
        End If

        ' フォーカスのセット
        If frm92KAKUNIN_DEFAULT = "YES" Then
            ' Only the exact string "YES" puts the first focus on the yes button; any other value
            ' sends it to btnFOCUS.
            Me.ActiveControl = btnYES
        Else
            Me.ActiveControl = btnFOCUS
        End If
        btnFOCUS.Top = 500  ' フォーカスの移行を見にくくするため

        '------------------------------------------------------------
        '入出金　取消の時は、親フォームの正面に表示するため
        '------------------------------------------------------------
        If SYS_NYUSYUKIN_TORIKESHI = 1 Then
            ' The original left position is kept in frm92KAKUNIN_LEFT, and either button resets it
            ' to 0.
            frm92KAKUNIN_LEFT = Me.Left
            Me.Left = 100
        End If
    End Sub
    Private Sub frm92選択_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        SYS_FORM_NAME = SYS_FORM_NAME_SAVE


    End Sub
    Private Sub frm92KAKUNIN_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape goes to the no handler and F12 goes to the yes handler.
        Select Case e.KeyData
            Case Keys.Escape

                Call btnNO_Click(sender, e)
            Case Keys.F12

                Call btnYES_Click(sender, e)
        End Select
    End Sub
    Private Sub btnYES_Click(sender As Object, e As EventArgs) Handles btnYES.Click

        TraceOut("【はい】をクリック", 0)
        frm92KAKUNIN_STS = "YES"
        frm92KAKUNIN_LEFT = 0

        Me.Close()
    End Sub

    Private Sub btnNO_Click(sender As Object, e As EventArgs) Handles btnNO.Click

        TraceOut("【いいえ】をクリック", 0)
        frm92KAKUNIN_STS = "NO"
        frm92KAKUNIN_LEFT = 0

        Me.Close()
    End Sub
End Class
