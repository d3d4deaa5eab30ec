''' <summary>
''' Modal final screen shown after the install steps finish; closing it lets the installer form
''' close too.
''' </summary>
Public Class frm20END

    Private Sub frm20END_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        btnFOCUS.Top = 500
        Me.ActiveControl = btnFOCUS
    End Sub

    Private Sub btnNEXT_Click(sender As Object, e As EventArgs) Handles btnNEXT.Click
        Me.Close()
    End Sub
End Class
