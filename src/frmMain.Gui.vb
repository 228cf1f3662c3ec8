Imports System.Math
Imports FX_LAB.PixelToolBox

' Direct X
Imports Microsoft.DirectX
Imports Microsoft.DirectX.Direct3D
Imports Microsoft.DirectX.Direct3DX

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "GUI"

#End Region


#Region "Control Panel"

#End Region

End Class
