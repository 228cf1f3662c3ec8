Public Class frmProtect
    Inherits System.Windows.Forms.Form
End Class
