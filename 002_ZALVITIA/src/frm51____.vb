''' <summary>
''' 買掛管理. No menu reaches it today; frm00MAIN opens it with New and ShowDialog.
''' </summary>
Public Class frm51買掛管理
    Inherits System.Windows.Forms.Form
End Class
