''' <summary>
''' 管理予算. No menu reaches it today; frm01BACKFORM opens it with New and ShowDialog.
''' </summary>
Public Class frm56管理予算
    Inherits System.Windows.Forms.Form
End Class
