Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.ExitToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InsertFromToolStripMenuItem1, Me.ResizeImageToolStripMenuItem, Me.ResizeBackgroundToolStripMenuItem, Me.FlipToolStripMenuItem, Me.RotateToolStripMenuItem, Me.SelectAllToolStripMenuItem, Me.CropSelectedToolStripMenuItem, Me.CropAndResizeCToolStripMenuItem, Me.UndoToolStripMenuItem, Me.RedoToolStripMenuItem, Me.ColorsJToolStripMenuItem, Me.FiltersFToolStripMenuItem, Me.mnuRtm, Me.UpdateTex, Me.PurgeToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.EditToolStripMenuItem.Text = "&Edit"
        '
        'InsertFromToolStripMenuItem1
        '
        Me.InsertFromToolStripMenuItem1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.InsertFromToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImageFileToolStripMenuItem, Me.clipinsert, Me.cacheinsert})
        Me.InsertFromToolStripMenuItem1.Image = CType(resources.GetObject("InsertFromToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.InsertFromToolStripMenuItem1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.InsertFromToolStripMenuItem1.Name = "InsertFromToolStripMenuItem1"
        Me.InsertFromToolStripMenuItem1.Size = New System.Drawing.Size(250, 22)
        Me.InsertFromToolStripMenuItem1.Text = "Insert Image From"
        '
        'ImageFileToolStripMenuItem
        '
        Me.ImageFileToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ImageFileToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ImageFileToolStripMenuItem.Name = "ImageFileToolStripMenuItem"
        Me.ImageFileToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.ImageFileToolStripMenuItem.Text = "Image File"
        '
        'clipinsert
        '
        Me.clipinsert.BackColor = System.Drawing.Color.WhiteSmoke
        Me.clipinsert.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.clipinsert.Name = "clipinsert"
        Me.clipinsert.Size = New System.Drawing.Size(178, 22)
        Me.clipinsert.Text = "Windows Clipboard"
        '
        'cacheinsert
        '
        Me.cacheinsert.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cacheinsert.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cacheinsert.Name = "cacheinsert"
        Me.cacheinsert.Size = New System.Drawing.Size(178, 22)
        Me.cacheinsert.Text = "CalsaVel Cache"
        '
        'ResizeImageToolStripMenuItem
        '
        Me.ResizeImageToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ResizeImageToolStripMenuItem.Image = CType(resources.GetObject("ResizeImageToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ResizeImageToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ResizeImageToolStripMenuItem.Name = "ResizeImageToolStripMenuItem"
        Me.ResizeImageToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.ResizeImageToolStripMenuItem.Text = "Resize Source Image"
        '
        'ResizeBackgroundToolStripMenuItem
        '
        Me.ResizeBackgroundToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ResizeBackgroundToolStripMenuItem.Image = CType(resources.GetObject("ResizeBackgroundToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ResizeBackgroundToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ResizeBackgroundToolStripMenuItem.Name = "ResizeBackgroundToolStripMenuItem"
        Me.ResizeBackgroundToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.ResizeBackgroundToolStripMenuItem.Text = "Resize Background"
        '
        'FlipToolStripMenuItem
        '
        Me.FlipToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.FlipToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HorizontalToolStripMenuItem, Me.VerticalToolStripMenuItem, Me.ToolStripSeparator4, Me.GeneratedPatternHorizontalToolStripMenuItem, Me.GeneratedPatternVerticalToolStripMenuItem})
        Me.FlipToolStripMenuItem.Image = CType(resources.GetObject("FlipToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FlipToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FlipToolStripMenuItem.Name = "FlipToolStripMenuItem"
        Me.FlipToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.FlipToolStripMenuItem.Text = "Flip"
        '
        'HorizontalToolStripMenuItem
        '
        Me.HorizontalToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.HorizontalToolStripMenuItem.Image = CType(resources.GetObject("HorizontalToolStripMenuItem.Image"), System.Drawing.Image)
        Me.HorizontalToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.HorizontalToolStripMenuItem.Name = "HorizontalToolStripMenuItem"
        Me.HorizontalToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.HorizontalToolStripMenuItem.Text = " Source Image Horizontal"
        '
        'VerticalToolStripMenuItem
        '
        Me.VerticalToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.VerticalToolStripMenuItem.Image = CType(resources.GetObject("VerticalToolStripMenuItem.Image"), System.Drawing.Image)
        Me.VerticalToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.VerticalToolStripMenuItem.Name = "VerticalToolStripMenuItem"
        Me.VerticalToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.VerticalToolStripMenuItem.Text = " Source ImageVertical"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(224, 6)
        '
        'GeneratedPatternHorizontalToolStripMenuItem
        '
        Me.GeneratedPatternHorizontalToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GeneratedPatternHorizontalToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.GeneratedPatternHorizontalToolStripMenuItem.Name = "GeneratedPatternHorizontalToolStripMenuItem"
        Me.GeneratedPatternHorizontalToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.GeneratedPatternHorizontalToolStripMenuItem.Text = "Generated Pattern Horizontal"
        '
        'GeneratedPatternVerticalToolStripMenuItem
        '
        Me.GeneratedPatternVerticalToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GeneratedPatternVerticalToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.GeneratedPatternVerticalToolStripMenuItem.Name = "GeneratedPatternVerticalToolStripMenuItem"
        Me.GeneratedPatternVerticalToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.GeneratedPatternVerticalToolStripMenuItem.Text = "Generated Pattern Vertical"
        '
        'RotateToolStripMenuItem
        '
        Me.RotateToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.RotateToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SourceImageToolStripMenuItem, Me.GeneratedPatternToolStripMenuItem})
        Me.RotateToolStripMenuItem.Image = CType(resources.GetObject("RotateToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RotateToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.RotateToolStripMenuItem.Name = "RotateToolStripMenuItem"
        Me.RotateToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.RotateToolStripMenuItem.Text = "Rotate Clockwise"
        '
        'SourceImageToolStripMenuItem
        '
        Me.SourceImageToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SourceImageToolStripMenuItem.Name = "SourceImageToolStripMenuItem"
        Me.SourceImageToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.SourceImageToolStripMenuItem.Text = "Source Image"
        '
        'GeneratedPatternToolStripMenuItem
        '
        Me.GeneratedPatternToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GeneratedPatternToolStripMenuItem.Name = "GeneratedPatternToolStripMenuItem"
        Me.GeneratedPatternToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.GeneratedPatternToolStripMenuItem.Text = "Generated Pattern"
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SelectAllToolStripMenuItem.Image = CType(resources.GetObject("SelectAllToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SelectAllToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.SelectAllToolStripMenuItem.Text = "Select All(Ctrl + A)"
        '
        'CropSelectedToolStripMenuItem
        '
        Me.CropSelectedToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CropSelectedToolStripMenuItem.Image = CType(resources.GetObject("CropSelectedToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CropSelectedToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CropSelectedToolStripMenuItem.Name = "CropSelectedToolStripMenuItem"
        Me.CropSelectedToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.CropSelectedToolStripMenuItem.Text = "Crop Selected(Ctrl + R)"
        '
        'CropAndResizeCToolStripMenuItem
        '
        Me.CropAndResizeCToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CropAndResizeCToolStripMenuItem.Image = CType(resources.GetObject("CropAndResizeCToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CropAndResizeCToolStripMenuItem.Name = "CropAndResizeCToolStripMenuItem"
        Me.CropAndResizeCToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.CropAndResizeCToolStripMenuItem.Text = "Crop and Resize(C)"
        '
        'UndoToolStripMenuItem
        '
        Me.UndoToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.UndoToolStripMenuItem.Image = CType(resources.GetObject("UndoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.UndoToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        Me.UndoToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.UndoToolStripMenuItem.Text = "Undo(Ctrl+Z)"
        '
        'RedoToolStripMenuItem
        '
        Me.RedoToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.RedoToolStripMenuItem.Image = CType(resources.GetObject("RedoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RedoToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.RedoToolStripMenuItem.Name = "RedoToolStripMenuItem"
        Me.RedoToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.RedoToolStripMenuItem.Text = "Redo(Ctrl+Y)"
        '
        'ColorsJToolStripMenuItem
        '
        Me.ColorsJToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ColorsJToolStripMenuItem.Name = "ColorsJToolStripMenuItem"
        Me.ColorsJToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.ColorsJToolStripMenuItem.Text = "Colors(J)"
        '
        'FiltersFToolStripMenuItem
        '
        Me.FiltersFToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.FiltersFToolStripMenuItem.Name = "FiltersFToolStripMenuItem"
        Me.FiltersFToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.FiltersFToolStripMenuItem.Text = "Filters(F)"
        '
        'mnuRtm
        '
        Me.mnuRtm.BackColor = System.Drawing.Color.WhiteSmoke
        Me.mnuRtm.Name = "mnuRtm"
        Me.mnuRtm.Size = New System.Drawing.Size(250, 22)
        Me.mnuRtm.Text = "Real Time Texture Generating\On"
        '
        'UpdateTex
        '
        Me.UpdateTex.BackColor = System.Drawing.Color.WhiteSmoke
        Me.UpdateTex.Name = "UpdateTex"
        Me.UpdateTex.Size = New System.Drawing.Size(250, 22)
        Me.UpdateTex.Text = "Update Generated Texture(F5)"
        '
        'PurgeToolStripMenuItem
        '
        Me.PurgeToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PurgeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WindowsClipboardToolStripMenuItem3, Me.CalsaVelCacheToolStripMenuItem1, Me.GeneratedTexturePatternToolStripMenuItem, Me.UndoStorageToolStripMenuItem, Me.SourceImageUndoStorageToolStripMenuItem, Me.AllToolStripMenuItem})
        Me.PurgeToolStripMenuItem.Name = "PurgeToolStripMenuItem"
        Me.PurgeToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.PurgeToolStripMenuItem.Text = "Purge"
        '
        'WindowsClipboardToolStripMenuItem3
        '
        Me.WindowsClipboardToolStripMenuItem3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.WindowsClipboardToolStripMenuItem3.Name = "WindowsClipboardToolStripMenuItem3"
        Me.WindowsClipboardToolStripMenuItem3.Size = New System.Drawing.Size(221, 22)
        Me.WindowsClipboardToolStripMenuItem3.Text = "Windows Clipboard"
        '
        'CalsaVelCacheToolStripMenuItem1
        '
        Me.CalsaVelCacheToolStripMenuItem1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CalsaVelCacheToolStripMenuItem1.Name = "CalsaVelCacheToolStripMenuItem1"
        Me.CalsaVelCacheToolStripMenuItem1.Size = New System.Drawing.Size(221, 22)
        Me.CalsaVelCacheToolStripMenuItem1.Text = "CalsaVel Cache"
        '
        'GeneratedTexturePatternToolStripMenuItem
        '
        Me.GeneratedTexturePatternToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GeneratedTexturePatternToolStripMenuItem.Name = "GeneratedTexturePatternToolStripMenuItem"
        Me.GeneratedTexturePatternToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.GeneratedTexturePatternToolStripMenuItem.Text = "Generated Texture Pattern"
        '
        'UndoStorageToolStripMenuItem
        '
        Me.UndoStorageToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.UndoStorageToolStripMenuItem.Name = "UndoStorageToolStripMenuItem"
        Me.UndoStorageToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.UndoStorageToolStripMenuItem.Text = "Selection Undo Storage"
        '
        'SourceImageUndoStorageToolStripMenuItem
        '
        Me.SourceImageUndoStorageToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SourceImageUndoStorageToolStripMenuItem.Name = "SourceImageUndoStorageToolStripMenuItem"
        Me.SourceImageUndoStorageToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.SourceImageUndoStorageToolStripMenuItem.Text = "Source Image Undo Storage"
        '
        'AllToolStripMenuItem
        '
        Me.AllToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.AllToolStripMenuItem.Name = "AllToolStripMenuItem"
        Me.AllToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.AllToolStripMenuItem.Text = "All"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HideSelectionToolStripMenuItem, Me.ShowMagnifierToolStripMenuItem, Me.ShowGridToolStripMenuItem, Me.ShowSourceImageWindowToolStripMenuItem, Me.DontSnapWindowsToolStripMenuItem, Me.TilePreviewModeSpaceBarToolStripMenuItem, Me.DPreview3ToolStripMenuItem, Me.SendTextureTilePreviewWindowToTheNextMonitorToolStripMenuItem, Me.ToggleFullscreenOnOffToolStripMenuItem, Me.mnusPreserveZoomLVL})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ViewToolStripMenuItem.Text = "&View"
        '
        'HideSelectionToolStripMenuItem
        '
        Me.HideSelectionToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.HideSelectionToolStripMenuItem.Name = "HideSelectionToolStripMenuItem"
        Me.HideSelectionToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.HideSelectionToolStripMenuItem.Text = "Show/Hide Selection(H)"
        '
        'ShowMagnifierToolStripMenuItem
        '
        Me.ShowMagnifierToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ShowMagnifierToolStripMenuItem.Name = "ShowMagnifierToolStripMenuItem"
        Me.ShowMagnifierToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.ShowMagnifierToolStripMenuItem.Text = "Show Magnifier"
        '
        'ShowGridToolStripMenuItem
        '
        Me.ShowGridToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ShowGridToolStripMenuItem.Name = "ShowGridToolStripMenuItem"
        Me.ShowGridToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.ShowGridToolStripMenuItem.Text = "Show Grid(G)"
        '
        'ShowSourceImageWindowToolStripMenuItem
        '
        Me.ShowSourceImageWindowToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ShowSourceImageWindowToolStripMenuItem.Name = "ShowSourceImageWindowToolStripMenuItem"
        Me.ShowSourceImageWindowToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.ShowSourceImageWindowToolStripMenuItem.Text = "Show Source Image Window(H)"
        '
        'DontSnapWindowsToolStripMenuItem
        '
        Me.DontSnapWindowsToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DontSnapWindowsToolStripMenuItem.Name = "DontSnapWindowsToolStripMenuItem"
        Me.DontSnapWindowsToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.DontSnapWindowsToolStripMenuItem.Text = "Don't Snap Windows"
        '
        'TilePreviewModeSpaceBarToolStripMenuItem
        '
        Me.TilePreviewModeSpaceBarToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TilePreviewModeSpaceBarToolStripMenuItem.Name = "TilePreviewModeSpaceBarToolStripMenuItem"
        Me.TilePreviewModeSpaceBarToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.TilePreviewModeSpaceBarToolStripMenuItem.Text = "Tile Preview Mode(Space Bar)"
        '
        'DPreview3ToolStripMenuItem
        '
        Me.DPreview3ToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DPreview3ToolStripMenuItem.Name = "DPreview3ToolStripMenuItem"
        Me.DPreview3ToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.DPreview3ToolStripMenuItem.Text = "3D Tile Preview (3)"
        '
        'SendTextureTilePreviewWindowToTheNextMonitorToolStripMenuItem
        '
        Me.SendTextureTilePreviewWindowToTheNextMonitorToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SendTextureTilePreviewWindowToTheNextMonitorToolStripMenuItem.Name = "SendTextureTilePreviewWindowToTheNextMonitorToolStripMenuItem"
        Me.SendTextureTilePreviewWindowToTheNextMonitorToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.SendTextureTilePreviewWindowToTheNextMonitorToolStripMenuItem.Text = "Send Tile Preview To Next Monitor"
        '
        'ToggleFullscreenOnOffToolStripMenuItem
        '
        Me.ToggleFullscreenOnOffToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ToggleFullscreenOnOffToolStripMenuItem.Name = "ToggleFullscreenOnOffToolStripMenuItem"
        Me.ToggleFullscreenOnOffToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.ToggleFullscreenOnOffToolStripMenuItem.Text = "Toggle Fullscreen On/Off"
        '
        'mnusPreserveZoomLVL
        '
        Me.mnusPreserveZoomLVL.BackColor = System.Drawing.Color.WhiteSmoke
        Me.mnusPreserveZoomLVL.Name = "mnusPreserveZoomLVL"
        Me.mnusPreserveZoomLVL.Size = New System.Drawing.Size(256, 22)
        Me.mnusPreserveZoomLVL.Text = "Don't Preserve Zoom Level"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CheckForUpdatesToolStripMenuItem, Me.UserManualToolStripMenuItem, Me.OnlineHelpToolStripMenuItem, Me.FAQFrequentlyAskedQuestionsToolStripMenuItem, Me.DiagnosticsToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'CheckForUpdatesToolStripMenuItem
        '
        Me.CheckForUpdatesToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CheckForUpdatesToolStripMenuItem.Name = "CheckForUpdatesToolStripMenuItem"
        Me.CheckForUpdatesToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.CheckForUpdatesToolStripMenuItem.Text = "Check For Updates"
        '
        'UserManualToolStripMenuItem
        '
        Me.UserManualToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.UserManualToolStripMenuItem.Image = CType(resources.GetObject("UserManualToolStripMenuItem.Image"), System.Drawing.Image)
        Me.UserManualToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.UserManualToolStripMenuItem.Name = "UserManualToolStripMenuItem"
        Me.UserManualToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.UserManualToolStripMenuItem.Text = "User Manual"
        '
        'OnlineHelpToolStripMenuItem
        '
        Me.OnlineHelpToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.OnlineHelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TutorialsToolStripMenuItem, Me.HowToUseToolStripMenuItem})
        Me.OnlineHelpToolStripMenuItem.Name = "OnlineHelpToolStripMenuItem"
        Me.OnlineHelpToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.OnlineHelpToolStripMenuItem.Text = "Online Help"
        '
        'TutorialsToolStripMenuItem
        '
        Me.TutorialsToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TutorialsToolStripMenuItem.Name = "TutorialsToolStripMenuItem"
        Me.TutorialsToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.TutorialsToolStripMenuItem.Text = "Tutorials"
        '
        'HowToUseToolStripMenuItem
        '
        Me.HowToUseToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.HowToUseToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InstantTextureToolStripMenuItem, Me.InstantMergeToolStripMenuItem, Me.InstantDiagonalToolStripMenuItem, Me.HybridModeToolStripMenuItem, Me.LoopModeToolStripMenuItem, Me.BatchProcessingToolStripMenuItem1})
        Me.HowToUseToolStripMenuItem.Name = "HowToUseToolStripMenuItem"
        Me.HowToUseToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.HowToUseToolStripMenuItem.Text = "How To Use"
        '
        'InstantTextureToolStripMenuItem
        '
        Me.InstantTextureToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.InstantTextureToolStripMenuItem.Name = "InstantTextureToolStripMenuItem"
        Me.InstantTextureToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.InstantTextureToolStripMenuItem.Text = "Instant Texture"
        '
        'InstantMergeToolStripMenuItem
        '
        Me.InstantMergeToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.InstantMergeToolStripMenuItem.Name = "InstantMergeToolStripMenuItem"
        Me.InstantMergeToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.InstantMergeToolStripMenuItem.Text = "Instant Merge"
        '
        'InstantDiagonalToolStripMenuItem
        '
        Me.InstantDiagonalToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.InstantDiagonalToolStripMenuItem.Name = "InstantDiagonalToolStripMenuItem"
        Me.InstantDiagonalToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.InstantDiagonalToolStripMenuItem.Text = "Instant Diagonal"
        '
        'HybridModeToolStripMenuItem
        '
        Me.HybridModeToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.HybridModeToolStripMenuItem.Name = "HybridModeToolStripMenuItem"
        Me.HybridModeToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.HybridModeToolStripMenuItem.Text = "Hybrid Mode"
        '
        'LoopModeToolStripMenuItem
        '
        Me.LoopModeToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LoopModeToolStripMenuItem.Name = "LoopModeToolStripMenuItem"
        Me.LoopModeToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.LoopModeToolStripMenuItem.Text = "Loop Mode"
        '
        'BatchProcessingToolStripMenuItem1
        '
        Me.BatchProcessingToolStripMenuItem1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BatchProcessingToolStripMenuItem1.Name = "BatchProcessingToolStripMenuItem1"
        Me.BatchProcessingToolStripMenuItem1.Size = New System.Drawing.Size(164, 22)
        Me.BatchProcessingToolStripMenuItem1.Text = "Batch Processing"
        '
        'FAQFrequentlyAskedQuestionsToolStripMenuItem
        '
        Me.FAQFrequentlyAskedQuestionsToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.FAQFrequentlyAskedQuestionsToolStripMenuItem.Name = "FAQFrequentlyAskedQuestionsToolStripMenuItem"
        Me.FAQFrequentlyAskedQuestionsToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.FAQFrequentlyAskedQuestionsToolStripMenuItem.Text = "FAQ(Frequently Asked Questions)"
        '
        'DiagnosticsToolStripMenuItem
        '
        Me.DiagnosticsToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DiagnosticsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PerformanceInfoToolStripMenuItem1, Me.HardwareInfoToolStripMenuItem1, Me.OperatingSystemInfoToolStripMenuItem, Me.ProductInfoToolStripMenuItem})
        Me.DiagnosticsToolStripMenuItem.Image = CType(resources.GetObject("DiagnosticsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DiagnosticsToolStripMenuItem.Name = "DiagnosticsToolStripMenuItem"
        Me.DiagnosticsToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.DiagnosticsToolStripMenuItem.Text = "Diagnostics"
        '
        'PerformanceInfoToolStripMenuItem1
        '
        Me.PerformanceInfoToolStripMenuItem1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PerformanceInfoToolStripMenuItem1.Name = "PerformanceInfoToolStripMenuItem1"
        Me.PerformanceInfoToolStripMenuItem1.Size = New System.Drawing.Size(192, 22)
        Me.PerformanceInfoToolStripMenuItem1.Text = "Performance Info"
        '
        'HardwareInfoToolStripMenuItem1
        '
        Me.HardwareInfoToolStripMenuItem1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.HardwareInfoToolStripMenuItem1.Name = "HardwareInfoToolStripMenuItem1"
        Me.HardwareInfoToolStripMenuItem1.Size = New System.Drawing.Size(192, 22)
        Me.HardwareInfoToolStripMenuItem1.Text = "Hardware Info"
        '
        'OperatingSystemInfoToolStripMenuItem
        '
        Me.OperatingSystemInfoToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.OperatingSystemInfoToolStripMenuItem.Name = "OperatingSystemInfoToolStripMenuItem"
        Me.OperatingSystemInfoToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.OperatingSystemInfoToolStripMenuItem.Text = "Operating System Info"
        '
        'ProductInfoToolStripMenuItem
        '
        Me.ProductInfoToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ProductInfoToolStripMenuItem.Name = "ProductInfoToolStripMenuItem"
        Me.ProductInfoToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.ProductInfoToolStripMenuItem.Text = "Product Info"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.AboutToolStripMenuItem.Text = "&About"
        Me.AboutToolStripMenuItem.ToolTipText = "key 'F1'"
        '
        'tstrpMinimize
        '
        Me.tstrpMinimize.Name = "tstrpMinimize"
        Me.tstrpMinimize.Size = New System.Drawing.Size(24, 20)
        Me.tstrpMinimize.Text = "_"
        Me.tstrpMinimize.ToolTipText = "Minimize"
        Me.tstrpMinimize.Visible = False
        '
        'tstrpClose
        '
        Me.tstrpClose.Name = "tstrpClose"
        Me.tstrpClose.Size = New System.Drawing.Size(24, 20)
        Me.tstrpClose.Text = "x"
        Me.tstrpClose.ToolTipText = "Close Program"
        Me.tstrpClose.Visible = False
        '
        'tstrpFullscreen
        '
        Me.tstrpFullscreen.Name = "tstrpFullscreen"
        Me.tstrpFullscreen.Size = New System.Drawing.Size(25, 20)
        Me.tstrpFullscreen.Text = "F"
        Me.tstrpFullscreen.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.Silver
        Me.MenuStrip1.BackgroundImage = CType(resources.GetObject("MenuStrip1.BackgroundImage"), System.Drawing.Image)
        Me.MenuStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblSeamRetouch, Me.cobSeamRetouch, Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.ViewToolStripMenuItem, Me.HelpToolStripMenuItem, Me.AboutToolStripMenuItem, Me.tstrpMinimize, Me.tstrpClose, Me.tstrpFullscreen})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MenuStrip1.ShowItemToolTips = True
        Me.MenuStrip1.Size = New System.Drawing.Size(1025, 24)
        Me.MenuStrip1.TabIndex = 5
        Me.MenuStrip1.Text = "mnuStrip1"
        '
        'lblSeamRetouch
        '
        Me.lblSeamRetouch.BackColor = System.Drawing.Color.Orange
        Me.lblSeamRetouch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.lblSeamRetouch.ForeColor = System.Drawing.Color.White
        Me.lblSeamRetouch.ImageTransparentColor = System.Drawing.Color.White
        Me.lblSeamRetouch.Name = "lblSeamRetouch"
        Me.lblSeamRetouch.Size = New System.Drawing.Size(94, 20)
        Me.lblSeamRetouch.Text = "seam retouch:"
        Me.lblSeamRetouch.ToolTipText = "Seam Retouch Region"
        Me.lblSeamRetouch.Visible = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(1025, 567)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnSwitch)
        Me.Controls.Add(Me.grpMerge)
        Me.Controls.Add(Me.tbb3D)
        Me.Controls.Add(Me.imgEX4)
        Me.Controls.Add(Me.grpBckgrRes)
        Me.Controls.Add(Me.tbbOneToOne)
        Me.Controls.Add(Me.tbbShowHide)
        Me.Controls.Add(Me.tbbZoomOut)
        Me.Controls.Add(Me.tbbZoomIn)
        Me.Controls.Add(Me.grpFine)
        Me.Controls.Add(Me.imgEX3)
        Me.Controls.Add(Me.lblFont)
        Me.Controls.Add(Me.imgEX2)
        Me.Controls.Add(Me.imgEX1)
        Me.Controls.Add(Me.panQuickLaunch)
        Me.Controls.Add(Me.panInstant)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.txtStatusBar)
        Me.Controls.Add(Me.grpResult)
        Me.Controls.Add(Me.grpSource)
        Me.Controls.Add(Me.imgPreview)
        Me.Controls.Add(Me.panBackgr)
        Me.Controls.Add(Me.grpControlPanel)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CalsaVel"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.imgMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSource.ResumeLayout(False)
        Me.panHolder.ResumeLayout(False)
        Me.panSrcImgCtrl.ResumeLayout(False)
        CType(Me.pobCenter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pobSouth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pobNorth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pobEast, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pobWest, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgRulers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpResult.ResumeLayout(False)
        Me.panGenPatCtrl.ResumeLayout(False)
        CType(Me.imgResult, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpFine.ResumeLayout(False)
        Me.grpFine.PerformLayout()
        Me.grpSeamsDistribution.ResumeLayout(False)
        Me.grpSeamsDistribution.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.nudCropY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCropX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudSelStep, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panLocation.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudExposure, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCW, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpMapping.ResumeLayout(False)
        Me.grpMerge.ResumeLayout(False)
        Me.grpMerge.PerformLayout()
        Me.panQuickLaunch.ResumeLayout(False)
        Me.panQuickLaunch.PerformLayout()
        CType(Me.nudRange, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudStep, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panInstant.ResumeLayout(False)
        Me.panInstant.PerformLayout()
        Me.panBackgr.ResumeLayout(False)
        Me.panBackgr.PerformLayout()
        CType(Me.trbZoomInOut, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLevels, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgPalette, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgEX1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgEX2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgEX3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBckgrRes.ResumeLayout(False)
        Me.grpBckgrRes.PerformLayout()
        CType(Me.nudBckgrWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBckgrHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgEX4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpControlPanel.ResumeLayout(False)
        Me.grpControlPanel.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.nudColumns, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRows, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRadius, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.lblBackColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbllightColour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblAmbilight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDistance, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
