' Declares the form's three buttons and its private state: unsized label and text box arrays, page
' counters, a mode string and a DSP_DATA_REC array with an integer count.
Option Strict On
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm80MNT_仕訳基本
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these buttons' events.
    ''' </summary>
    Friend WithEvents btnRESET As System.Windows.Forms.Button
    Friend WithEvents btnEXPORT As System.Windows.Forms.Button
    Friend WithEvents btnIMPORT As System.Windows.Forms.Button

#Region "変数定義"
    Dim START_FLG As Integer
    Dim HENKO_IDX As Integer

    ''' <summary>
    ''' Declared without bounds, these arrays are Nothing until sized or assigned.
    ''' </summary>
    Dim lblFLD_A() As Label
    Dim lblFLD_B() As Label
    Dim txtFLD_C() As TextBox
    Dim txtFLD_D() As TextBox

    Dim txtFLD_E() As TextBox
    Dim txtFLD_F() As TextBox

    Dim MAX_PAGE As Integer '最大ページ数
    Dim NOW_PAGE As Integer '現在のページ数

    Dim SEL_MODE As String 'モード

    Dim DSP_DATA_TB() As DSP_DATA_REC
    Dim DSP_DATA_CNT As Integer

#End Region

End Class
