Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label22.Location = New System.Drawing.Point(460, -1)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(14, 24)
        Me.Label22.TabIndex = 66
        Me.Label22.Text = "|"
        '
        'rbtSend
        '
        Me.rbtSend.AutoSize = True
        Me.rbtSend.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.rbtSend.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.rbtSend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.rbtSend.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.rbtSend.Location = New System.Drawing.Point(815, 7)
        Me.rbtSend.Name = "rbtSend"
        Me.rbtSend.Size = New System.Drawing.Size(94, 15)
        Me.rbtSend.TabIndex = 54
        Me.rbtSend.Text = "Send to ReachEd"
        Me.ToolTip1.SetToolTip(Me.rbtSend, "send generated texture pattern to ReachEd level editor")
        Me.rbtSend.Visible = False
        '
        'lblStep
        '
        Me.lblStep.AutoSize = True
        Me.lblStep.BackColor = System.Drawing.Color.Transparent
        Me.lblStep.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStep.Location = New System.Drawing.Point(276, 7)
        Me.lblStep.Name = "lblStep"
        Me.lblStep.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStep.Size = New System.Drawing.Size(15, 15)
        Me.lblStep.TabIndex = 55
        Me.lblStep.Text = "2"
        Me.lblStep.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRange
        '
        Me.lblRange.AutoSize = True
        Me.lblRange.BackColor = System.Drawing.Color.Transparent
        Me.lblRange.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRange.Location = New System.Drawing.Point(197, 7)
        Me.lblRange.Name = "lblRange"
        Me.lblRange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRange.Size = New System.Drawing.Size(15, 15)
        Me.lblRange.TabIndex = 54
        Me.lblRange.Text = "3"
        Me.lblRange.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chk2x2
        '
        Me.chk2x2.AutoSize = True
        Me.chk2x2.BackColor = System.Drawing.Color.Transparent
        Me.chk2x2.Enabled = False
        Me.chk2x2.Location = New System.Drawing.Point(108, 7)
        Me.chk2x2.Name = "chk2x2"
        Me.chk2x2.Size = New System.Drawing.Size(49, 17)
        Me.chk2x2.TabIndex = 0
        Me.chk2x2.Text = "2 x 2"
        Me.ToolTip1.SetToolTip(Me.chk2x2, "key  '2' = enable 2 x 2 texturing mode(creates pattern from more elements)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.chk2x2.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Enabled = False
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(778, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(14, 24)
        Me.Label11.TabIndex = 51
        Me.Label11.Text = "|"
        '
        'chkSeamRetouch
        '
        Me.chkSeamRetouch.AutoSize = True
        Me.chkSeamRetouch.BackColor = System.Drawing.Color.Transparent
        Me.chkSeamRetouch.Checked = True
        Me.chkSeamRetouch.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSeamRetouch.Location = New System.Drawing.Point(578, 7)
        Me.chkSeamRetouch.Name = "chkSeamRetouch"
        Me.chkSeamRetouch.Size = New System.Drawing.Size(90, 17)
        Me.chkSeamRetouch.TabIndex = 49
        Me.chkSeamRetouch.Text = "seam retouch"
        Me.chkSeamRetouch.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Enabled = False
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(-1, -1)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(14, 24)
        Me.Label9.TabIndex = 48
        Me.Label9.Text = "|"
        '
        'rbtHor
        '
        Me.rbtHor.AutoSize = True
        Me.rbtHor.BackColor = System.Drawing.Color.Transparent
        Me.rbtHor.Checked = True
        Me.rbtHor.Location = New System.Drawing.Point(670, 6)
        Me.rbtHor.Name = "rbtHor"
        Me.rbtHor.Size = New System.Drawing.Size(33, 17)
        Me.rbtHor.TabIndex = 46
        Me.rbtHor.TabStop = True
        Me.rbtHor.Text = "H"
        Me.ToolTip1.SetToolTip(Me.rbtHor, "Horizontal Direction")
        Me.rbtHor.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Enabled = False
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(361, -1)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(14, 24)
        Me.Label8.TabIndex = 47
        Me.Label8.Text = "|"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Enabled = False
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(729, -1)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(14, 24)
        Me.Label4.TabIndex = 70
        Me.Label4.Text = "|"
        '
        'rbtVert
        '
        Me.rbtVert.AutoSize = True
        Me.rbtVert.BackColor = System.Drawing.Color.Transparent
        Me.rbtVert.Location = New System.Drawing.Point(703, 6)
        Me.rbtVert.Name = "rbtVert"
        Me.rbtVert.Size = New System.Drawing.Size(32, 17)
        Me.rbtVert.TabIndex = 45
        Me.rbtVert.Text = "V"
        Me.ToolTip1.SetToolTip(Me.rbtVert, "Vertical Direction")
        Me.rbtVert.UseVisualStyleBackColor = False
        '
        'panBackgr
        '
        Me.panBackgr.BackColor = System.Drawing.Color.DarkGray
        Me.panBackgr.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panBackgr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panBackgr.Controls.Add(Me.trbZoomInOut)
        Me.panBackgr.Location = New System.Drawing.Point(284, 224)
        Me.panBackgr.Name = "panBackgr"
        Me.panBackgr.Size = New System.Drawing.Size(100, 50)
        Me.panBackgr.TabIndex = 52
        Me.ToolTip1.SetToolTip(Me.panBackgr, "Click to set default location for the preview panel")
        '
        'trbZoomInOut
        '
        Me.trbZoomInOut.LargeChange = 1
        Me.trbZoomInOut.Location = New System.Drawing.Point(10, 3)
        Me.trbZoomInOut.Maximum = 30
        Me.trbZoomInOut.Name = "trbZoomInOut"
        Me.trbZoomInOut.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.trbZoomInOut.Size = New System.Drawing.Size(45, 42)
        Me.trbZoomInOut.TabIndex = 50
        Me.trbZoomInOut.Value = 15
        '
        'tbbZoomIn
        '
        Me.tbbZoomIn.BackColor = System.Drawing.Color.DarkGray
        Me.tbbZoomIn.BackgroundImage = CType(resources.GetObject("tbbZoomIn.BackgroundImage"), System.Drawing.Image)
        Me.tbbZoomIn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.tbbZoomIn.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.tbbZoomIn.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Yellow
        Me.tbbZoomIn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.tbbZoomIn.ForeColor = System.Drawing.Color.Beige
        Me.tbbZoomIn.Location = New System.Drawing.Point(48, 60)
        Me.tbbZoomIn.Name = "tbbZoomIn"
        Me.tbbZoomIn.Size = New System.Drawing.Size(25, 25)
        Me.tbbZoomIn.TabIndex = 54
        Me.tbbZoomIn.Text = " "
        Me.ToolTip1.SetToolTip(Me.tbbZoomIn, "Zoom Texture In" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "key  'Up Arrow' = zoom in")
        Me.tbbZoomIn.UseVisualStyleBackColor = False
        '
        'tbbZoomOut
        '
        Me.tbbZoomOut.BackColor = System.Drawing.Color.DarkGray
        Me.tbbZoomOut.BackgroundImage = CType(resources.GetObject("tbbZoomOut.BackgroundImage"), System.Drawing.Image)
        Me.tbbZoomOut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.tbbZoomOut.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.tbbZoomOut.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Yellow
        Me.tbbZoomOut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.tbbZoomOut.ForeColor = System.Drawing.Color.Beige
        Me.tbbZoomOut.Location = New System.Drawing.Point(48, 88)
        Me.tbbZoomOut.Name = "tbbZoomOut"
        Me.tbbZoomOut.Size = New System.Drawing.Size(25, 25)
        Me.tbbZoomOut.TabIndex = 57
        Me.tbbZoomOut.Text = " "
        Me.ToolTip1.SetToolTip(Me.tbbZoomOut, "Zoom Texture Out" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "key 'Down Arrow' = zoom o" & _
                "ut")
        Me.tbbZoomOut.UseVisualStyleBackColor = False
        '
        'tbbShowHide
        '
        Me.tbbShowHide.BackColor = System.Drawing.Color.DarkGray
        Me.tbbShowHide.BackgroundImage = CType(resources.GetObject("tbbShowHide.BackgroundImage"), System.Drawing.Image)
        Me.tbbShowHide.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.tbbShowHide.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.tbbShowHide.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.tbbShowHide.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.tbbShowHide.ForeColor = System.Drawing.Color.Beige
        Me.tbbShowHide.Location = New System.Drawing.Point(48, 152)
        Me.tbbShowHide.Name = "tbbShowHide"
        Me.tbbShowHide.Size = New System.Drawing.Size(25, 25)
        Me.tbbShowHide.TabIndex = 58
        Me.ToolTip1.SetToolTip(Me.tbbShowHide, "Tile Preview Mode:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Show\Hide All Controls" & Global.Microsoft.VisualBasic.ChrW(13) & _
                Global.Microsoft.VisualBasic.ChrW(10) & "key 'Space Bar' = show or hide all controls")
        Me.tbbShowHide.UseVisualStyleBackColor = False
        '
        'tbbOneToOne
        '
        Me.tbbOneToOne.BackColor = System.Drawing.Color.DarkGray
        Me.tbbOneToOne.BackgroundImage = CType(resources.GetObject("tbbOneToOne.BackgroundImage"), System.Drawing.Image)
        Me.tbbOneToOne.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.tbbOneToOne.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.tbbOneToOne.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Yellow
        Me.tbbOneToOne.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.tbbOneToOne.ForeColor = System.Drawing.Color.Beige
        Me.tbbOneToOne.Location = New System.Drawing.Point(48, 116)
        Me.tbbOneToOne.Name = "tbbOneToOne"
        Me.tbbOneToOne.Size = New System.Drawing.Size(25, 25)
        Me.tbbOneToOne.TabIndex = 60
        Me.tbbOneToOne.Text = " "
        Me.ToolTip1.SetToolTip(Me.tbbOneToOne, "Reset Zoom Level" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "key '1' = reset zoom level")
        Me.tbbOneToOne.UseVisualStyleBackColor = False
        '
        'tbb3D
        '
        Me.tbb3D.BackColor = System.Drawing.Color.DarkGray
        Me.tbb3D.BackgroundImage = CType(resources.GetObject("tbb3D.BackgroundImage"), System.Drawing.Image)
        Me.tbb3D.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.tbb3D.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.tbb3D.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.tbb3D.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.tbb3D.ForeColor = System.Drawing.Color.Beige
        Me.tbb3D.Location = New System.Drawing.Point(48, 182)
        Me.tbb3D.Name = "tbb3D"
        Me.tbb3D.Size = New System.Drawing.Size(25, 25)
        Me.tbb3D.TabIndex = 67
        Me.ToolTip1.SetToolTip(Me.tbb3D, "3D Tile Preview:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "key '3' = Enable\Disable 3D Tile Pr" & _
                "eview")
        Me.tbb3D.UseVisualStyleBackColor = False
        '
        'nudLevels
        '
        Me.nudLevels.Location = New System.Drawing.Point(303, 18)
        Me.nudLevels.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudLevels.Name = "nudLevels"
        Me.nudLevels.Size = New System.Drawing.Size(34, 20)
        Me.nudLevels.TabIndex = 23
        Me.ToolTip1.SetToolTip(Me.nudLevels, "Raster Level")
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(262, 20)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(41, 13)
        Me.Label26.TabIndex = 24
        Me.Label26.Text = "Levels:"
        Me.ToolTip1.SetToolTip(Me.Label26, "Raster Level")
        '
        'btnGrid
        '
        Me.btnGrid.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGrid.Location = New System.Drawing.Point(423, 16)
        Me.btnGrid.Name = "btnGrid"
        Me.btnGrid.Size = New System.Drawing.Size(49, 23)
        Me.btnGrid.TabIndex = 71
        Me.btnGrid.Text = "grid on"
        Me.ToolTip1.SetToolTip(Me.btnGrid, "show\hide Grid")
        Me.btnGrid.UseVisualStyleBackColor = True
        '
        'imgPalette
        '
        Me.imgPalette.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.imgPalette.Cursor = System.Windows.Forms.Cursors.Cross
        Me.imgPalette.Image = CType(resources.GetObject("imgPalette.Image"), System.Drawing.Image)
        Me.imgPalette.Location = New System.Drawing.Point(73, 17)
        Me.imgPalette.Name = "imgPalette"
        Me.imgPalette.Size = New System.Drawing.Size(174, 26)
        Me.imgPalette.TabIndex = 20
        Me.imgPalette.TabStop = False
        Me.ToolTip1.SetToolTip(Me.imgPalette, "left button = spot light color" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "right button = ambilight color" & _
                "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "middle button = void color")
        '
        'chkZoom
        '
        Me.chkZoom.AutoSize = True
        Me.chkZoom.Location = New System.Drawing.Point(478, 21)
        Me.chkZoom.Name = "chkZoom"
        Me.chkZoom.Size = New System.Drawing.Size(59, 17)
        Me.chkZoom.TabIndex = 72
        Me.chkZoom.Text = "Zoom+"
        Me.ToolTip1.SetToolTip(Me.chkZoom, "increase perspective distortion")
        Me.chkZoom.UseVisualStyleBackColor = True
        '
        'btnSwitch
        '
        Me.btnSwitch.BackColor = System.Drawing.Color.DarkGray
        Me.btnSwitch.BackgroundImage = CType(resources.GetObject("btnSwitch.BackgroundImage"), System.Drawing.Image)
        Me.btnSwitch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnSwitch.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.btnSwitch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSwitch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btnSwitch.ForeColor = System.Drawing.Color.Beige
        Me.btnSwitch.Location = New System.Drawing.Point(48, 212)
        Me.btnSwitch.Name = "btnSwitch"
        Me.btnSwitch.Size = New System.Drawing.Size(25, 25)
        Me.btnSwitch.TabIndex = 69
        Me.ToolTip1.SetToolTip(Me.btnSwitch, "send Texture Tile Preview window to the next monitor")
        Me.btnSwitch.UseVisualStyleBackColor = False
        '
        'sbtUpDwn
        '
        Me.sbtUpDwn.AutoSize = True
        Me.sbtUpDwn.BackColor = System.Drawing.Color.Transparent
        Me.sbtUpDwn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sbtUpDwn.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.sbtUpDwn.Location = New System.Drawing.Point(527, 7)
        Me.sbtUpDwn.Name = "sbtUpDwn"
        Me.sbtUpDwn.Size = New System.Drawing.Size(15, 15)
        Me.sbtUpDwn.TabIndex = 74
        Me.sbtUpDwn.Text = "^"
        Me.ToolTip1.SetToolTip(Me.sbtUpDwn, "Show\Hide Main Menus and Instant Bar")
        '
        'sbtMenus
        '
        Me.sbtMenus.AutoSize = True
        Me.sbtMenus.BackColor = System.Drawing.Color.Transparent
        Me.sbtMenus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sbtMenus.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.sbtMenus.Location = New System.Drawing.Point(505, 7)
        Me.sbtMenus.Name = "sbtMenus"
        Me.sbtMenus.Size = New System.Drawing.Size(18, 15)
        Me.sbtMenus.TabIndex = 73
        Me.sbtMenus.Text = "M"
        Me.ToolTip1.SetToolTip(Me.sbtMenus, "Show\Hide Main Menus and Instant Bar")
        '
        'imgEX1
        '
        Me.imgEX1.Image = CType(resources.GetObject("imgEX1.Image"), System.Drawing.Image)
        Me.imgEX1.Location = New System.Drawing.Point(393, 168)
        Me.imgEX1.Name = "imgEX1"
        Me.imgEX1.Size = New System.Drawing.Size(100, 50)
        Me.imgEX1.TabIndex = 43
        Me.imgEX1.TabStop = False
        Me.imgEX1.Visible = False
        '
        'imgEX2
        '
        Me.imgEX2.Image = CType(resources.GetObject("imgEX2.Image"), System.Drawing.Image)
        Me.imgEX2.Location = New System.Drawing.Point(393, 224)
        Me.imgEX2.Name = "imgEX2"
        Me.imgEX2.Size = New System.Drawing.Size(100, 50)
        Me.imgEX2.TabIndex = 44
        Me.imgEX2.TabStop = False
        Me.imgEX2.Visible = False
        '
        'lblFont
        '
        Me.lblFont.AutoSize = True
        Me.lblFont.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblFont.Image = CType(resources.GetObject("lblFont.Image"), System.Drawing.Image)
        Me.lblFont.Location = New System.Drawing.Point(86, 194)
        Me.lblFont.Name = "lblFont"
        Me.lblFont.Size = New System.Drawing.Size(59, 18)
        Me.lblFont.TabIndex = 46
        Me.lblFont.Text = "lblFont"
        Me.lblFont.Visible = False
        '
        'imgEX3
        '
        Me.imgEX3.Image = CType(resources.GetObject("imgEX3.Image"), System.Drawing.Image)
        Me.imgEX3.Location = New System.Drawing.Point(504, 168)
        Me.imgEX3.Name = "imgEX3"
        Me.imgEX3.Size = New System.Drawing.Size(100, 50)
        Me.imgEX3.TabIndex = 48
        Me.imgEX3.TabStop = False
        Me.imgEX3.Visible = False
        '
        'grpBckgrRes
        '
        Me.grpBckgrRes.BackColor = System.Drawing.Color.Beige
        Me.grpBckgrRes.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.grpBckgrRes.Controls.Add(Me.tbbReset)
        Me.grpBckgrRes.Controls.Add(Me.tbbCancel)
        Me.grpBckgrRes.Controls.Add(Me.tbbOk)
        Me.grpBckgrRes.Controls.Add(Me.nudBckgrWidth)
        Me.grpBckgrRes.Controls.Add(Me.nudBckgrHeight)
        Me.grpBckgrRes.Controls.Add(Me.Label1)
        Me.grpBckgrRes.Controls.Add(Me.Label13)
        Me.grpBckgrRes.Cursor = System.Windows.Forms.Cursors.NoMove2D
        Me.grpBckgrRes.ForeColor = System.Drawing.Color.Black
        Me.grpBckgrRes.Location = New System.Drawing.Point(609, 322)
        Me.grpBckgrRes.Name = "grpBckgrRes"
        Me.grpBckgrRes.Size = New System.Drawing.Size(350, 44)
        Me.grpBckgrRes.TabIndex = 63
        Me.grpBckgrRes.TabStop = False
        Me.grpBckgrRes.Text = "Resize Background"
        Me.grpBckgrRes.Visible = False
        '
        'tbbReset
        '
        Me.tbbReset.BackColor = System.Drawing.Color.Transparent
        Me.tbbReset.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.tbbReset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.tbbReset.Location = New System.Drawing.Point(291, 13)
        Me.tbbReset.Name = "tbbReset"
        Me.tbbReset.Size = New System.Drawing.Size(49, 25)
        Me.tbbReset.TabIndex = 48
        Me.tbbReset.Text = "reset"
        Me.tbbReset.UseVisualStyleBackColor = False
        '
        'tbbCancel
        '
        Me.tbbCancel.BackColor = System.Drawing.Color.Transparent
        Me.tbbCancel.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.tbbCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.tbbCancel.Location = New System.Drawing.Point(236, 13)
        Me.tbbCancel.Name = "tbbCancel"
        Me.tbbCancel.Size = New System.Drawing.Size(49, 25)
        Me.tbbCancel.TabIndex = 47
        Me.tbbCancel.Text = "close"
        Me.tbbCancel.UseVisualStyleBackColor = False
        '
        'tbbOk
        '
        Me.tbbOk.BackColor = System.Drawing.Color.Transparent
        Me.tbbOk.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.tbbOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.tbbOk.Location = New System.Drawing.Point(181, 13)
        Me.tbbOk.Name = "tbbOk"
        Me.tbbOk.Size = New System.Drawing.Size(49, 25)
        Me.tbbOk.TabIndex = 46
        Me.tbbOk.Text = "apply"
        Me.tbbOk.UseVisualStyleBackColor = False
        '
        'nudBckgrWidth
        '
        Me.nudBckgrWidth.Cursor = System.Windows.Forms.Cursors.Default
        Me.nudBckgrWidth.Location = New System.Drawing.Point(31, 17)
        Me.nudBckgrWidth.Maximum = New Decimal(New Integer() {4000, 0, 0, 0})
        Me.nudBckgrWidth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudBckgrWidth.Name = "nudBckgrWidth"
        Me.nudBckgrWidth.Size = New System.Drawing.Size(60, 20)
        Me.nudBckgrWidth.TabIndex = 42
        Me.nudBckgrWidth.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudBckgrHeight
        '
        Me.nudBckgrHeight.Cursor = System.Windows.Forms.Cursors.Default
        Me.nudBckgrHeight.Location = New System.Drawing.Point(110, 17)
        Me.nudBckgrHeight.Maximum = New Decimal(New Integer() {4000, 0, 0, 0})
        Me.nudBckgrHeight.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudBckgrHeight.Name = "nudBckgrHeight"
        Me.nudBckgrHeight.Size = New System.Drawing.Size(60, 20)
        Me.nudBckgrHeight.TabIndex = 43
        Me.nudBckgrHeight.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label1.Location = New System.Drawing.Point(94, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(18, 13)
        Me.Label1.TabIndex = 45
        Me.Label1.Text = "H:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label13.Location = New System.Drawing.Point(13, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(21, 13)
        Me.Label13.TabIndex = 44
        Me.Label13.Text = "W:"
        '
        'imgEX4
        '
        Me.imgEX4.Image = CType(resources.GetObject("imgEX4.Image"), System.Drawing.Image)
        Me.imgEX4.Location = New System.Drawing.Point(504, 224)
        Me.imgEX4.Name = "imgEX4"
        Me.imgEX4.Size = New System.Drawing.Size(100, 50)
        Me.imgEX4.TabIndex = 65
        Me.imgEX4.TabStop = False
        Me.imgEX4.Visible = False
        '
        'grpControlPanel
        '
        Me.grpControlPanel.BackColor = System.Drawing.Color.Beige
        Me.grpControlPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.grpControlPanel.Controls.Add(Me.sbtUpDwn)
        Me.grpControlPanel.Controls.Add(Me.sbtMenus)
        Me.grpControlPanel.Controls.Add(Me.GroupBox3)
        Me.grpControlPanel.Controls.Add(Me.GroupBox4)
        Me.grpControlPanel.Controls.Add(Me.GroupBox5)
        Me.grpControlPanel.Controls.Add(Me.GroupBox6)
        Me.grpControlPanel.Controls.Add(Me.nudDistance)
        Me.grpControlPanel.Cursor = System.Windows.Forms.Cursors.NoMove2D
        Me.grpControlPanel.Location = New System.Drawing.Point(56, 316)
        Me.grpControlPanel.Name = "grpControlPanel"
        Me.grpControlPanel.Size = New System.Drawing.Size(548, 128)
        Me.grpControlPanel.TabIndex = 68
        Me.grpControlPanel.TabStop = False
        Me.grpControlPanel.Text = "3D Tile Preview"
        Me.grpControlPanel.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.rbtFlat)
        Me.GroupBox3.Controls.Add(Me.rbtSphere)
        Me.GroupBox3.Cursor = System.Windows.Forms.Cursors.Default
        Me.GroupBox3.Location = New System.Drawing.Point(406, 25)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(136, 48)
        Me.GroupBox3.TabIndex = 23
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Surface"
        '
        'rbtFlat
        '
        Me.rbtFlat.AutoSize = True
        Me.rbtFlat.Location = New System.Drawing.Point(79, 20)
        Me.rbtFlat.Name = "rbtFlat"
        Me.rbtFlat.Size = New System.Drawing.Size(42, 17)
        Me.rbtFlat.TabIndex = 20
        Me.rbtFlat.Text = "Flat"
        Me.rbtFlat.UseVisualStyleBackColor = True
        '
        'rbtSphere
        '
        Me.rbtSphere.AutoSize = True
        Me.rbtSphere.Checked = True
        Me.rbtSphere.Location = New System.Drawing.Point(8, 21)
        Me.rbtSphere.Name = "rbtSphere"
        Me.rbtSphere.Size = New System.Drawing.Size(69, 17)
        Me.rbtSphere.TabIndex = 21
        Me.rbtSphere.TabStop = True
        Me.rbtSphere.Text = "Rounded"
        Me.rbtSphere.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.btnReset)
        Me.GroupBox4.Controls.Add(Me.btnLightBright)
        Me.GroupBox4.Controls.Add(Me.imgPalette)
        Me.GroupBox4.Controls.Add(Me.Label20)
        Me.GroupBox4.Cursor = System.Windows.Forms.Cursors.Default
        Me.GroupBox4.Location = New System.Drawing.Point(6, 25)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(397, 48)
        Me.GroupBox4.TabIndex = 20
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "mouse button:  left = spot light color | right = ambilight color | middle = void " & _
            "color"
        '
        'btnReset
        '
        Me.btnReset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReset.Location = New System.Drawing.Point(338, 18)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(48, 23)
        Me.btnReset.TabIndex = 70
        Me.btnReset.Text = "reset"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'btnLightBright
        '
        Me.btnLightBright.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLightBright.Location = New System.Drawing.Point(254, 18)
        Me.btnLightBright.Name = "btnLightBright"
        Me.btnLightBright.Size = New System.Drawing.Size(80, 23)
        Me.btnLightBright.TabIndex = 69
        Me.btnLightBright.Text = "light bright"
        Me.btnLightBright.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(7, 23)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(67, 16)
        Me.Label20.TabIndex = 15
        Me.Label20.Text = "Light color:"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.chkZoom)
        Me.GroupBox5.Controls.Add(Me.btnGrid)
        Me.GroupBox5.Controls.Add(Me.btnRefresh)
        Me.GroupBox5.Controls.Add(Me.nudLevels)
        Me.GroupBox5.Controls.Add(Me.Label26)
        Me.GroupBox5.Controls.Add(Me.nudColumns)
        Me.GroupBox5.Controls.Add(Me.nudRows)
        Me.GroupBox5.Controls.Add(Me.nudRadius)
        Me.GroupBox5.Controls.Add(Me.lblColumns)
        Me.GroupBox5.Controls.Add(Me.lblRows)
        Me.GroupBox5.Controls.Add(Me.lblRadius)
        Me.GroupBox5.Cursor = System.Windows.Forms.Cursors.Default
        Me.GroupBox5.Location = New System.Drawing.Point(6, 73)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(538, 50)
        Me.GroupBox5.TabIndex = 21
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Object and Texture  Properties"
        '
        'btnRefresh
        '
        Me.btnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnRefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btnRefresh.Location = New System.Drawing.Point(343, 11)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(73, 34)
        Me.btnRefresh.TabIndex = 25
        Me.btnRefresh.Text = "Update Texture"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'nudColumns
        '
        Me.nudColumns.Location = New System.Drawing.Point(213, 18)
        Me.nudColumns.Name = "nudColumns"
        Me.nudColumns.Size = New System.Drawing.Size(42, 20)
        Me.nudColumns.TabIndex = 4
        Me.nudColumns.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'nudRows
        '
        Me.nudRows.Location = New System.Drawing.Point(118, 18)
        Me.nudRows.Name = "nudRows"
        Me.nudRows.Size = New System.Drawing.Size(42, 20)
        Me.nudRows.TabIndex = 2
        Me.nudRows.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'nudRadius
        '
        Me.nudRadius.DecimalPlaces = 2
        Me.nudRadius.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudRadius.Location = New System.Drawing.Point(36, 18)
        Me.nudRadius.Name = "nudRadius"
        Me.nudRadius.Size = New System.Drawing.Size(42, 20)
        Me.nudRadius.TabIndex = 0
        Me.nudRadius.Value = New Decimal(New Integer() {150, 0, 0, 131072})
        '
        'lblColumns
        '
        Me.lblColumns.AutoSize = True
        Me.lblColumns.Location = New System.Drawing.Point(163, 21)
        Me.lblColumns.Name = "lblColumns"
        Me.lblColumns.Size = New System.Drawing.Size(50, 13)
        Me.lblColumns.TabIndex = 22
        Me.lblColumns.Text = "Columns:"
        '
        'lblRows
        '
        Me.lblRows.AutoSize = True
        Me.lblRows.Location = New System.Drawing.Point(81, 21)
        Me.lblRows.Name = "lblRows"
        Me.lblRows.Size = New System.Drawing.Size(37, 13)
        Me.lblRows.TabIndex = 22
        Me.lblRows.Text = "Rows:"
        '
        'lblRadius
        '
        Me.lblRadius.AutoSize = True
        Me.lblRadius.Location = New System.Drawing.Point(2, 21)
        Me.lblRadius.Name = "lblRadius"
        Me.lblRadius.Size = New System.Drawing.Size(30, 13)
        Me.lblRadius.TabIndex = 22
        Me.lblRadius.Text = "Size:"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.lblBackColor)
        Me.GroupBox6.Controls.Add(Me.lbllightColour)
        Me.GroupBox6.Controls.Add(Me.lblAmbilight)
        Me.GroupBox6.Location = New System.Drawing.Point(102, 34)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(65, 30)
        Me.GroupBox6.TabIndex = 72
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "GroupBox6"
        Me.GroupBox6.Visible = False
        '
        'lblBackColor
        '
        Me.lblBackColor.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblBackColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBackColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblBackColor.Location = New System.Drawing.Point(6, 19)
        Me.lblBackColor.Name = "lblBackColor"
        Me.lblBackColor.Size = New System.Drawing.Size(47, 16)
        Me.lblBackColor.TabIndex = 18
        Me.lblBackColor.TabStop = False
        Me.lblBackColor.Visible = False
        '
        'lbllightColour
        '
        Me.lbllightColour.BackColor = System.Drawing.Color.White
        Me.lbllightColour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbllightColour.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbllightColour.Location = New System.Drawing.Point(26, 11)
        Me.lbllightColour.Name = "lbllightColour"
        Me.lbllightColour.Size = New System.Drawing.Size(47, 16)
        Me.lbllightColour.TabIndex = 13
        Me.lbllightColour.TabStop = False
        Me.lbllightColour.Visible = False
        '
        'lblAmbilight
        '
        Me.lblAmbilight.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblAmbilight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAmbilight.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblAmbilight.Location = New System.Drawing.Point(23, 12)
        Me.lblAmbilight.Name = "lblAmbilight"
        Me.lblAmbilight.Size = New System.Drawing.Size(47, 16)
        Me.lblAmbilight.TabIndex = 14
        Me.lblAmbilight.TabStop = False
        Me.lblAmbilight.Visible = False
        '
        'nudDistance
        '
        Me.nudDistance.Increment = New Decimal(New Integer() {8, 0, 0, 131072})
        Me.nudDistance.Location = New System.Drawing.Point(201, 39)
        Me.nudDistance.Maximum = New Decimal(New Integer() {2, 0, 0, -2147483648})
        Me.nudDistance.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nudDistance.Name = "nudDistance"
        Me.nudDistance.Size = New System.Drawing.Size(38, 20)
        Me.nudDistance.TabIndex = 4
        Me.nudDistance.Value = New Decimal(New Integer() {5, 0, 0, -2147483648})
        '
        'Timer1
        '
        Me.Timer1.Interval = 1
        '
        'cobSeamRetouch
        '
        Me.cobSeamRetouch.AutoCompleteCustomSource.AddRange(New String() {"Both", "Horizontal", "Vertical"})
        Me.cobSeamRetouch.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cobSeamRetouch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cobSeamRetouch.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.cobSeamRetouch.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.cobSeamRetouch.Items.AddRange(New Object() {"Both", "Horizontal", "Vertical"})
        Me.cobSeamRetouch.Name = "cobSeamRetouch"
        Me.cobSeamRetouch.Size = New System.Drawing.Size(78, 23)
        Me.cobSeamRetouch.ToolTipText = "Seam Retouch Region"
        Me.cobSeamRetouch.Visible = False
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.LoadToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.InsertFromToolStripMenuItem, Me.SendToToolStripMenuItem, Me.SaveSourceImageAsToolStripMenuItem, Me.SearchWebForImagesToolStripMenuItem, Me.BatchProcessingToolStripMenuItem, Me.ProgSettingsToolstrip, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.NewToolStripMenuItem.Image = CType(resources.GetObject("NewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NewToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.NewToolStripMenuItem.Text = "New (Ctrl + N)"
        '
        'LoadToolStripMenuItem
        '
        Me.LoadToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LoadToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImageToolStripMenuItem, Me.CalsaVelProtectedFilesclToolStripMenuItem, Me.TestTexturePatternXToolStripMenuItem, Me.ReloadLastImageF2ToolStripMenuItem})
        Me.LoadToolStripMenuItem.Image = CType(resources.GetObject("LoadToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LoadToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.LoadToolStripMenuItem.Name = "LoadToolStripMenuItem"
        Me.LoadToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.LoadToolStripMenuItem.Text = "Load"
        '
        'ImageToolStripMenuItem
        '
        Me.ImageToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ImageToolStripMenuItem.Image = CType(resources.GetObject("ImageToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ImageToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ImageToolStripMenuItem.Name = "ImageToolStripMenuItem"
        Me.ImageToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.ImageToolStripMenuItem.Text = "Image File (O)"
        '
        'CalsaVelProtectedFilesclToolStripMenuItem
        '
        Me.CalsaVelProtectedFilesclToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CalsaVelProtectedFilesclToolStripMenuItem.Image = CType(resources.GetObject("CalsaVelProtectedFilesclToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CalsaVelProtectedFilesclToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CalsaVelProtectedFilesclToolStripMenuItem.Name = "CalsaVelProtectedFilesclToolStripMenuItem"
        Me.CalsaVelProtectedFilesclToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.CalsaVelProtectedFilesclToolStripMenuItem.Text = "CalsaVel Protected File(*.slc) (L)"
        '
        'TestTexturePatternXToolStripMenuItem
        '
        Me.TestTexturePatternXToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TestTexturePatternXToolStripMenuItem.Image = CType(resources.GetObject("TestTexturePatternXToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TestTexturePatternXToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TestTexturePatternXToolStripMenuItem.Name = "TestTexturePatternXToolStripMenuItem"
        Me.TestTexturePatternXToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.TestTexturePatternXToolStripMenuItem.Text = "Test Texture Pattern (X)"
        '
        'ReloadLastImageF2ToolStripMenuItem
        '
        Me.ReloadLastImageF2ToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ReloadLastImageF2ToolStripMenuItem.Image = CType(resources.GetObject("ReloadLastImageF2ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ReloadLastImageF2ToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ReloadLastImageF2ToolStripMenuItem.Name = "ReloadLastImageF2ToolStripMenuItem"
        Me.ReloadLastImageF2ToolStripMenuItem.Size = New System.Drawing.Size(247, 22)
        Me.ReloadLastImageF2ToolStripMenuItem.Text = "Reload Last Image (F2)"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SaveAsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator2, Me.PNGToolStripMenuItem, Me.ToolStripSeparator1, Me.BitPortableNetworkGraphicspngToolStripMenuItem, Me.SaveCalsaVelProtectedFilesclToolStrip, Me.RectangleFilledWithTextureToolStripMenu, Me.ToolStripSeparator3})
        Me.SaveAsToolStripMenuItem.Image = CType(resources.GetObject("SaveAsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaveAsToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save Generated Pattern As"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(281, 6)
        '
        'PNGToolStripMenuItem
        '
        Me.PNGToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PNGToolStripMenuItem.Image = CType(resources.GetObject("PNGToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PNGToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.PNGToolStripMenuItem.Name = "PNGToolStripMenuItem"
        Me.PNGToolStripMenuItem.Size = New System.Drawing.Size(284, 22)
        Me.PNGToolStripMenuItem.Text = "Windows Bitmap(*.bmp)  (Ctrl + S)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(281, 6)
        '
        'BitPortableNetworkGraphicspngToolStripMenuItem
        '
        Me.BitPortableNetworkGraphicspngToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BitPortableNetworkGraphicspngToolStripMenuItem.Image = CType(resources.GetObject("BitPortableNetworkGraphicspngToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BitPortableNetworkGraphicspngToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BitPortableNetworkGraphicspngToolStripMenuItem.Name = "BitPortableNetworkGraphicspngToolStripMenuItem"
        Me.BitPortableNetworkGraphicspngToolStripMenuItem.Size = New System.Drawing.Size(284, 22)
        Me.BitPortableNetworkGraphicspngToolStripMenuItem.Text = "32 bit Portable Network Graphics(*.png)"
        '
        'SaveCalsaVelProtectedFilesclToolStrip
        '
        Me.SaveCalsaVelProtectedFilesclToolStrip.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SaveCalsaVelProtectedFilesclToolStrip.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SaveCalsaVelProtectedFilesclToolStrip.Name = "SaveCalsaVelProtectedFilesclToolStrip"
        Me.SaveCalsaVelProtectedFilesclToolStrip.Size = New System.Drawing.Size(284, 22)
        Me.SaveCalsaVelProtectedFilesclToolStrip.Text = "CalsaVel Protected File(*.slc)  (Ctrl + T)"
        '
        'RectangleFilledWithTextureToolStripMenu
        '
        Me.RectangleFilledWithTextureToolStripMenu.BackColor = System.Drawing.Color.WhiteSmoke
        Me.RectangleFilledWithTextureToolStripMenu.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.RectangleFilledWithTextureToolStripMenu.Name = "RectangleFilledWithTextureToolStripMenu"
        Me.RectangleFilledWithTextureToolStripMenu.Size = New System.Drawing.Size(284, 22)
        Me.RectangleFilledWithTextureToolStripMenu.Text = "Rectangle Filled With Texture  (W)"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(281, 6)
        '
        'InsertFromToolStripMenuItem
        '
        Me.InsertFromToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.InsertFromToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.winclip, Me.dwcache})
        Me.InsertFromToolStripMenuItem.Image = CType(resources.GetObject("InsertFromToolStripMenuItem.Image"), System.Drawing.Image)
        Me.InsertFromToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.InsertFromToolStripMenuItem.Name = "InsertFromToolStripMenuItem"
        Me.InsertFromToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.InsertFromToolStripMenuItem.Text = "Get Image From"
        '
        'winclip
        '
        Me.winclip.BackColor = System.Drawing.Color.WhiteSmoke
        Me.winclip.Image = CType(resources.GetObject("winclip.Image"), System.Drawing.Image)
        Me.winclip.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.winclip.Name = "winclip"
        Me.winclip.Size = New System.Drawing.Size(229, 22)
        Me.winclip.Text = "Windows Clipboard (Ctrl + V)"
        '
        'dwcache
        '
        Me.dwcache.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dwcache.Image = CType(resources.GetObject("dwcache.Image"), System.Drawing.Image)
        Me.dwcache.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.dwcache.Name = "dwcache"
        Me.dwcache.Size = New System.Drawing.Size(229, 22)
        Me.dwcache.Text = "CalsaVel Cache (Ctrl + I)"
        '
        'SendToToolStripMenuItem
        '
        Me.SendToToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SendToToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AdobePhotoshopToolStripMenuItem, Me.MSPaintToolStripMenuItem, Me.QuickLaunchToolStripMenuItem, Me.WindowsClipboardToolStripMenuItem, Me.CalsaVelClipboardToolStripMenuItem})
        Me.SendToToolStripMenuItem.Name = "SendToToolStripMenuItem"
        Me.SendToToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.SendToToolStripMenuItem.Text = "Send Generated Pattern To"
        '
        'AdobePhotoshopToolStripMenuItem
        '
        Me.AdobePhotoshopToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.AdobePhotoshopToolStripMenuItem.Name = "AdobePhotoshopToolStripMenuItem"
        Me.AdobePhotoshopToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.AdobePhotoshopToolStripMenuItem.Text = "Adobe Photoshop (S)"
        '
        'MSPaintToolStripMenuItem
        '
        Me.MSPaintToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MSPaintToolStripMenuItem.Name = "MSPaintToolStripMenuItem"
        Me.MSPaintToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.MSPaintToolStripMenuItem.Text = "MS Paint (P)"
        '
        'QuickLaunchToolStripMenuItem
        '
        Me.QuickLaunchToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.QuickLaunchToolStripMenuItem.Name = "QuickLaunchToolStripMenuItem"
        Me.QuickLaunchToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.QuickLaunchToolStripMenuItem.Text = "Quick Launch (Q)"
        '
        'WindowsClipboardToolStripMenuItem
        '
        Me.WindowsClipboardToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.WindowsClipboardToolStripMenuItem.Name = "WindowsClipboardToolStripMenuItem"
        Me.WindowsClipboardToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.WindowsClipboardToolStripMenuItem.Text = "Windows Clipboard (Ctrl + C)"
        '
        'CalsaVelClipboardToolStripMenuItem
        '
        Me.CalsaVelClipboardToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CalsaVelClipboardToolStripMenuItem.Name = "CalsaVelClipboardToolStripMenuItem"
        Me.CalsaVelClipboardToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.CalsaVelClipboardToolStripMenuItem.Text = "CalsaVel Cache (Ctrl + E)"
        '
        'SaveSourceImageAsToolStripMenuItem
        '
        Me.SaveSourceImageAsToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SaveSourceImageAsToolStripMenuItem.Name = "SaveSourceImageAsToolStripMenuItem"
        Me.SaveSourceImageAsToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.SaveSourceImageAsToolStripMenuItem.Text = "Save Source Image As *.bmp"
        '
        'SearchWebForImagesToolStripMenuItem
        '
        Me.SearchWebForImagesToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SearchWebForImagesToolStripMenuItem.Name = "SearchWebForImagesToolStripMenuItem"
        Me.SearchWebForImagesToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.SearchWebForImagesToolStripMenuItem.Text = "Search Web For Images"
        '
        'BatchProcessingToolStripMenuItem
        '
        Me.BatchProcessingToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BatchProcessingToolStripMenuItem.Image = CType(resources.GetObject("BatchProcessingToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BatchProcessingToolStripMenuItem.Name = "BatchProcessingToolStripMenuItem"
        Me.BatchProcessingToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.BatchProcessingToolStripMenuItem.Text = "Batch Processing(F9)"
        '
        'ProgSettingsToolstrip
        '
        Me.ProgSettingsToolstrip.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ProgSettingsToolstrip.Image = CType(resources.GetObject("ProgSettingsToolstrip.Image"), System.Drawing.Image)
        Me.ProgSettingsToolstrip.Name = "ProgSettingsToolstrip"
        Me.ProgSettingsToolstrip.Size = New System.Drawing.Size(225, 22)
        Me.ProgSettingsToolstrip.Text = "Program Settings(F8)"
        '
    End Sub

End Class
