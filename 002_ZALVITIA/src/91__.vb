''' <summary>
''' Shows a confirmation or error dialog whose title and up to three message lines come from shared
''' variables set before it opens, logging each non-empty line. Load swaps this form's name into
''' SYS_FORM_NAME and keeps the previous name, which the 了解 button puts back before closing.
''' </summary>
Public Class frm91確認

    Private Sub frm91KAKUNIN_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '### 20201027 ADD START
        ' 自ＩＤを親ＩＤに移し変わり元の親ＩＤを自ＩＤに戻す
        SYS_FORM_NAME_SAVE = SYS_FORM_NAME
        SYS_FORM_NAME = Me.Name
        '### 20201027 ADD END

        Me.TopMost = True

        ' A title of exactly "エラー" turns the header panel red; any other title keeps the
        ' designer's colour.
        If frm91KAKUNIN_TITLE = "エラー" Then
            Panel1.BackColor = Color.Red
        Else
        End If

        lblTITLE.Text = frm91KAKUNIN_TITLE
        lblMSG1.Text = frm91KAKUNIN_MSG1
        lblMSG2.Text = frm91KAKUNIN_MSG2
        lblMSG3.Text = frm91KAKUNIN_MSG3
        lblERRMSG.Text = ""

        ' Only non-empty message lines are traced, so unused lines add nothing to the log.
        If frm91KAKUNIN_MSG1 <> "" Then
            TraceOut(frm91KAKUNIN_MSG1, 0)
        End If
        If frm91KAKUNIN_MSG2 <> "" Then
            TraceOut(frm91KAKUNIN_MSG2, 0)
        End If
        If frm91KAKUNIN_MSG3 <> "" Then
            TraceOut(frm91KAKUNIN_MSG3, 0)
        End If

    End Sub

    ''' <summary>
    ''' The saved name is restored only here, so this handler must run before the form closes for
    ''' the previous form name to come back.
    ''' </summary>
    Private Sub btnYES_Click(sender As Object, e As EventArgs) Handles btnYES.Click

        TraceOut("【了解】をクリック", 0)

        '### 20201027 ADD START
        ' 自ＩＤを親ＩＤに移し変わり元の親ＩＤを自ＩＤに戻す
        SYS_FORM_NAME = SYS_FORM_NAME_SAVE
        '### 20201027 ADD END

        Me.Close()

    End Sub
End Class
