''' <summary>
''' Dark backdrop behind the Installer's dialogs; opens the form named by SYS_BLACKBACK_FORM.
''' The designer part is ZALVITIA's frm01BACKFORM.Designer.vb.
''' </summary>
Public Class frm01BACKFORM
    Private Sub frm01BACKFORM_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Bounds = Screen.PrimaryScreen.Bounds
        Timer1.Enabled = True
    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Select Case SYS_BLACKBACK_FORM
            Case "frm20MSGBOX"
                Dim frm As New frm90MSGBOX
                frm.ShowDialog()
        End Select
        Me.Close()
    End Sub
End Class
