' A Windows Forms window that declares its controls: a row of labels, three panels of buttons each
' with a cancel button, a title and message area, a close button, four context menus with their
' items, a timer, and a panel with a text box and update button. The constructor builds the
' controls through InitializeComponent. Dispose releases the shared component container and then
' the form itself. Unsized control arrays and two integer fields hold per-form state for the
' form's other code.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm88MNT_プリセット
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers declared with Handles attach to these controls, and assigning a new
    ''' control to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents lblTABKEY4 As Label
    Friend WithEvents lblTABKEY3 As Label
    Friend WithEvents lblTABKEY2 As Label
    Friend WithEvents lblTABKEY1 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents pnlTORIHIKI As Panel
    Friend WithEvents btnSNBKEY05 As Button
    Friend WithEvents btnSNEB_CANCEL As Button
    Friend WithEvents btnSNBKEY02 As Button
    Friend WithEvents btnSNBKEY04 As Button
    Friend WithEvents btnSNBKEY03 As Button
    Friend WithEvents btnSNBKEY01 As Button
    Friend WithEvents pnlTORIHIKI2 As Panel
    Friend WithEvents Button1 As Button
    Friend WithEvents btnHRAI_CANCEL As Button
    Friend WithEvents btnTRIKEY08 As Button
    Friend WithEvents btnTRIKEY07 As Button
    Friend WithEvents btnTRIKEY06 As Button
    Friend WithEvents btnTRIKEY05 As Button
    Friend WithEvents btnTRIKEY02 As Button
    Friend WithEvents btnTRIKEY04 As Button
    Friend WithEvents btnTRIKEY03 As Button
    Friend WithEvents btnTRIKEY01 As Button
    Friend WithEvents pnlTORIHIKI3 As Panel
    Friend WithEvents Button2 As Button
    Friend WithEvents btnHRAI_CANCEL2 As Button
    Friend WithEvents btnTRIKEY16 As Button
    Friend WithEvents btnTRIKEY15 As Button
    Friend WithEvents btnTRIKEY14 As Button
    Friend WithEvents btnTRIKEY13 As Button
    Friend WithEvents btnTRIKEY10 As Button
    Friend WithEvents btnTRIKEY12 As Button
    Friend WithEvents btnTRIKEY11 As Button
    Friend WithEvents btnTRIKEY09 As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents picHELP As PictureBox
    Friend WithEvents lblTITLE As Label
    Friend WithEvents lblMSG As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents btnCLOSE As Button
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents ContextMenuStrip1_1 As ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1_2 As ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1_3 As ToolStripMenuItem
    Friend WithEvents ContextMenuStrip2 As ContextMenuStrip
    Friend WithEvents ContextMenuStrip2_1 As ToolStripMenuItem
    Friend WithEvents ContextMenuStrip2_2 As ToolStripMenuItem
    Friend WithEvents ContextMenuStrip3 As ContextMenuStrip
    Friend WithEvents ContextMenuStrip3_1 As ToolStripMenuItem
    Friend WithEvents ContextMenuStrip3_2 As ToolStripMenuItem
    Friend WithEvents ContextMenuStrip4 As ContextMenuStrip
    Friend WithEvents ContextMenuStrip4_1 As ToolStripMenuItem
    Friend WithEvents ContextMenuStrip4_2 As ToolStripMenuItem
    Friend WithEvents timPSET_MENU As Timer
    Friend WithEvents txtTABNAME As TextBox
    Friend WithEvents pnlTABUPD As Panel
    Friend WithEvents lblTABNAME_END As Label
    Friend WithEvents lblTABNAME As Label
    Friend WithEvents btnTABNAME_UPD As Button

    ''' <summary>
    ''' These arrays are declared without a size, so each stays Nothing until code assigns it, and
    ''' indexing one before then throws a NullReferenceException.
    ''' </summary>
    Dim lblTABKEY() As Label        'ボタンLabel 番号
    Dim btnSHOKEY() As Button       'ボタン 商品
    Dim lblTANKA() As Label         'Label 商品単価
    Dim btnTABNEB() As Button       '画面移動 ボタン
    Dim btnNEBKEY() As Button
    Dim btnTRIKEY() As Button       '取引キー
    Dim btnKINOU() As Button
    Dim lblTRINAM() As Label
    Dim lblTRIKIN() As Label
    ''' <summary>
    ''' Both integers start at 0 until code assigns them.
    ''' </summary>
    Dim PKEY_MENU_NO As Integer
    Dim SEL_TABNO As Integer

    ''' <summary>
    ''' InitializeComponent must run before anything reads the WithEvents fields, since until then
    ''' they are Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if disposing the container throws.
        Try
            ' disposing is False when called from the finalizer, where managed objects must not be
            ' touched, and components can be Nothing when no component was placed in the
            ' container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
