Public Class frmAcc
    Inherits System.Windows.Forms.Form
End Class
