Public Class frm82MNT_色割付
    Inherits System.Windows.Forms.Form
End Class
