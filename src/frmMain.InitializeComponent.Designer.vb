Imports System
Imports System.IO
Imports System.Math
Imports System.Threading
Imports System.Drawing
Imports System.Drawing.Graphics
Imports System.Drawing.Image
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal
Imports System.Drawing.Bitmap
Imports System.Windows.Forms
Imports System.Drawing.Color
Imports System.Drawing.Rectangle
Imports System.ComponentModel
Imports System.Array
Imports System.Nullable
Imports System.Security
Imports System.Globalization.CultureInfo
Imports Microsoft.DirectX
Imports Microsoft.DirectX.Direct3D


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    '!!!-----NOTE: THE FOLLOWING PROCEDURE IS REQUIRED BY THE WINDOWS FORM DESIGNER
    '!!!-----It can be modified using the Windows Form Designer.  
    '!!!-----Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.imgMain = New System.Windows.Forms.PictureBox()
        Me.grpSource = New System.Windows.Forms.GroupBox()
        Me.panHolder = New System.Windows.Forms.Panel()
        Me.panSrcImgCtrl = New System.Windows.Forms.Panel()
        Me.scbSendToQL = New CalsaVel.SliceClickButton()
        Me.scbFilters = New CalsaVel.SliceClickButton()
        Me.scbColors = New CalsaVel.SliceClickButton()
        Me.scbLoad = New CalsaVel.SliceClickButton()
        Me.scbFlipV = New CalsaVel.SliceClickButton()
        Me.scbFlipH = New CalsaVel.SliceClickButton()
        Me.scbRotate = New CalsaVel.SliceClickButton()
        Me.pobCenter = New CalsaVel.PhysicsObject()
        Me.pobSouth = New CalsaVel.PhysicsObject()
        Me.pobNorth = New CalsaVel.PhysicsObject()
        Me.pobEast = New CalsaVel.PhysicsObject()
        Me.pobWest = New CalsaVel.PhysicsObject()
        Me.imgRulers = New System.Windows.Forms.PictureBox()
        Me.grpResult = New System.Windows.Forms.GroupBox()
        Me.panGenPatCtrl = New System.Windows.Forms.Panel()
        Me.scbSendPatternToQL = New CalsaVel.SliceClickButton()
        Me.scbSave = New CalsaVel.SliceClickButton()
        Me.scbFlipGV = New CalsaVel.SliceClickButton()
        Me.scbFlipGH = New CalsaVel.SliceClickButton()
        Me.scbRotateG = New CalsaVel.SliceClickButton()
        Me.imgResult = New System.Windows.Forms.PictureBox()
        Me.imgPreview = New System.Windows.Forms.PictureBox()
        Me.grpFine = New System.Windows.Forms.GroupBox()
        Me.grpSeamsDistribution = New System.Windows.Forms.GroupBox()
        Me.chkWallY = New System.Windows.Forms.CheckBox()
        Me.chkWallX = New System.Windows.Forms.CheckBox()
        Me.lblFlip = New CalsaVel.SliceOnOffButton()
        Me.lblHybrid = New CalsaVel.SliceOnOffButton()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.nudCropY = New System.Windows.Forms.NumericUpDown()
        Me.nudCropX = New System.Windows.Forms.NumericUpDown()
        Me.lblCrop = New CalsaVel.SliceClickButton()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lblAdjShowHide = New CalsaVel.SliceClickButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkMoveResize = New System.Windows.Forms.CheckBox()
        Me.chkSquare = New System.Windows.Forms.CheckBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblSelStep = New System.Windows.Forms.Label()
        Me.nudSelStep = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.panLocation = New System.Windows.Forms.Panel()
        Me.btnSW = New System.Windows.Forms.Button()
        Me.btnNW = New System.Windows.Forms.Button()
        Me.btnSE = New System.Windows.Forms.Button()
        Me.btnNE = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblH = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lblW = New System.Windows.Forms.Label()
        Me.chkDodge = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.chkFuzzy = New System.Windows.Forms.CheckBox()
        Me.nudExposure = New System.Windows.Forms.NumericUpDown()
        Me.lblRedo = New System.Windows.Forms.Label()
        Me.lblUndo = New System.Windows.Forms.Label()
        Me.chkSmudge = New System.Windows.Forms.CheckBox()
        Me.rbtAlternate = New System.Windows.Forms.RadioButton()
        Me.rbtEllipse = New System.Windows.Forms.RadioButton()
        Me.chkAutoApply = New System.Windows.Forms.CheckBox()
        Me.rbtRect = New System.Windows.Forms.RadioButton()
        Me.nudCH = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.nudCW = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.grpMapping = New System.Windows.Forms.GroupBox()
        Me.btnDefImg = New System.Windows.Forms.Button()
        Me.btnMap = New System.Windows.Forms.Button()
        Me.grpMerge = New System.Windows.Forms.GroupBox()
        Me.txtIMH = New System.Windows.Forms.TextBox()
        Me.txtIMW = New System.Windows.Forms.TextBox()
        Me.txtIMY = New System.Windows.Forms.TextBox()
        Me.txtIMX = New System.Windows.Forms.TextBox()
        Me.lblIM_2 = New System.Windows.Forms.Label()
        Me.lblIM_1 = New System.Windows.Forms.Label()
        Me.lblIM_W = New System.Windows.Forms.Label()
        Me.lblIM_H = New System.Windows.Forms.Label()
        Me.lblIM_X = New System.Windows.Forms.Label()
        Me.lblIM_Y = New System.Windows.Forms.Label()
        Me.hsbX = New System.Windows.Forms.HScrollBar()
        Me.hsbW = New System.Windows.Forms.HScrollBar()
        Me.hsbH = New System.Windows.Forms.HScrollBar()
        Me.hsbY = New System.Windows.Forms.HScrollBar()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtStatusBar = New System.Windows.Forms.TextBox()
        Me.ToolStripButton22 = New System.Windows.Forms.ToolStripButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.panQuickLaunch = New System.Windows.Forms.Panel()
        Me.lblLeftRight = New CalsaVel.SliceClickButton()
        Me.panSendToPaint = New System.Windows.Forms.Panel()
        Me.panSendToPS = New System.Windows.Forms.Panel()
        Me.panQL_9 = New System.Windows.Forms.Panel()
        Me.panQL_4 = New System.Windows.Forms.Panel()
        Me.panQL_8 = New System.Windows.Forms.Panel()
        Me.panQL_3 = New System.Windows.Forms.Panel()
        Me.panQL_7 = New System.Windows.Forms.Panel()
        Me.panQL_2 = New System.Windows.Forms.Panel()
        Me.panQL_6 = New System.Windows.Forms.Panel()
        Me.panQL_1 = New System.Windows.Forms.Panel()
        Me.panQL_5 = New System.Windows.Forms.Panel()
        Me.lblQuickLaunch = New System.Windows.Forms.Label()
        Me.panQL_0 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.nudRange = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.nudStep = New System.Windows.Forms.NumericUpDown()
        Me.panInstant = New System.Windows.Forms.Panel()
        Me.lblUpDown = New CalsaVel.SliceClickButton()
        Me.lblReset = New CalsaVel.SliceClickButton()
        Me.lblInstDiag = New CalsaVel.SliceOnOffButton()
        Me.lblMerge = New CalsaVel.SliceOnOffButton()
        Me.lblRepeat = New CalsaVel.SliceClickButton()
        Me.lblInstant = New CalsaVel.SliceOnOffButton()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.rbtSend = New CalsaVel.ReachEdButton()
        Me.lblStep = New System.Windows.Forms.Label()
        Me.lblRange = New System.Windows.Forms.Label()
        Me.chk2x2 = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.chkSeamRetouch = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.rbtHor = New System.Windows.Forms.RadioButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.rbtVert = New System.Windows.Forms.RadioButton()
        Me.panBackgr = New System.Windows.Forms.Panel()
        Me.trbZoomInOut = New System.Windows.Forms.TrackBar()
        Me.tbbZoomIn = New System.Windows.Forms.Button()
        Me.tbbZoomOut = New System.Windows.Forms.Button()
        Me.tbbShowHide = New System.Windows.Forms.Button()
        Me.tbbOneToOne = New System.Windows.Forms.Button()
        Me.tbb3D = New System.Windows.Forms.Button()
        Me.nudLevels = New System.Windows.Forms.NumericUpDown()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.btnGrid = New System.Windows.Forms.Button()
        Me.imgPalette = New System.Windows.Forms.PictureBox()
        Me.chkZoom = New System.Windows.Forms.CheckBox()
        Me.btnSwitch = New System.Windows.Forms.Button()
        Me.sbtUpDwn = New CalsaVel.SliceClickButton()
        Me.sbtMenus = New CalsaVel.SliceClickButton()
        Me.imgEX1 = New System.Windows.Forms.PictureBox()
        Me.imgEX2 = New System.Windows.Forms.PictureBox()
        Me.lblFont = New System.Windows.Forms.Label()
        Me.imgEX3 = New System.Windows.Forms.PictureBox()
        Me.grpBckgrRes = New System.Windows.Forms.GroupBox()
        Me.tbbReset = New System.Windows.Forms.Button()
        Me.tbbCancel = New System.Windows.Forms.Button()
        Me.tbbOk = New System.Windows.Forms.Button()
        Me.nudBckgrWidth = New System.Windows.Forms.NumericUpDown()
        Me.nudBckgrHeight = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.imgEX4 = New System.Windows.Forms.PictureBox()
        Me.grpControlPanel = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rbtFlat = New System.Windows.Forms.RadioButton()
        Me.rbtSphere = New System.Windows.Forms.RadioButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.btnLightBright = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.nudColumns = New System.Windows.Forms.NumericUpDown()
        Me.nudRows = New System.Windows.Forms.NumericUpDown()
        Me.nudRadius = New System.Windows.Forms.NumericUpDown()
        Me.lblColumns = New System.Windows.Forms.Label()
        Me.lblRows = New System.Windows.Forms.Label()
        Me.lblRadius = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.lblBackColor = New System.Windows.Forms.PictureBox()
        Me.lbllightColour = New System.Windows.Forms.PictureBox()
        Me.lblAmbilight = New System.Windows.Forms.PictureBox()
        Me.nudDistance = New System.Windows.Forms.NumericUpDown()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.cobSeamRetouch = New System.Windows.Forms.ToolStripComboBox()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalsaVelProtectedFilesclToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestTexturePatternXToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReloadLastImageF2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.PNGToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BitPortableNetworkGraphicspngToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveCalsaVelProtectedFilesclToolStrip = New System.Windows.Forms.ToolStripMenuItem()
        Me.RectangleFilledWithTextureToolStripMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.InsertFromToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.winclip = New System.Windows.Forms.ToolStripMenuItem()
        Me.dwcache = New System.Windows.Forms.ToolStripMenuItem()
        Me.SendToToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdobePhotoshopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MSPaintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QuickLaunchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WindowsClipboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalsaVelClipboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveSourceImageAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchWebForImagesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BatchProcessingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProgSettingsToolstrip = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertFromToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.clipinsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.cacheinsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResizeImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResizeBackgroundToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FlipToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HorizontalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.GeneratedPatternHorizontalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeneratedPatternVerticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RotateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SourceImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeneratedPatternToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CropSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CropAndResizeCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RedoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColorsJToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FiltersFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRtm = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateTex = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurgeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WindowsClipboardToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalsaVelCacheToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeneratedTexturePatternToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UndoStorageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SourceImageUndoStorageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HideSelectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowMagnifierToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowGridToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowSourceImageWindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DontSnapWindowsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TilePreviewModeSpaceBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DPreview3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SendTextureTilePreviewWindowToTheNextMonitorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToggleFullscreenOnOffToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnusPreserveZoomLVL = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UserManualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OnlineHelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TutorialsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HowToUseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InstantTextureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InstantMergeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InstantDiagonalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HybridModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoopModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BatchProcessingToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FAQFrequentlyAskedQuestionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DiagnosticsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PerformanceInfoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HardwareInfoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OperatingSystemInfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProductInfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tstrpMinimize = New System.Windows.Forms.ToolStripMenuItem()
        Me.tstrpClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.tstrpFullscreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.lblSeamRetouch = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.imgMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSource.SuspendLayout()
        Me.panHolder.SuspendLayout()
        Me.panSrcImgCtrl.SuspendLayout()
        CType(Me.pobCenter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pobSouth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pobNorth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pobEast, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pobWest, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgRulers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpResult.SuspendLayout()
        Me.panGenPatCtrl.SuspendLayout()
        CType(Me.imgResult, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpFine.SuspendLayout()
        Me.grpSeamsDistribution.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.nudCropY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCropX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudSelStep, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panLocation.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudExposure, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCW, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpMapping.SuspendLayout()
        Me.grpMerge.SuspendLayout()
        Me.panQuickLaunch.SuspendLayout()
        CType(Me.nudRange, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudStep, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panInstant.SuspendLayout()
        Me.panBackgr.SuspendLayout()
        CType(Me.trbZoomInOut, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLevels, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgPalette, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgEX1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgEX2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgEX3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBckgrRes.SuspendLayout()
        CType(Me.nudBckgrWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBckgrHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgEX4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpControlPanel.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.nudColumns, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRows, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRadius, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.lblBackColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbllightColour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblAmbilight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDistance, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'imgMain
        '
        Me.imgMain.BackColor = System.Drawing.Color.White
        Me.imgMain.BackgroundImage = CType(resources.GetObject("imgMain.BackgroundImage"), System.Drawing.Image)
        Me.imgMain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgMain.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.imgMain.Location = New System.Drawing.Point(0, 0)
        Me.imgMain.Name = "imgMain"
        Me.imgMain.Size = New System.Drawing.Size(125, 105)
        Me.imgMain.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.imgMain.TabIndex = 0
        Me.imgMain.TabStop = False
        '
        'grpSource
        '
        Me.grpSource.BackColor = System.Drawing.Color.Beige
        Me.grpSource.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.grpSource.Controls.Add(Me.panHolder)
        Me.grpSource.Cursor = System.Windows.Forms.Cursors.NoMove2D
        Me.grpSource.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.grpSource.Location = New System.Drawing.Point(79, 60)
        Me.grpSource.Name = "grpSource"
        Me.grpSource.Size = New System.Drawing.Size(134, 127)
        Me.grpSource.TabIndex = 2
        Me.grpSource.TabStop = False
        Me.grpSource.Text = "Source Image [ now using: 'default texture generator(selection tool)' ]"
        Me.ToolTip1.SetToolTip(Me.grpSource, "Source Image")
        '
        'panHolder
        '
        Me.panHolder.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panHolder.Controls.Add(Me.panSrcImgCtrl)
        Me.panHolder.Controls.Add(Me.pobCenter)
        Me.panHolder.Controls.Add(Me.pobSouth)
        Me.panHolder.Controls.Add(Me.pobNorth)
        Me.panHolder.Controls.Add(Me.pobEast)
        Me.panHolder.Controls.Add(Me.pobWest)
        Me.panHolder.Controls.Add(Me.imgMain)
        Me.panHolder.Controls.Add(Me.imgRulers)
        Me.panHolder.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.panHolder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panHolder.Location = New System.Drawing.Point(3, 16)
        Me.panHolder.Name = "panHolder"
        Me.panHolder.Size = New System.Drawing.Size(128, 108)
        Me.panHolder.TabIndex = 12
        '
        'panSrcImgCtrl
        '
        Me.panSrcImgCtrl.BackColor = System.Drawing.Color.Beige
        Me.panSrcImgCtrl.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panSrcImgCtrl.Controls.Add(Me.scbSendToQL)
        Me.panSrcImgCtrl.Controls.Add(Me.scbFilters)
        Me.panSrcImgCtrl.Controls.Add(Me.scbColors)
        Me.panSrcImgCtrl.Controls.Add(Me.scbLoad)
        Me.panSrcImgCtrl.Controls.Add(Me.scbFlipV)
        Me.panSrcImgCtrl.Controls.Add(Me.scbFlipH)
        Me.panSrcImgCtrl.Controls.Add(Me.scbRotate)
        Me.panSrcImgCtrl.Location = New System.Drawing.Point(-1, 3)
        Me.panSrcImgCtrl.Name = "panSrcImgCtrl"
        Me.panSrcImgCtrl.Size = New System.Drawing.Size(130, 16)
        Me.panSrcImgCtrl.TabIndex = 14
        '
        'scbSendToQL
        '
        Me.scbSendToQL.BackColor = System.Drawing.Color.Transparent
        Me.scbSendToQL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.scbSendToQL.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.scbSendToQL.Image = CType(resources.GetObject("scbSendToQL.Image"), System.Drawing.Image)
        Me.scbSendToQL.Location = New System.Drawing.Point(112, 1)
        Me.scbSendToQL.Name = "scbSendToQL"
        Me.scbSendToQL.Size = New System.Drawing.Size(14, 14)
        Me.scbSendToQL.TabIndex = 19
        Me.scbSendToQL.Text = "  "
        Me.ToolTip1.SetToolTip(Me.scbSendToQL, "send source image to 'Quick Launch'")
        '
        'scbFilters
        '
        Me.scbFilters.BackColor = System.Drawing.Color.Transparent
        Me.scbFilters.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.scbFilters.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.scbFilters.Image = CType(resources.GetObject("scbFilters.Image"), System.Drawing.Image)
        Me.scbFilters.Location = New System.Drawing.Point(23, 1)
        Me.scbFilters.Name = "scbFilters"
        Me.scbFilters.Size = New System.Drawing.Size(14, 14)
        Me.scbFilters.TabIndex = 18
        Me.scbFilters.Text = "  "
        Me.ToolTip1.SetToolTip(Me.scbFilters, "add image filter")
        '
        'scbColors
        '
        Me.scbColors.BackColor = System.Drawing.Color.Transparent
        Me.scbColors.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.scbColors.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.scbColors.Image = CType(resources.GetObject("scbColors.Image"), System.Drawing.Image)
        Me.scbColors.Location = New System.Drawing.Point(5, 1)
        Me.scbColors.Name = "scbColors"
        Me.scbColors.Size = New System.Drawing.Size(14, 14)
        Me.scbColors.TabIndex = 17
        Me.scbColors.Text = "  "
        Me.ToolTip1.SetToolTip(Me.scbColors, "edit colors")
        '
        'scbLoad
        '
        Me.scbLoad.BackColor = System.Drawing.Color.Transparent
        Me.scbLoad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.scbLoad.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.scbLoad.Image = CType(resources.GetObject("scbLoad.Image"), System.Drawing.Image)
        Me.scbLoad.Location = New System.Drawing.Point(41, 1)
        Me.scbLoad.Name = "scbLoad"
        Me.scbLoad.Size = New System.Drawing.Size(14, 14)
        Me.scbLoad.TabIndex = 16
        Me.scbLoad.Text = "  "
        Me.ToolTip1.SetToolTip(Me.scbLoad, "load image file")
        '
        'scbFlipV
        '
        Me.scbFlipV.BackColor = System.Drawing.Color.Transparent
        Me.scbFlipV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.scbFlipV.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.scbFlipV.Image = CType(resources.GetObject("scbFlipV.Image"), System.Drawing.Image)
        Me.scbFlipV.Location = New System.Drawing.Point(77, 1)
        Me.scbFlipV.Name = "scbFlipV"
        Me.scbFlipV.Size = New System.Drawing.Size(14, 14)
        Me.scbFlipV.TabIndex = 15
        Me.scbFlipV.Text = "  "
        Me.ToolTip1.SetToolTip(Me.scbFlipV, "flip source image vertical")
        '
        'scbFlipH
        '
        Me.scbFlipH.BackColor = System.Drawing.Color.Transparent
        Me.scbFlipH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.scbFlipH.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.scbFlipH.Image = CType(resources.GetObject("scbFlipH.Image"), System.Drawing.Image)
        Me.scbFlipH.Location = New System.Drawing.Point(59, 1)
        Me.scbFlipH.Name = "scbFlipH"
        Me.scbFlipH.Size = New System.Drawing.Size(14, 14)
        Me.scbFlipH.TabIndex = 14
        Me.scbFlipH.Text = "  "
        Me.ToolTip1.SetToolTip(Me.scbFlipH, "flip source image horizontal")
        '
        'scbRotate
        '
        Me.scbRotate.BackColor = System.Drawing.Color.Transparent
        Me.scbRotate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.scbRotate.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.scbRotate.Image = CType(resources.GetObject("scbRotate.Image"), System.Drawing.Image)
        Me.scbRotate.Location = New System.Drawing.Point(95, 1)
        Me.scbRotate.Name = "scbRotate"
        Me.scbRotate.Size = New System.Drawing.Size(14, 14)
        Me.scbRotate.TabIndex = 13
        Me.scbRotate.Text = "  "
        Me.ToolTip1.SetToolTip(Me.scbRotate, "rotate source image clockwise")
        '
        'pobCenter
        '
        Me.pobCenter.BackColor = System.Drawing.Color.Cyan
        Me.pobCenter.Image = CType(resources.GetObject("pobCenter.Image"), System.Drawing.Image)
        Me.pobCenter.Location = New System.Drawing.Point(50, 43)
        Me.pobCenter.Name = "pobCenter"
        Me.pobCenter.Size = New System.Drawing.Size(20, 20)
        Me.pobCenter.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pobCenter.TabIndex = 65
        Me.pobCenter.TabStop = False
        Me.pobCenter.Visible = False
        '
        'pobSouth
        '
        Me.pobSouth.BackColor = System.Drawing.Color.Cyan
        Me.pobSouth.Cursor = System.Windows.Forms.Cursors.SizeNS
        Me.pobSouth.Location = New System.Drawing.Point(57, 70)
        Me.pobSouth.Name = "pobSouth"
        Me.pobSouth.Size = New System.Drawing.Size(10, 6)
        Me.pobSouth.TabIndex = 69
        Me.pobSouth.TabStop = False
        Me.pobSouth.Visible = False
        '
        'pobNorth
        '
        Me.pobNorth.BackColor = System.Drawing.Color.Cyan
        Me.pobNorth.Cursor = System.Windows.Forms.Cursors.SizeNS
        Me.pobNorth.Location = New System.Drawing.Point(57, 33)
        Me.pobNorth.Name = "pobNorth"
        Me.pobNorth.Size = New System.Drawing.Size(10, 6)
        Me.pobNorth.TabIndex = 68
        Me.pobNorth.TabStop = False
        Me.pobNorth.Visible = False
        '
        'pobEast
        '
        Me.pobEast.BackColor = System.Drawing.Color.Cyan
        Me.pobEast.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.pobEast.Location = New System.Drawing.Point(76, 49)
        Me.pobEast.Name = "pobEast"
        Me.pobEast.Size = New System.Drawing.Size(6, 10)
        Me.pobEast.TabIndex = 67
        Me.pobEast.TabStop = False
        Me.pobEast.Visible = False
        '
        'pobWest
        '
        Me.pobWest.BackColor = System.Drawing.Color.Cyan
        Me.pobWest.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.pobWest.Location = New System.Drawing.Point(38, 52)
        Me.pobWest.Name = "pobWest"
        Me.pobWest.Size = New System.Drawing.Size(6, 10)
        Me.pobWest.TabIndex = 66
        Me.pobWest.TabStop = False
        Me.pobWest.Visible = False
        '
        'imgRulers
        '
        Me.imgRulers.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.imgRulers.BackgroundImage = CType(resources.GetObject("imgRulers.BackgroundImage"), System.Drawing.Image)
        Me.imgRulers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.imgRulers.Location = New System.Drawing.Point(0, 0)
        Me.imgRulers.Name = "imgRulers"
        Me.imgRulers.Size = New System.Drawing.Size(128, 108)
        Me.imgRulers.TabIndex = 39
        Me.imgRulers.TabStop = False
        '
        'grpResult
        '
        Me.grpResult.BackColor = System.Drawing.Color.Beige
        Me.grpResult.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.grpResult.Controls.Add(Me.panGenPatCtrl)
        Me.grpResult.Controls.Add(Me.imgResult)
        Me.grpResult.Cursor = System.Windows.Forms.Cursors.NoMove2D
        Me.grpResult.Location = New System.Drawing.Point(79, 215)
        Me.grpResult.Name = "grpResult"
        Me.grpResult.Size = New System.Drawing.Size(134, 95)
        Me.grpResult.TabIndex = 3
        Me.grpResult.TabStop = False
        Me.ToolTip1.SetToolTip(Me.grpResult, "Generated Texture Pattern")
        '
        'panGenPatCtrl
        '
        Me.panGenPatCtrl.BackColor = System.Drawing.Color.Beige
        Me.panGenPatCtrl.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panGenPatCtrl.Controls.Add(Me.scbSendPatternToQL)
        Me.panGenPatCtrl.Controls.Add(Me.scbSave)
        Me.panGenPatCtrl.Controls.Add(Me.scbFlipGV)
        Me.panGenPatCtrl.Controls.Add(Me.scbFlipGH)
        Me.panGenPatCtrl.Controls.Add(Me.scbRotateG)
        Me.panGenPatCtrl.Location = New System.Drawing.Point(3, 0)
        Me.panGenPatCtrl.Name = "panGenPatCtrl"
        Me.panGenPatCtrl.Size = New System.Drawing.Size(90, 16)
        Me.panGenPatCtrl.TabIndex = 15
        '
        'scbSendPatternToQL
        '
        Me.scbSendPatternToQL.BackColor = System.Drawing.Color.Transparent
        Me.scbSendPatternToQL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.scbSendPatternToQL.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.scbSendPatternToQL.Image = CType(resources.GetObject("scbSendPatternToQL.Image"), System.Drawing.Image)
        Me.scbSendPatternToQL.Location = New System.Drawing.Point(72, 1)
        Me.scbSendPatternToQL.Name = "scbSendPatternToQL"
        Me.scbSendPatternToQL.Size = New System.Drawing.Size(14, 14)
        Me.scbSendPatternToQL.TabIndex = 20
        Me.scbSendPatternToQL.Text = "  "
        Me.ToolTip1.SetToolTip(Me.scbSendPatternToQL, "send generated pattern to 'Quick Launch'")
        '
        'scbSave
        '
        Me.scbSave.BackColor = System.Drawing.Color.Transparent
        Me.scbSave.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.scbSave.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.scbSave.Image = CType(resources.GetObject("scbSave.Image"), System.Drawing.Image)
        Me.scbSave.Location = New System.Drawing.Point(4, 1)
        Me.scbSave.Name = "scbSave"
        Me.scbSave.Size = New System.Drawing.Size(14, 14)
        Me.scbSave.TabIndex = 16
        Me.scbSave.Text = "  "
        Me.ToolTip1.SetToolTip(Me.scbSave, "save generated pattern")
        '
        'scbFlipGV
        '
        Me.scbFlipGV.BackColor = System.Drawing.Color.Transparent
        Me.scbFlipGV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.scbFlipGV.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.scbFlipGV.Image = CType(resources.GetObject("scbFlipGV.Image"), System.Drawing.Image)
        Me.scbFlipGV.Location = New System.Drawing.Point(38, 1)
        Me.scbFlipGV.Name = "scbFlipGV"
        Me.scbFlipGV.Size = New System.Drawing.Size(14, 14)
        Me.scbFlipGV.TabIndex = 15
        Me.scbFlipGV.Text = "  "
        Me.ToolTip1.SetToolTip(Me.scbFlipGV, "flip pattern vertical")
        '
        'scbFlipGH
        '
        Me.scbFlipGH.BackColor = System.Drawing.Color.Transparent
        Me.scbFlipGH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.scbFlipGH.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.scbFlipGH.Image = CType(resources.GetObject("scbFlipGH.Image"), System.Drawing.Image)
        Me.scbFlipGH.Location = New System.Drawing.Point(21, 1)
        Me.scbFlipGH.Name = "scbFlipGH"
        Me.scbFlipGH.Size = New System.Drawing.Size(14, 14)
        Me.scbFlipGH.TabIndex = 14
        Me.scbFlipGH.Text = "  "
        Me.ToolTip1.SetToolTip(Me.scbFlipGH, "flip pattern horizontal")
        '
        'scbRotateG
        '
        Me.scbRotateG.BackColor = System.Drawing.Color.Transparent
        Me.scbRotateG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.scbRotateG.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.scbRotateG.Image = CType(resources.GetObject("scbRotateG.Image"), System.Drawing.Image)
        Me.scbRotateG.Location = New System.Drawing.Point(55, 1)
        Me.scbRotateG.Name = "scbRotateG"
        Me.scbRotateG.Size = New System.Drawing.Size(14, 14)
        Me.scbRotateG.TabIndex = 13
        Me.scbRotateG.Text = "  "
        Me.ToolTip1.SetToolTip(Me.scbRotateG, "rotate pattern clockwise")
        '
        'imgResult
        '
        Me.imgResult.BackColor = System.Drawing.Color.Transparent
        Me.imgResult.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgResult.Cursor = System.Windows.Forms.Cursors.Hand
        Me.imgResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.imgResult.Location = New System.Drawing.Point(3, 16)
        Me.imgResult.Name = "imgResult"
        Me.imgResult.Size = New System.Drawing.Size(128, 76)
        Me.imgResult.TabIndex = 0
        Me.imgResult.TabStop = False
        Me.ToolTip1.SetToolTip(Me.imgResult, "Generated Texture Pattern" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "left click = save as *.bmp" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "right click = save as *.slc" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "middle click = save rectangle fil" & _
                "led with texture(*.bmp)")
        '
        'imgPreview
        '
        Me.imgPreview.BackColor = System.Drawing.Color.Silver
        Me.imgPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgPreview.Cursor = System.Windows.Forms.Cursors.Hand
        Me.imgPreview.Location = New System.Drawing.Point(284, 168)
        Me.imgPreview.Name = "imgPreview"
        Me.imgPreview.Size = New System.Drawing.Size(100, 50)
        Me.imgPreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgPreview.TabIndex = 7
        Me.imgPreview.TabStop = False
        Me.ToolTip1.SetToolTip(Me.imgPreview, "Left Click or Space = show\hide all controls" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right Click = show\hide grid " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Hold Down Middle Mouse Button and" & _
                " move" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to change location")
        '
        'grpFine
        '
        Me.grpFine.BackColor = System.Drawing.Color.Beige
        Me.grpFine.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.grpFine.Controls.Add(Me.grpSeamsDistribution)
        Me.grpFine.Controls.Add(Me.GroupBox7)
        Me.grpFine.Controls.Add(Me.lblAdjShowHide)
        Me.grpFine.Controls.Add(Me.GroupBox2)
        Me.grpFine.Controls.Add(Me.GroupBox1)
        Me.grpFine.Controls.Add(Me.grpMapping)
        Me.grpFine.Cursor = System.Windows.Forms.Cursors.NoMove2D
        Me.grpFine.ForeColor = System.Drawing.Color.Black
        Me.grpFine.Location = New System.Drawing.Point(609, 65)
        Me.grpFine.Name = "grpFine"
        Me.grpFine.Size = New System.Drawing.Size(315, 250)
        Me.grpFine.TabIndex = 10
        Me.grpFine.TabStop = False
        Me.grpFine.Text = "Tools"
        '
        'grpSeamsDistribution
        '
        Me.grpSeamsDistribution.BackColor = System.Drawing.Color.Transparent
        Me.grpSeamsDistribution.Controls.Add(Me.chkWallY)
        Me.grpSeamsDistribution.Controls.Add(Me.chkWallX)
        Me.grpSeamsDistribution.Controls.Add(Me.lblFlip)
        Me.grpSeamsDistribution.Controls.Add(Me.lblHybrid)
        Me.grpSeamsDistribution.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.grpSeamsDistribution.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.grpSeamsDistribution.Location = New System.Drawing.Point(7, 13)
        Me.grpSeamsDistribution.Name = "grpSeamsDistribution"
        Me.grpSeamsDistribution.Size = New System.Drawing.Size(304, 38)
        Me.grpSeamsDistribution.TabIndex = 72
        Me.grpSeamsDistribution.TabStop = False
        Me.grpSeamsDistribution.Text = "Additional Seam Retouching Features"
        '
        'chkWallY
        '
        Me.chkWallY.AutoSize = True
        Me.chkWallY.Checked = True
        Me.chkWallY.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWallY.Enabled = False
        Me.chkWallY.Location = New System.Drawing.Point(122, 17)
        Me.chkWallY.Name = "chkWallY"
        Me.chkWallY.Size = New System.Drawing.Size(29, 16)
        Me.chkWallY.TabIndex = 73
        Me.chkWallY.Text = "Y"
        Me.chkWallY.UseVisualStyleBackColor = True
        '
        'chkWallX
        '
        Me.chkWallX.AutoSize = True
        Me.chkWallX.Checked = True
        Me.chkWallX.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWallX.Enabled = False
        Me.chkWallX.Location = New System.Drawing.Point(94, 17)
        Me.chkWallX.Name = "chkWallX"
        Me.chkWallX.Size = New System.Drawing.Size(30, 16)
        Me.chkWallX.TabIndex = 72
        Me.chkWallX.Text = "X"
        Me.chkWallX.UseVisualStyleBackColor = True
        '
        'lblFlip
        '
        Me.lblFlip.AutoSize = True
        Me.lblFlip.BackColor = System.Drawing.Color.Transparent
        Me.lblFlip.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFlip.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblFlip.Location = New System.Drawing.Point(58, 17)
        Me.lblFlip.Name = "lblFlip"
        Me.lblFlip.Size = New System.Drawing.Size(33, 15)
        Me.lblFlip.TabIndex = 71
        Me.lblFlip.Text = "Loop"
        Me.ToolTip1.SetToolTip(Me.lblFlip, "use 'Loop' texture generating mode " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to create kaleidoscopic patterns.")
        '
        'lblHybrid
        '
        Me.lblHybrid.AutoSize = True
        Me.lblHybrid.BackColor = System.Drawing.Color.Transparent
        Me.lblHybrid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHybrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblHybrid.Location = New System.Drawing.Point(7, 17)
        Me.lblHybrid.Name = "lblHybrid"
        Me.lblHybrid.Size = New System.Drawing.Size(45, 15)
        Me.lblHybrid.TabIndex = 71
        Me.lblHybrid.Text = " Hybrid "
        Me.lblHybrid.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblHybrid, "'Hybrid' texture generating mode " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "allows you to use multiple texture gen" & _
                "erators" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "at once. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "key 'Y' = Activate/Deactivate.")
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox7.Controls.Add(Me.nudCropY)
        Me.GroupBox7.Controls.Add(Me.nudCropX)
        Me.GroupBox7.Controls.Add(Me.lblCrop)
        Me.GroupBox7.Controls.Add(Me.Label19)
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(6, 191)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(146, 38)
        Me.GroupBox7.TabIndex = 70
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Crop And Resize Tool"
        '
        'nudCropY
        '
        Me.nudCropY.Location = New System.Drawing.Point(63, 14)
        Me.nudCropY.Maximum = New Decimal(New Integer() {1024, 0, 0, 0})
        Me.nudCropY.Minimum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.nudCropY.Name = "nudCropY"
        Me.nudCropY.Size = New System.Drawing.Size(43, 18)
        Me.nudCropY.TabIndex = 43
        Me.nudCropY.Value = New Decimal(New Integer() {256, 0, 0, 0})
        '
        'nudCropX
        '
        Me.nudCropX.Location = New System.Drawing.Point(6, 14)
        Me.nudCropX.Maximum = New Decimal(New Integer() {1024, 0, 0, 0})
        Me.nudCropX.Minimum = New Decimal(New Integer() {32, 0, 0, 0})
        Me.nudCropX.Name = "nudCropX"
        Me.nudCropX.Size = New System.Drawing.Size(43, 18)
        Me.nudCropX.TabIndex = 42
        Me.nudCropX.Value = New Decimal(New Integer() {256, 0, 0, 0})
        '
        'lblCrop
        '
        Me.lblCrop.AutoSize = True
        Me.lblCrop.BackColor = System.Drawing.Color.Transparent
        Me.lblCrop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCrop.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lblCrop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblCrop.Location = New System.Drawing.Point(110, 15)
        Me.lblCrop.Name = "lblCrop"
        Me.lblCrop.Size = New System.Drawing.Size(30, 15)
        Me.lblCrop.TabIndex = 0
        Me.lblCrop.Text = "crop"
        Me.ToolTip1.SetToolTip(Me.lblCrop, "Crop Pattern To New Size" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Key = 'C'")
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label19.Location = New System.Drawing.Point(51, 17)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(12, 13)
        Me.Label19.TabIndex = 71
        Me.Label19.Text = "x"
        '
        'lblAdjShowHide
        '
        Me.lblAdjShowHide.AutoSize = True
        Me.lblAdjShowHide.BackColor = System.Drawing.Color.Transparent
        Me.lblAdjShowHide.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAdjShowHide.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAdjShowHide.Location = New System.Drawing.Point(6, 231)
        Me.lblAdjShowHide.Name = "lblAdjShowHide"
        Me.lblAdjShowHide.Size = New System.Drawing.Size(58, 15)
        Me.lblAdjShowHide.TabIndex = 69
        Me.lblAdjShowHide.Text = "dock tools"
        Me.lblAdjShowHide.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblAdjShowHide, "dock 'Tools' Up or Down" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "key 'U' = dock/undock")
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.chkMoveResize)
        Me.GroupBox2.Controls.Add(Me.chkSquare)
        Me.GroupBox2.Controls.Add(Me.Panel5)
        Me.GroupBox2.Controls.Add(Me.Panel4)
        Me.GroupBox2.Controls.Add(Me.Panel2)
        Me.GroupBox2.Controls.Add(Me.Panel1)
        Me.GroupBox2.Controls.Add(Me.lblSelStep)
        Me.GroupBox2.Controls.Add(Me.nudSelStep)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Button4)
        Me.GroupBox2.Controls.Add(Me.Button3)
        Me.GroupBox2.Controls.Add(Me.Button7)
        Me.GroupBox2.Controls.Add(Me.Button6)
        Me.GroupBox2.Controls.Add(Me.Button8)
        Me.GroupBox2.Controls.Add(Me.Button5)
        Me.GroupBox2.Controls.Add(Me.panLocation)
        Me.GroupBox2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(6, 51)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(133, 135)
        Me.GroupBox2.TabIndex = 15
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Selection Tool"
        '
        'chkMoveResize
        '
        Me.chkMoveResize.AutoSize = True
        Me.chkMoveResize.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.chkMoveResize.Location = New System.Drawing.Point(80, 117)
        Me.chkMoveResize.Name = "chkMoveResize"
        Me.chkMoveResize.Size = New System.Drawing.Size(50, 16)
        Me.chkMoveResize.TabIndex = 65
        Me.chkMoveResize.Text = "move "
        Me.chkMoveResize.UseVisualStyleBackColor = True
        '
        'chkSquare
        '
        Me.chkSquare.AutoSize = True
        Me.chkSquare.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.chkSquare.Location = New System.Drawing.Point(8, 117)
        Me.chkSquare.Name = "chkSquare"
        Me.chkSquare.Size = New System.Drawing.Size(52, 16)
        Me.chkSquare.TabIndex = 27
        Me.chkSquare.Text = "square"
        Me.ToolTip1.SetToolTip(Me.chkSquare, "Toggle Square Selections On-Off")
        Me.chkSquare.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Cyan
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel5.Location = New System.Drawing.Point(92, 74)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(6, 6)
        Me.Panel5.TabIndex = 60
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Cyan
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel4.Location = New System.Drawing.Point(33, 74)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(6, 6)
        Me.Panel4.TabIndex = 59
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Cyan
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel2.Location = New System.Drawing.Point(63, 97)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(6, 6)
        Me.Panel2.TabIndex = 58
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Cyan
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel1.Location = New System.Drawing.Point(63, 50)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(6, 6)
        Me.Panel1.TabIndex = 57
        '
        'lblSelStep
        '
        Me.lblSelStep.AutoSize = True
        Me.lblSelStep.BackColor = System.Drawing.Color.Transparent
        Me.lblSelStep.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSelStep.Location = New System.Drawing.Point(45, 17)
        Me.lblSelStep.Name = "lblSelStep"
        Me.lblSelStep.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSelStep.Size = New System.Drawing.Size(12, 14)
        Me.lblSelStep.TabIndex = 56
        Me.lblSelStep.Text = "1"
        Me.lblSelStep.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nudSelStep
        '
        Me.nudSelStep.BackColor = System.Drawing.SystemColors.Window
        Me.nudSelStep.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.nudSelStep.Location = New System.Drawing.Point(68, 14)
        Me.nudSelStep.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudSelStep.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudSelStep.Name = "nudSelStep"
        Me.nudSelStep.ReadOnly = True
        Me.nudSelStep.Size = New System.Drawing.Size(18, 18)
        Me.nudSelStep.TabIndex = 12
        Me.nudSelStep.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label2.Location = New System.Drawing.Point(15, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 12)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "step:"
        '
        'Button1
        '
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button1.Location = New System.Drawing.Point(96, 69)
        Me.Button1.Name = "Button1"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub

#End Region

End Class
