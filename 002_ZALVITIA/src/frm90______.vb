' Lets the user pick the chain to work with from those loaded by M_CHAIN_GETALL, storing the
' choice in M_CHAIN and the user's chain code before closing.
Option Explicit On
Option Strict Off

Public Class frm90チェーン切替

    Private Sub frm90チェーン切替_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblERRMSG.Text = ""
        '
        cmbDBPATH.Items.Clear()
        If M_CHAIN_GETALL() Then
            For i As Integer = 0 To M_CHAIN_CNT - 1
                ' Items are added in table order, so the list index equals the M_CHAIN_TB index
                ' used on start.
                cmbDBPATH.Items.Add(M_CHAIN_TB(i).CHACODE + " " + M_CHAIN_TB(i).CHANAME)
            Next
        End If
    End Sub

    Private Sub btnSTART_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSTART.Click
        lblERRMSG.Text = ""
        If cmbDBPATH.SelectedIndex < 0 Then
            lblERRMSG.Text = "チェーンを選んでください"
            Exit Sub
        End If
        M_CHAIN = M_CHAIN_TB(cmbDBPATH.SelectedIndex)
        M_ONPHRUSR.CHAIN = M_CHAIN.CHACODE
        '
        Me.Close()

    End Sub

    Private Sub btnCANCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCEL.Click
        End
    End Sub
End Class
