<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNew
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.tbbOk = New System.Windows.Forms.Button
        Me.chkRealTime = New System.Windows.Forms.CheckBox
        Me.numUPDWN_W = New System.Windows.Forms.NumericUpDown
        Me.numUPDWN_H = New System.Windows.Forms.NumericUpDown
        Me.tbbGen = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FillToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ColorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StripesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TextureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OrientationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LandscapeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PortraitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TemplatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.A27016X9933ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.A43508X4961PixelsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.A51748X3508PixelsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.A42480X3508PixelsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.A7ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.A8296208PixelsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.A9208148PixelsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.A10148104PixelsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.A11ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.A127452PixelsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.A1352X37PixelsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.A1437X26PixelsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SameSizeAsTheLoadedImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.imgTexFill = New System.Windows.Forms.PictureBox
        Me.grpColor = New System.Windows.Forms.GroupBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.tbbColorOk = New System.Windows.Forms.Button
        Me.chkTransp = New System.Windows.Forms.CheckBox
        Me.tbbColor = New System.Windows.Forms.Button
        Me.grpStripes = New System.Windows.Forms.GroupBox
        Me.Button6 = New System.Windows.Forms.Button
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.chkTrnsp = New System.Windows.Forms.CheckBox
        Me.tbbRemove = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.tbbColorPick = New System.Windows.Forms.Button
        Me.nudWidth = New System.Windows.Forms.NumericUpDown
        Me.tbbAdd = New System.Windows.Forms.Button
        Me.imgStripes = New System.Windows.Forms.PictureBox
        Me.tbbStripesOk = New System.Windows.Forms.Button
        Me.grpTexture = New System.Windows.Forms.GroupBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.tbbTexOk = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.clrDialog = New System.Windows.Forms.ColorDialog
        Me.clrDialog1 = New System.Windows.Forms.ColorDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.numUPDWN_W, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numUPDWN_H, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.imgTexFill, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpColor.SuspendLayout()
        Me.grpStripes.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgStripes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpTexture.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Beige
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.tbbOk)
        Me.Panel1.Controls.Add(Me.chkRealTime)
        Me.Panel1.Controls.Add(Me.numUPDWN_W)
        Me.Panel1.Controls.Add(Me.numUPDWN_H)
        Me.Panel1.Controls.Add(Me.tbbGen)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.MenuStrip1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(745, 34)
        Me.Panel1.TabIndex = 16
        '
        'tbbOk
        '
        Me.tbbOk.BackColor = System.Drawing.Color.Transparent
        Me.tbbOk.FlatAppearance.MouseDownBackColor = System.Drawing.Color.PaleGoldenrod
        Me.tbbOk.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.tbbOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.tbbOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.tbbOk.ForeColor = System.Drawing.Color.Black
        Me.tbbOk.Location = New System.Drawing.Point(667, 6)
        Me.tbbOk.Name = "tbbOk"
        Me.tbbOk.Size = New System.Drawing.Size(62, 21)
        Me.tbbOk.TabIndex = 51
        Me.tbbOk.Text = "&Ok"
        Me.tbbOk.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tbbOk.UseVisualStyleBackColor = False
        '
        'chkRealTime
        '
        Me.chkRealTime.AutoSize = True
        Me.chkRealTime.BackColor = System.Drawing.Color.Transparent
        Me.chkRealTime.Checked = True
        Me.chkRealTime.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRealTime.Location = New System.Drawing.Point(497, 9)
        Me.chkRealTime.Name = "chkRealTime"
        Me.chkRealTime.Size = New System.Drawing.Size(83, 17)
        Me.chkRealTime.TabIndex = 50
        Me.chkRealTime.Text = "auto update"
        Me.chkRealTime.UseVisualStyleBackColor = False
        '
        'numUPDWN_W
        '
        Me.numUPDWN_W.Location = New System.Drawing.Point(340, 7)
        Me.numUPDWN_W.Maximum = New Decimal(New Integer() {1664, 0, 0, 0})
        Me.numUPDWN_W.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numUPDWN_W.Name = "numUPDWN_W"
        Me.numUPDWN_W.Size = New System.Drawing.Size(67, 20)
        Me.numUPDWN_W.TabIndex = 7
        Me.numUPDWN_W.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'numUPDWN_H
        '
        Me.numUPDWN_H.Location = New System.Drawing.Point(424, 7)
        Me.numUPDWN_H.Maximum = New Decimal(New Integer() {2368, 0, 0, 0})
        Me.numUPDWN_H.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numUPDWN_H.Name = "numUPDWN_H"
        Me.numUPDWN_H.Size = New System.Drawing.Size(67, 20)
        Me.numUPDWN_H.TabIndex = 8
        Me.numUPDWN_H.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'tbbGen
        '
        Me.tbbGen.BackColor = System.Drawing.Color.Transparent
        Me.tbbGen.FlatAppearance.MouseDownBackColor = System.Drawing.Color.PaleGoldenrod
        Me.tbbGen.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.tbbGen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.tbbGen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.tbbGen.ForeColor = System.Drawing.Color.Black
        Me.tbbGen.Location = New System.Drawing.Point(599, 6)
        Me.tbbGen.Name = "tbbGen"
        Me.tbbGen.Size = New System.Drawing.Size(62, 21)
        Me.tbbGen.TabIndex = 13
        Me.tbbGen.Text = "&Generate"
        Me.tbbGen.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tbbGen.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(411, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "H"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(324, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(18, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "W"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.Transparent
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FillToolStripMenuItem, Me.OrientationToolStripMenuItem, Me.TemplatesToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(1, 5)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MenuStrip1.Size = New System.Drawing.Size(314, 24)
        Me.MenuStrip1.TabIndex = 6
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FillToolStripMenuItem
        '
        Me.FillToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ColorToolStripMenuItem, Me.StripesToolStripMenuItem, Me.TextureToolStripMenuItem})
        Me.FillToolStripMenuItem.Name = "FillToolStripMenuItem"
        Me.FillToolStripMenuItem.Size = New System.Drawing.Size(62, 20)
        Me.FillToolStripMenuItem.Text = "Fill With"
        '
        'ColorToolStripMenuItem
        '
        Me.ColorToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ColorToolStripMenuItem.Name = "ColorToolStripMenuItem"
        Me.ColorToolStripMenuItem.Size = New System.Drawing.Size(113, 22)
        Me.ColorToolStripMenuItem.Text = "Color"
        '
        'StripesToolStripMenuItem
        '
        Me.StripesToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.StripesToolStripMenuItem.Name = "StripesToolStripMenuItem"
        Me.StripesToolStripMenuItem.Size = New System.Drawing.Size(113, 22)
        Me.StripesToolStripMenuItem.Text = "Stripes"
        '
        'TextureToolStripMenuItem
        '
        Me.TextureToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextureToolStripMenuItem.Name = "TextureToolStripMenuItem"
        Me.TextureToolStripMenuItem.Size = New System.Drawing.Size(113, 22)
        Me.TextureToolStripMenuItem.Text = "Texture"
        '
        'OrientationToolStripMenuItem
        '
        Me.OrientationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LandscapeToolStripMenuItem, Me.PortraitToolStripMenuItem})
        Me.OrientationToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.OrientationToolStripMenuItem.Name = "OrientationToolStripMenuItem"
        Me.OrientationToolStripMenuItem.Size = New System.Drawing.Size(79, 20)
        Me.OrientationToolStripMenuItem.Text = "Orientation"
        '
        'LandscapeToolStripMenuItem
        '
        Me.LandscapeToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LandscapeToolStripMenuItem.Name = "LandscapeToolStripMenuItem"
        Me.LandscapeToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.LandscapeToolStripMenuItem.Text = "Landscape"
        '
        'PortraitToolStripMenuItem
        '
        Me.PortraitToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PortraitToolStripMenuItem.Name = "PortraitToolStripMenuItem"
        Me.PortraitToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.PortraitToolStripMenuItem.Text = "Portrait/On"
        '
        'TemplatesToolStripMenuItem
        '
        Me.TemplatesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.A27016X9933ToolStripMenuItem, Me.AToolStripMenuItem, Me.A43508X4961PixelsToolStripMenuItem, Me.A51748X3508PixelsToolStripMenuItem, Me.A42480X3508PixelsToolStripMenuItem, Me.A7ToolStripMenuItem, Me.A8296208PixelsToolStripMenuItem, Me.A9208148PixelsToolStripMenuItem, Me.A10148104PixelsToolStripMenuItem, Me.A11ToolStripMenuItem, Me.A127452PixelsToolStripMenuItem, Me.A1352X37PixelsToolStripMenuItem, Me.A1437X26PixelsToolStripMenuItem, Me.SameSizeAsTheLoadedImageToolStripMenuItem})
        Me.TemplatesToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TemplatesToolStripMenuItem.Name = "TemplatesToolStripMenuItem"
        Me.TemplatesToolStripMenuItem.Size = New System.Drawing.Size(165, 20)
        Me.TemplatesToolStripMenuItem.Text = "Size From Template (ISO 216)"
        '
        'A27016X9933ToolStripMenuItem
        '
        Me.A27016X9933ToolStripMenuItem.BackColor = System.Drawing.Color.Beige
        Me.A27016X9933ToolStripMenuItem.Name = "A27016X9933ToolStripMenuItem"
        Me.A27016X9933ToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.A27016X9933ToolStripMenuItem.Text = "A2 (1664 x 2368) pixels"
        '
        'AToolStripMenuItem
        '
        Me.AToolStripMenuItem.BackColor = System.Drawing.Color.Beige
        Me.AToolStripMenuItem.Name = "AToolStripMenuItem"
        Me.AToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.AToolStripMenuItem.Text = "A3 (1184 x 1664) pixels"
        '
        'A43508X4961PixelsToolStripMenuItem
        '
        Me.A43508X4961PixelsToolStripMenuItem.BackColor = System.Drawing.Color.Beige
        Me.A43508X4961PixelsToolStripMenuItem.Name = "A43508X4961PixelsToolStripMenuItem"
        Me.A43508X4961PixelsToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.A43508X4961PixelsToolStripMenuItem.Text = "A4 (832 x 1184) pixels"
        '
        'A51748X3508PixelsToolStripMenuItem
        '
        Me.A51748X3508PixelsToolStripMenuItem.BackColor = System.Drawing.Color.Beige
        Me.A51748X3508PixelsToolStripMenuItem.Name = "A51748X3508PixelsToolStripMenuItem"
        Me.A51748X3508PixelsToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.A51748X3508PixelsToolStripMenuItem.Text = "A5 (592 x 832) pixels"
        '
        'A42480X3508PixelsToolStripMenuItem
        '
        Me.A42480X3508PixelsToolStripMenuItem.BackColor = System.Drawing.Color.Beige
        Me.A42480X3508PixelsToolStripMenuItem.Name = "A42480X3508PixelsToolStripMenuItem"
        Me.A42480X3508PixelsToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.A42480X3508PixelsToolStripMenuItem.Text = "A6 (416 x 592) pixels"
        '
        'A7ToolStripMenuItem
        '
        Me.A7ToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.A7ToolStripMenuItem.Name = "A7ToolStripMenuItem"
        Me.A7ToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.A7ToolStripMenuItem.Text = "A7 (296 x 416) pixels"
        '
        'A8296208PixelsToolStripMenuItem
        '
        Me.A8296208PixelsToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.A8296208PixelsToolStripMenuItem.Name = "A8296208PixelsToolStripMenuItem"
        Me.A8296208PixelsToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.A8296208PixelsToolStripMenuItem.Text = "A8 (208 x 296) pixels"
        '
        'A9208148PixelsToolStripMenuItem
        '
        Me.A9208148PixelsToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.A9208148PixelsToolStripMenuItem.Name = "A9208148PixelsToolStripMenuItem"
        Me.A9208148PixelsToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.A9208148PixelsToolStripMenuItem.Text = "A9 (148 x 208) pixels"
        '
        'A10148104PixelsToolStripMenuItem
        '
        Me.A10148104PixelsToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.A10148104PixelsToolStripMenuItem.Name = "A10148104PixelsToolStripMenuItem"
        Me.A10148104PixelsToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.A10148104PixelsToolStripMenuItem.Text = "A10 (104 x 148) pixels"
        '
        'A11ToolStripMenuItem
        '
        Me.A11ToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.A11ToolStripMenuItem.Name = "A11ToolStripMenuItem"
        Me.A11ToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.A11ToolStripMenuItem.Text = "A11 (74 x 104) pixels"
        '
        'A127452PixelsToolStripMenuItem
        '
        Me.A127452PixelsToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.A127452PixelsToolStripMenuItem.Name = "A127452PixelsToolStripMenuItem"
        Me.A127452PixelsToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.A127452PixelsToolStripMenuItem.Text = "A12 (52 x 74) pixels"
        '
        'A1352X37PixelsToolStripMenuItem
        '
        Me.A1352X37PixelsToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.A1352X37PixelsToolStripMenuItem.Name = "A1352X37PixelsToolStripMenuItem"
        Me.A1352X37PixelsToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.A1352X37PixelsToolStripMenuItem.Text = "A13 (37 x 52) pixels"
        '
        'A1437X26PixelsToolStripMenuItem
        '
        Me.A1437X26PixelsToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.A1437X26PixelsToolStripMenuItem.Name = "A1437X26PixelsToolStripMenuItem"
        Me.A1437X26PixelsToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.A1437X26PixelsToolStripMenuItem.Text = "A14 (26 x 37) pixels"
        '
        'SameSizeAsTheLoadedImageToolStripMenuItem
        '
        Me.SameSizeAsTheLoadedImageToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SameSizeAsTheLoadedImageToolStripMenuItem.Name = "SameSizeAsTheLoadedImageToolStripMenuItem"
        Me.SameSizeAsTheLoadedImageToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.SameSizeAsTheLoadedImageToolStripMenuItem.Text = "same size as the image"
        '
        'imgTexFill
        '
        Me.imgTexFill.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgTexFill.Location = New System.Drawing.Point(2, 40)
        Me.imgTexFill.Name = "imgTexFill"
        Me.imgTexFill.Size = New System.Drawing.Size(697, 256)
        Me.imgTexFill.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.imgTexFill.TabIndex = 15
        Me.imgTexFill.TabStop = False
        '
        'grpColor
        '
        Me.grpColor.Controls.Add(Me.Button5)
        Me.grpColor.Controls.Add(Me.tbbColorOk)
        Me.grpColor.Controls.Add(Me.chkTransp)
        Me.grpColor.Controls.Add(Me.tbbColor)
        Me.grpColor.Location = New System.Drawing.Point(12, 51)
        Me.grpColor.Name = "grpColor"
        Me.grpColor.Size = New System.Drawing.Size(322, 43)
        Me.grpColor.TabIndex = 17
        Me.grpColor.TabStop = False
        Me.grpColor.Text = "Fill With Color"
        Me.grpColor.Visible = False
        '
        'Button5
        '
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Location = New System.Drawing.Point(245, 14)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(66, 23)
        Me.Button5.TabIndex = 32
        Me.Button5.Text = "Cancel"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'tbbColorOk
        '
        Me.tbbColorOk.Location = New System.Drawing.Point(190, 14)
        Me.tbbColorOk.Name = "tbbColorOk"
        Me.tbbColorOk.Size = New System.Drawing.Size(47, 23)
        Me.tbbColorOk.TabIndex = 22
        Me.tbbColorOk.Text = "Ok"
        Me.tbbColorOk.UseVisualStyleBackColor = True
        '
        'chkTransp
        '
        Me.chkTransp.AutoSize = True
        Me.chkTransp.Location = New System.Drawing.Point(6, 18)
        Me.chkTransp.Name = "chkTransp"
        Me.chkTransp.Size = New System.Drawing.Size(83, 17)
        Me.chkTransp.TabIndex = 20
        Me.chkTransp.Text = "Transparent"
        Me.chkTransp.UseVisualStyleBackColor = True
        '
        'tbbColor
        '
        Me.tbbColor.Location = New System.Drawing.Point(103, 14)
        Me.tbbColor.Name = "tbbColor"
        Me.tbbColor.Size = New System.Drawing.Size(75, 23)
        Me.tbbColor.TabIndex = 21
        Me.tbbColor.Text = "Color Picker"
        Me.tbbColor.UseVisualStyleBackColor = True
        '
        'grpStripes
        '
        Me.grpStripes.Controls.Add(Me.Button6)
        Me.grpStripes.Controls.Add(Me.PictureBox2)
        Me.grpStripes.Controls.Add(Me.Button1)
        Me.grpStripes.Controls.Add(Me.PictureBox1)
        Me.grpStripes.Controls.Add(Me.chkTrnsp)
        Me.grpStripes.Controls.Add(Me.tbbRemove)
        Me.grpStripes.Controls.Add(Me.Label3)
        Me.grpStripes.Controls.Add(Me.tbbColorPick)
        Me.grpStripes.Controls.Add(Me.nudWidth)
        Me.grpStripes.Controls.Add(Me.tbbAdd)
        Me.grpStripes.Controls.Add(Me.imgStripes)
        Me.grpStripes.Controls.Add(Me.tbbStripesOk)
        Me.grpStripes.Location = New System.Drawing.Point(12, 150)
        Me.grpStripes.Name = "grpStripes"
        Me.grpStripes.Size = New System.Drawing.Size(666, 101)
        Me.grpStripes.TabIndex = 18
        Me.grpStripes.TabStop = False
        Me.grpStripes.Text = "Fill With Stripes - for use in Instant Diagonal Texture generator"
        Me.grpStripes.Visible = False
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(534, 64)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(48, 23)
        Me.Button6.TabIndex = 32
        Me.Button6.Text = "Reset"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Yellow
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.Location = New System.Drawing.Point(215, 49)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox2.TabIndex = 21
        Me.PictureBox2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox2, "Click to select this color")
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(588, 64)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(66, 23)
        Me.Button1.TabIndex = 31
        Me.Button1.Text = "Cancel"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Black
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(205, 59)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox1.TabIndex = 20
        Me.PictureBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox1, "Click to select this color")
        '
        'chkTrnsp
        '
        Me.chkTrnsp.AutoSize = True
        Me.chkTrnsp.Location = New System.Drawing.Point(259, 69)
        Me.chkTrnsp.Name = "chkTrnsp"
        Me.chkTrnsp.Size = New System.Drawing.Size(83, 17)
        Me.chkTrnsp.TabIndex = 30
        Me.chkTrnsp.Text = "Transparent"
        Me.chkTrnsp.UseVisualStyleBackColor = True
        '
        'tbbRemove
        '
        Me.tbbRemove.Location = New System.Drawing.Point(414, 64)
        Me.tbbRemove.Name = "tbbRemove"
        Me.tbbRemove.Size = New System.Drawing.Size(61, 23)
        Me.tbbRemove.TabIndex = 29
        Me.tbbRemove.Text = "Remove"
        Me.tbbRemove.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(7, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Width:"
        '
        'tbbColorPick
        '
        Me.tbbColorPick.BackColor = System.Drawing.Color.Yellow
        Me.tbbColorPick.Location = New System.Drawing.Point(124, 65)
        Me.tbbColorPick.Name = "tbbColorPick"
        Me.tbbColorPick.Size = New System.Drawing.Size(75, 23)
        Me.tbbColorPick.TabIndex = 23
        Me.tbbColorPick.Text = "Color Picker"
        Me.tbbColorPick.UseVisualStyleBackColor = False
        '
        'nudWidth
        '
        Me.nudWidth.Location = New System.Drawing.Point(51, 67)
        Me.nudWidth.Maximum = New Decimal(New Integer() {648, 0, 0, 0})
        Me.nudWidth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudWidth.Name = "nudWidth"
        Me.nudWidth.Size = New System.Drawing.Size(67, 20)
        Me.nudWidth.TabIndex = 27
        Me.nudWidth.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'tbbAdd
        '
        Me.tbbAdd.Location = New System.Drawing.Point(349, 64)
        Me.tbbAdd.Name = "tbbAdd"
        Me.tbbAdd.Size = New System.Drawing.Size(61, 23)
        Me.tbbAdd.TabIndex = 26
        Me.tbbAdd.Text = "Add"
        Me.tbbAdd.UseVisualStyleBackColor = True
        '
        'imgStripes
        '
        Me.imgStripes.Location = New System.Drawing.Point(6, 18)
        Me.imgStripes.Name = "imgStripes"
        Me.imgStripes.Size = New System.Drawing.Size(1, 26)
        Me.imgStripes.TabIndex = 25
        Me.imgStripes.TabStop = False
        Me.ToolTip1.SetToolTip(Me.imgStripes, "Stripe Bar")
        '
        'tbbStripesOk
        '
        Me.tbbStripesOk.Location = New System.Drawing.Point(481, 64)
        Me.tbbStripesOk.Name = "tbbStripesOk"
        Me.tbbStripesOk.Size = New System.Drawing.Size(47, 23)
        Me.tbbStripesOk.TabIndex = 24
        Me.tbbStripesOk.Text = "Ok"
        Me.tbbStripesOk.UseVisualStyleBackColor = True
        '
        'grpTexture
        '
        Me.grpTexture.Controls.Add(Me.Button4)
        Me.grpTexture.Controls.Add(Me.tbbTexOk)
        Me.grpTexture.Controls.Add(Me.Button3)
        Me.grpTexture.Controls.Add(Me.Button2)
        Me.grpTexture.Location = New System.Drawing.Point(12, 101)
        Me.grpTexture.Name = "grpTexture"
        Me.grpTexture.Size = New System.Drawing.Size(373, 43)
        Me.grpTexture.TabIndex = 19
        Me.grpTexture.TabStop = False
        Me.grpTexture.Text = "Fill With Texture"
        Me.grpTexture.Visible = False
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Location = New System.Drawing.Point(297, 14)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(66, 23)
        Me.Button4.TabIndex = 32
        Me.Button4.Text = "Cancel"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'tbbTexOk
        '
        Me.tbbTexOk.Location = New System.Drawing.Point(243, 14)
        Me.tbbTexOk.Name = "tbbTexOk"
        Me.tbbTexOk.Size = New System.Drawing.Size(47, 23)
        Me.tbbTexOk.TabIndex = 23
        Me.tbbTexOk.Text = "Ok"
        Me.tbbTexOk.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(162, 14)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 1
        Me.Button3.Text = "From File"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(6, 14)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(150, 23)
        Me.Button2.TabIndex = 0
        Me.Button2.Text = "From Generated Texture Pattern"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.ShowAlways = True
        '
        'frmNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(745, 308)
        Me.Controls.Add(Me.grpTexture)
        Me.Controls.Add(Me.grpStripes)
        Me.Controls.Add(Me.grpColor)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.imgTexFill)
        Me.Name = "frmNew"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "New Image"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.numUPDWN_W, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numUPDWN_H, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.imgTexFill, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpColor.ResumeLayout(False)
        Me.grpColor.PerformLayout()
        Me.grpStripes.ResumeLayout(False)
        Me.grpStripes.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgStripes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTexture.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chkRealTime As System.Windows.Forms.CheckBox
    Friend WithEvents numUPDWN_W As System.Windows.Forms.NumericUpDown
    Friend WithEvents numUPDWN_H As System.Windows.Forms.NumericUpDown
    Friend WithEvents tbbGen As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents OrientationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LandscapeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PortraitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TemplatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A27016X9933ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A43508X4961PixelsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A51748X3508PixelsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A42480X3508PixelsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A7ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A8296208PixelsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A9208148PixelsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A10148104PixelsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A11ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A127452PixelsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A1352X37PixelsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A1437X26PixelsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imgTexFill As System.Windows.Forms.PictureBox
    Friend WithEvents FillToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StripesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbbOk As System.Windows.Forms.Button
    Friend WithEvents grpColor As System.Windows.Forms.GroupBox
    Friend WithEvents chkTransp As System.Windows.Forms.CheckBox
    Friend WithEvents tbbColor As System.Windows.Forms.Button
    Friend WithEvents grpStripes As System.Windows.Forms.GroupBox
    Friend WithEvents grpTexture As System.Windows.Forms.GroupBox
    Friend WithEvents clrDialog As System.Windows.Forms.ColorDialog
    Friend WithEvents tbbColorOk As System.Windows.Forms.Button
    Friend WithEvents tbbTexOk As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents tbbStripesOk As System.Windows.Forms.Button
    Friend WithEvents tbbRemove As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbbColorPick As System.Windows.Forms.Button
    Friend WithEvents nudWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents tbbAdd As System.Windows.Forms.Button
    Friend WithEvents imgStripes As System.Windows.Forms.PictureBox
    Friend WithEvents clrDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents chkTrnsp As System.Windows.Forms.CheckBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents SameSizeAsTheLoadedImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
