''' <summary>
''' Asks for an import file and two options, exchanging everything with the caller through the
''' SYS_IMP_ globals. Load shows SYS_IMP_NAME and SYS_IMP_FILE and clears SYS_IMP_RET and both
''' flags, so a dialog closed any way but OK reads as cancelled with "0" flags. OK goes on only for
''' an existing file, then writes the path, the flags and "OK".
''' </summary>
Public Class frm86IMPORT

    Private Sub frm86IMPORT_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        lblTITLE.Text = SYS_IMP_NAME
        txtFILE.Text = SYS_IMP_FILE
        SYS_IMP_RET = ""
        SYS_IMP_KBN1 = "0"
        SYS_IMP_KBN2 = "0"

    End Sub

    Private Sub frm86IMPORT_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown

        Select Case e.KeyData
            Case Keys.Escape      '中止
                btnCANCEL_Click(sender, e)
        End Select

    End Sub

    Private Sub btnSANSHO_Click(sender As Object, e As EventArgs) Handles btnSANSHO.Click

        ' Only the file name is prefilled; the filter offers CSV files first and text files
        ' second.
        Dim ofd As New OpenFileDialog With {
            .FileName = IO.Path.GetFileName(txtFILE.Text),
            .Filter = "ＣＳＶファイル(*.csv)|*.csv|テキストファイル(*.txt)|*.txt",
            .Title = "インポートするファイルを選択してください"
        }
        If ofd.ShowDialog() = DialogResult.OK Then
            txtFILE.Text = ofd.FileName
        End If

    End Sub

    ''' <summary>
    ''' Hands the file and the two choices to the caller: SYS_IMP_KBN1 "1" asks to delete all data
    ''' first, SYS_IMP_KBN2 "1" changes the rows that already exist.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        If IO.File.Exists(txtFILE.Text) = False Then
            DSP_ERROR_MSG(StatusStrip1, lblERRMSG, "インポートするファイルがありません。", True)
            Exit Sub
        End If

        SYS_IMP_FILE = txtFILE.Text
        SYS_IMP_KBN1 = IIf(chkKBN1.Checked, "1", "0")
        SYS_IMP_KBN2 = IIf(chkKBN2.Checked, "1", "0")
        SYS_IMP_RET = "OK"
        Me.Close()

    End Sub

    Private Sub btnCANCEL_Click(sender As Object, e As EventArgs) Handles btnCANCEL.Click

        SYS_IMP_RET = ""
        Me.Close()

    End Sub

End Class
