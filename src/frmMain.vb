' Holds the fields of the main window's partial form class: the controls kept in the designer
' region, and the form's working state for images, crop bounds, pointer positions, pens and a
' Direct3D scene. The event-enabled controls can be bound to handlers through Handles clauses. The
' integer crop fields and the Point fields are plain values that code elsewhere in the class, or
' outside it through the Public ones, reads and updates. Importing the Directory, File, Brushes
' and Math classes brings their shared members into scope, so the rest of the class can call them
' unqualified.
Imports System.Threading
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Timers
Imports System
Imports System.Numerics
Imports System.Runtime.InteropServices
Imports System.IO.Compression
Imports System.IO.Directory
Imports System.IO.File
Imports System.Security.Cryptography
Imports System.ComponentModel.Container
Imports System.Drawing.Brushes
Imports Microsoft.DirectX
Imports Microsoft.DirectX.Direct3D
Imports System.Math
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring a control WithEvents lets any method handle its events through a Handles clause.
    ''' Assigning a new object to the field moves those handlers to the new object. The Visual
    ''' Studio designer rewrites this region, so hand edits here can be lost.
    ''' </summary>
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents chkZoom As System.Windows.Forms.CheckBox
    Friend WithEvents panSendToPS As System.Windows.Forms.Panel
    Friend WithEvents panSendToPaint As System.Windows.Forms.Panel
    ''' <summary>
    ''' Four of these six buttons use the on/off type and two use the click type. A handler written
    ''' against one type's events can't be assumed to fit the other.
    ''' </summary>
    Friend WithEvents lblInstant As CalsaVel.SliceOnOffButton
    Friend WithEvents lblRepeat As CalsaVel.SliceClickButton
    Friend WithEvents lblReset As CalsaVel.SliceClickButton
    Friend WithEvents lblInstDiag As CalsaVel.SliceOnOffButton
    Friend WithEvents lblMerge As CalsaVel.SliceOnOffButton
    Friend WithEvents lblHybrid As CalsaVel.SliceOnOffButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cobSeamRetouch As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CalsaVelProtectedFilesclToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TestTexturePatternXToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReloadLastImageF2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PNGToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BitPortableNetworkGraphicspngToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveCalsaVelProtectedFilesclToolStrip As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RectangleFilledWithTextureToolStripMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InsertFromToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents winclip As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dwcache As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SendToToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdobePhotoshopToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MSPaintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QuickLaunchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WindowsClipboardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CalsaVelClipboardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveSourceImageAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchWebForImagesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BatchProcessingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProgSettingsToolstrip As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' These menu items are declared without the System.Windows.Forms qualifier, so they resolve
    ''' through a project-level import rather than one in this file.
    ''' </summary>
    Friend WithEvents InstantTextureToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents InstantMergeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents InstantDiagonalToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HybridModeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LoopModeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BatchProcessingToolStripMenuItem1 As ToolStripMenuItem
#End Region

    Private booResizeBckgr As Boolean
    Public bmpDefault As System.Drawing.Bitmap
    ''' <summary>
    ''' Together these four integers describe a crop rectangle by its left, top, width and height.
    ''' They are Public, so anything holding the form can change them.
    ''' </summary>
    Public intCropX As Integer
    Public intCropY As Integer
    Public intCropWidth As Integer
    Public intCropHeight As Integer
    ''' <summary>
    ''' Point is a structure, so assigning one of these fields copies the coordinates. Changing the
    ''' copy leaves the field unchanged; write the whole Point back to update it.
    ''' </summary>
    Public ptrXY As System.Drawing.Point
    Public ptrSelectionFixedPoint As System.Drawing.Point
    Public ptrDown As System.Drawing.Point
    ''' <summary>
    ''' A Pen wraps a native GDI+ object and implements IDisposable, so each Pen assigned here holds
    ''' an unmanaged handle until it is disposed.
    ''' </summary>
    Public penMyPen As System.Drawing.Pen
    Public penRegionPen As System.Drawing.Pen
    Private bmpTexture As System.Drawing.Bitmap
    Private ptrFineLoc As System.Drawing.Point
    ''' <summary>
    ''' In Managed DirectX, a Mesh and a Texture are created against a Device. The two fields below
    ''' therefore depend on the object held here.
    ''' </summary>
    Private devDevice As Microsoft.DirectX.Direct3D.Device
    Private mshMeshObject As Microsoft.DirectX.Direct3D.Mesh
    Private texObjectTexture As Microsoft.DirectX.Direct3D.Texture

End Class
