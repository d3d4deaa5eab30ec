''' <summary>
''' Yes/no dialog that works through two module variables. On load it shows frm20_MSG and presets
''' frm20_RET to "NO". Only the OK button changes it to "YES" before closing.
''' </summary>
Public Class frm90MSGBOX

    Private Sub frm20MSGBOX_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        lblMSG.Text = frm20_MSG

        frm20_RET = "NO"


    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        frm20_RET = "YES"

        Me.Close()

    End Sub

    Private Sub btnNO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNO.Click

        Me.Close()

    End Sub
End Class
