' Lets the user type or browse for an install folder. Next stores it in shared SYS_PATH_FORM,
' opens frm10MEISAI modally and then sets SYS_END to "END"; Back clears both values.
Imports System.IO.Compression
Public Class frm05BASYO
    Private Sub frm05BASYO_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.btnFOCUS.Top = 500
        ' Focus starts on btnFOCUS rather than on the path box.
        Me.ActiveControl = Me.btnFOCUS

    End Sub
    Private Sub btnBACK_Click(sender As Object, e As EventArgs) Handles btnBACK.Click

        ' Clearing both shared values signals that the user backed out.
        SYS_PATH_FORM = ""
        SYS_END = ""
        Me.Close()

    End Sub

    Private Sub btnNEXT_Click(sender As Object, e As EventArgs) Handles btnNEXT.Click

        ' The path is stored as typed, with no check here.
        SYS_PATH_FORM = txtPATH.Text

        Dim f10FrmMeisai = New frm10MEISAI
        f10FrmMeisai.ShowDialog()

        ' Set only after the modal details dialog closes.
        SYS_END = "END"
        Me.Close()

    End Sub

    Private Sub btnKENSAKU_Click(sender As Object, e As EventArgs) Handles btnKENSAKU.Click

        'フォルダ選択ダイアログの表示
        'ダイアログボックスのインスタンスを作成
        Dim fbd As New FolderBrowserDialog
        '上部に表示する説明テキストを指定する
        fbd.Description = "インストールするフォルダを指定してください。"
        'ルートフォルダを指定する
        fbd.RootFolder = Environment.SpecialFolder.MyComputer
        '最初に選択するフォルダを指定する
        fbd.SelectedPath = "C:"
        'ダイアログを表示する

        If fbd.ShowDialog(Me) = DialogResult.OK Then
            '選択されたフォルダを表示する
            Me.txtPATH.Text = fbd.SelectedPath
        End If
    End Sub

End Class
