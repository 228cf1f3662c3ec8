Imports System.Math

' Direct X
Imports Microsoft.DirectX
Imports Microsoft.DirectX.Direct3D

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "GUI"

#End Region


#Region "Control Panel"

#End Region

End Class
