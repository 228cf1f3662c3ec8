Public Class frmPerfCount
    Inherits System.Windows.Forms.Form
End Class
