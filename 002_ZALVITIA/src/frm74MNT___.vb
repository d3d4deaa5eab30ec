' A Windows Forms form split across partial class files: the constructor calls
' InitializeComponent, and Dispose releases the designer's components container before handing off
' to the base Form. Controls are declared WithEvents so that Handles clauses can bind to their
' events, and two Integer fields hold form-level state.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm74MNT_商品
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Form still disposes even if disposing the
        ' container throws.
        Try
            ' The container is disposed only on an explicit Dispose call, not during finalization,
            ' and only when it was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnHENKO As Button
    Friend WithEvents txtKINOU03 As TextBox
    Friend WithEvents Label32 As Label
    Friend WithEvents pnlBAIKA2 As Panel
    Friend WithEvents Label52 As Label
    Friend WithEvents txtTEIKA As TextBox
    Friend WithEvents pnlBARA As Panel
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents txtBARA As TextBox
    Friend WithEvents lblBARAMEI As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label43 As Label
    Friend WithEvents Label48 As Label
    Friend WithEvents Label49 As Label
    Friend WithEvents txtCODE As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents picHELP As PictureBox
    Friend WithEvents lblTITLE As Label
    Friend WithEvents btnJAN_HENKO As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents Label39 As Label
    Friend WithEvents timDIRECT As Timer
    Friend WithEvents ToolTip1 As ToolTip

    ''' <summary>
    ''' Starts at -1, whereas KENSAKU below starts at the Integer default of 0.
    ''' </summary>
    Dim SELIDX As Integer = -1

    Dim KENSAKU As Integer

End Class
