''' <summary>
''' Shows the area under the pointer on the source image enlarged (UserInteract.MagnifyImage).
''' </summary>
Public Class frmMagnifier
End Class
