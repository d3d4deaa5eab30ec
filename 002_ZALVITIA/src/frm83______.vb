Public Class frm83バーコードシール
    Inherits System.Windows.Forms.Form
End Class
