Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents InsertFromToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents clipinsert As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cacheinsert As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResizeImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResizeBackgroundToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FlipToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HorizontalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VerticalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GeneratedPatternHorizontalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GeneratedPatternVerticalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RotateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SourceImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GeneratedPatternToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CropSelectedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UndoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RedoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColorsJToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FiltersFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRtm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateTex As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PurgeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WindowsClipboardToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CalsaVelCacheToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GeneratedTexturePatternToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UndoStorageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SourceImageUndoStorageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HideSelectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowMagnifierToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowGridToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowSourceImageWindowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DontSnapWindowsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TilePreviewModeSpaceBarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DPreview3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToggleFullscreenOnOffToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnusPreserveZoomLVL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
