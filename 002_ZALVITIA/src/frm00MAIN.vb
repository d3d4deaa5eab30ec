' Declares the designer half of the main form: the controls it shows, numbered as per-key panel,
' label and button sets, plus picture boxes, a timer and version and user labels, alongside
' unsized control arrays and a public integer field. The imports bring the ZALVITIA module and
' class members into scope so the rest of the class can call them unqualified. The constructor
' builds the controls, and Dispose releases the component container before the base form tears
' down.
Imports ZALVITIA.cmALT
Imports ZALVITIA.cmBAT
Imports ZALVITIA.cmCAS
Imports ZALVITIA.cmCHK
Imports ZALVITIA.cmCLS
Imports ZALVITIA.cmCMN
Imports ZALVITIA.cmCNV
Imports ZALVITIA.cmDAT
Imports ZALVITIA.cmSUB
Imports ZALVITIA.clsMAIN
Imports ZALVITIA.clsFKEY
Imports ZALVITIA.clsPRINT
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm00MAIN
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers attach to these controls through Handles clauses, and
    ''' reassigning a field moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents lblNO7 As System.Windows.Forms.Label
    Friend WithEvents pnlFKEY06 As System.Windows.Forms.Panel
    Friend WithEvents lblNO6 As System.Windows.Forms.Label
    Friend WithEvents pnlFKEY05 As System.Windows.Forms.Panel
    Friend WithEvents pnlFKEY01 As System.Windows.Forms.Panel
    Friend WithEvents pnlFKEY02 As System.Windows.Forms.Panel
    Friend WithEvents lblNO2 As System.Windows.Forms.Label
    Friend WithEvents pnlFKEY03 As System.Windows.Forms.Panel
    Friend WithEvents lblNO3 As System.Windows.Forms.Label
    Friend WithEvents pnlFKEY04 As System.Windows.Forms.Panel
    Friend WithEvents lblNO4 As System.Windows.Forms.Label
    Friend WithEvents pnlFKEY17 As System.Windows.Forms.Panel
    Friend WithEvents lblNO17 As System.Windows.Forms.Label
    Friend WithEvents btnFKEY17 As System.Windows.Forms.Button
    Friend WithEvents pnlFKEY16 As System.Windows.Forms.Panel
    Friend WithEvents lblNO16 As System.Windows.Forms.Label
    Friend WithEvents btnFKEY16 As System.Windows.Forms.Button
    Friend WithEvents pnlFKEY15 As System.Windows.Forms.Panel
    Friend WithEvents lblNO15 As System.Windows.Forms.Label
    Friend WithEvents btnFKEY15 As System.Windows.Forms.Button
    Friend WithEvents pnlFKEY14 As System.Windows.Forms.Panel
    Friend WithEvents lblNO14 As System.Windows.Forms.Label
    Friend WithEvents btnFKEY14 As System.Windows.Forms.Button
    Friend WithEvents pnlFKEY13 As System.Windows.Forms.Panel
    Friend WithEvents lblNO13 As System.Windows.Forms.Label
    Friend WithEvents btnFKEY13 As System.Windows.Forms.Button
    Friend WithEvents pnlFKEY12 As System.Windows.Forms.Panel
    Friend WithEvents lblNO12 As System.Windows.Forms.Label
    Friend WithEvents btnFKEY12 As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents picCSV As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblVERSION As System.Windows.Forms.Label
    ''' <summary>
    ''' Declared WithEvents so its Tick event can be handled by name.
    ''' </summary>
    Friend WithEvents timEND As System.Windows.Forms.Timer
    Friend WithEvents lblCHAIN As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblUSERID As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents pnlFKEY21 As System.Windows.Forms.Panel
    Friend WithEvents lblNO21 As System.Windows.Forms.Label
    Friend WithEvents btnFKEY21 As System.Windows.Forms.Button
    Friend WithEvents pnlFKEY20 As System.Windows.Forms.Panel
    Friend WithEvents lblNO20 As System.Windows.Forms.Label
    Friend WithEvents btnFKEY20 As System.Windows.Forms.Button
    Friend WithEvents pnlFKEY19 As System.Windows.Forms.Panel
    Friend WithEvents lblNO19 As System.Windows.Forms.Label
    Friend WithEvents btnFKEY19 As System.Windows.Forms.Button
    Friend WithEvents pnlFKEY18 As System.Windows.Forms.Panel
    Friend WithEvents lblNO18 As System.Windows.Forms.Label
    Friend WithEvents btnFKEY18 As System.Windows.Forms.Button
    ''' <summary>
    ''' The short type name relies on a project-level import of System.Windows.Forms, because this
    ''' file imports only the ZALVITIA modules and SqlClient.
    ''' </summary>
    Friend WithEvents picKPOS_ONLINE As PictureBox

    ''' <summary>
    ''' Public and starting at zero, so other classes can read or change it at any time.
    ''' </summary>
    Public JIKKOU As Integer = 0
    ''' <summary>
    ''' These arrays are declared without a size and stay Nothing until assigned, so indexing them
    ''' earlier throws a NullReferenceException.
    ''' </summary>
    Private pnlFKEY() As System.Windows.Forms.Panel
    Private lblCALEN() As System.Windows.Forms.Label
    Private lblURI() As System.Windows.Forms.Label
    Private lblSIIRE() As System.Windows.Forms.Label

    ''' <summary>
    ''' InitializeComponent has to run first so that every WithEvents field holds a live control
    ''' before any other code touches it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block ensures the base form is disposed even if disposing the container
        ' throws.
        Try
            ' The components container can be Nothing when the form holds no non-control
            ' components. When disposing is False, the call comes from finalization, and managed
            ' objects must be left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base class releases the window handle and the child controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
