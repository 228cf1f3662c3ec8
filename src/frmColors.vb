Public Class frmColors
    Inherits System.Windows.Forms.Form
End Class
