''' <summary>
''' Form that closes itself when its back button is clicked, which hands control back to the code
''' that showed it.
''' </summary>
Public Class frm30KIYAKU

    Private Sub frm30KIYAKU_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnBACK_Click(sender As Object, e As EventArgs) Handles btnBACK.Click

        Me.Close()

    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub
End Class
