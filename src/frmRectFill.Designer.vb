<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRectFill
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRectFill))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.OrientationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LandscapeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PortraitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TemplatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.A047363328ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.A133282368PIXELSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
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
        Me.numUPDWN_W = New System.Windows.Forms.NumericUpDown
        Me.numUPDWN_H = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.imgTexFill = New System.Windows.Forms.PictureBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.chkRealTime = New System.Windows.Forms.CheckBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip1.SuspendLayout()
        CType(Me.numUPDWN_W, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numUPDWN_H, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgTexFill, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.Transparent
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OrientationToolStripMenuItem, Me.TemplatesToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(1, 5)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MenuStrip1.Size = New System.Drawing.Size(252, 24)
        Me.MenuStrip1.TabIndex = 6
        Me.MenuStrip1.Text = "MenuStrip1"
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
        Me.TemplatesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.A047363328ToolStripMenuItem, Me.A133282368PIXELSToolStripMenuItem, Me.A27016X9933ToolStripMenuItem, Me.AToolStripMenuItem, Me.A43508X4961PixelsToolStripMenuItem, Me.A51748X3508PixelsToolStripMenuItem, Me.A42480X3508PixelsToolStripMenuItem, Me.A7ToolStripMenuItem, Me.A8296208PixelsToolStripMenuItem, Me.A9208148PixelsToolStripMenuItem, Me.A10148104PixelsToolStripMenuItem, Me.A11ToolStripMenuItem, Me.A127452PixelsToolStripMenuItem, Me.A1352X37PixelsToolStripMenuItem, Me.A1437X26PixelsToolStripMenuItem})
        Me.TemplatesToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TemplatesToolStripMenuItem.Name = "TemplatesToolStripMenuItem"
        Me.TemplatesToolStripMenuItem.Size = New System.Drawing.Size(165, 20)
        Me.TemplatesToolStripMenuItem.Text = "Size From Template (ISO 216)"
        '
        'A047363328ToolStripMenuItem
        '
        Me.A047363328ToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.A047363328ToolStripMenuItem.Name = "A047363328ToolStripMenuItem"
        Me.A047363328ToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.A047363328ToolStripMenuItem.Text = "A0 (3328 x 4736) pixels"
        '
        'A133282368PIXELSToolStripMenuItem
        '
        Me.A133282368PIXELSToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.A133282368PIXELSToolStripMenuItem.Name = "A133282368PIXELSToolStripMenuItem"
        Me.A133282368PIXELSToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.A133282368PIXELSToolStripMenuItem.Text = "A1 (2368 x 3328) pixels"
        '
        'A27016X9933ToolStripMenuItem
        '
        Me.A27016X9933ToolStripMenuItem.BackColor = System.Drawing.Color.Beige
        Me.A27016X9933ToolStripMenuItem.Name = "A27016X9933ToolStripMenuItem"
        Me.A27016X9933ToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.A27016X9933ToolStripMenuItem.Text = "A2 (1664 x 2368) pixels"
        '
        'AToolStripMenuItem
        '
        Me.AToolStripMenuItem.BackColor = System.Drawing.Color.Beige
        Me.AToolStripMenuItem.Name = "AToolStripMenuItem"
        Me.AToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.AToolStripMenuItem.Text = "A3 (1184 x 1664) pixels"
        '
        'A43508X4961PixelsToolStripMenuItem
        '
        Me.A43508X4961PixelsToolStripMenuItem.BackColor = System.Drawing.Color.Beige
        Me.A43508X4961PixelsToolStripMenuItem.Name = "A43508X4961PixelsToolStripMenuItem"
        Me.A43508X4961PixelsToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.A43508X4961PixelsToolStripMenuItem.Text = "A4 (832 x 1184) pixels"
        '
        'A51748X3508PixelsToolStripMenuItem
        '
        Me.A51748X3508PixelsToolStripMenuItem.BackColor = System.Drawing.Color.Beige
        Me.A51748X3508PixelsToolStripMenuItem.Name = "A51748X3508PixelsToolStripMenuItem"
        Me.A51748X3508PixelsToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.A51748X3508PixelsToolStripMenuItem.Text = "A5 (592 x 832) pixels"
        '
        'A42480X3508PixelsToolStripMenuItem
        '
        Me.A42480X3508PixelsToolStripMenuItem.BackColor = System.Drawing.Color.Beige
        Me.A42480X3508PixelsToolStripMenuItem.Name = "A42480X3508PixelsToolStripMenuItem"
        Me.A42480X3508PixelsToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.A42480X3508PixelsToolStripMenuItem.Text = "A6 (416 x 592) pixels"
        '
        'A7ToolStripMenuItem
        '
        Me.A7ToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.A7ToolStripMenuItem.Name = "A7ToolStripMenuItem"
        Me.A7ToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.A7ToolStripMenuItem.Text = "A7 (296 x 416) pixels"
        '
        'A8296208PixelsToolStripMenuItem
        '
        Me.A8296208PixelsToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.A8296208PixelsToolStripMenuItem.Name = "A8296208PixelsToolStripMenuItem"
        Me.A8296208PixelsToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.A8296208PixelsToolStripMenuItem.Text = "A8 (208 x 296) pixels"
        '
        'A9208148PixelsToolStripMenuItem
        '
        Me.A9208148PixelsToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.A9208148PixelsToolStripMenuItem.Name = "A9208148PixelsToolStripMenuItem"
        Me.A9208148PixelsToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.A9208148PixelsToolStripMenuItem.Text = "A9 (148 x 208) pixels"
        '
        'A10148104PixelsToolStripMenuItem
        '
        Me.A10148104PixelsToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.A10148104PixelsToolStripMenuItem.Name = "A10148104PixelsToolStripMenuItem"
        Me.A10148104PixelsToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.A10148104PixelsToolStripMenuItem.Text = "A10 (104 x 148) pixels"
        '
        'A11ToolStripMenuItem
        '
        Me.A11ToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.A11ToolStripMenuItem.Name = "A11ToolStripMenuItem"
        Me.A11ToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.A11ToolStripMenuItem.Text = "A11 (74 x 104) pixels"
        '
        'A127452PixelsToolStripMenuItem
        '
        Me.A127452PixelsToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.A127452PixelsToolStripMenuItem.Name = "A127452PixelsToolStripMenuItem"
        Me.A127452PixelsToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.A127452PixelsToolStripMenuItem.Text = "A12 (52 x 74) pixels"
        '
        'A1352X37PixelsToolStripMenuItem
        '
        Me.A1352X37PixelsToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.A1352X37PixelsToolStripMenuItem.Name = "A1352X37PixelsToolStripMenuItem"
        Me.A1352X37PixelsToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.A1352X37PixelsToolStripMenuItem.Text = "A13 (37 x 52) pixels"
        '
        'A1437X26PixelsToolStripMenuItem
        '
        Me.A1437X26PixelsToolStripMenuItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.A1437X26PixelsToolStripMenuItem.Name = "A1437X26PixelsToolStripMenuItem"
        Me.A1437X26PixelsToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.A1437X26PixelsToolStripMenuItem.Text = "A14 (26 x 37) pixels"
        '
        'numUPDWN_W
        '
        Me.numUPDWN_W.Location = New System.Drawing.Point(291, 7)
        Me.numUPDWN_W.Maximum = New Decimal(New Integer() {4736, 0, 0, 0})
        Me.numUPDWN_W.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numUPDWN_W.Name = "numUPDWN_W"
        Me.numUPDWN_W.Size = New System.Drawing.Size(67, 20)
        Me.numUPDWN_W.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.numUPDWN_W, "'Up Arrow' = increase value" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "'Down Arrow' = decrease value")
        Me.numUPDWN_W.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'numUPDWN_H
        '
        Me.numUPDWN_H.Location = New System.Drawing.Point(375, 7)
        Me.numUPDWN_H.Maximum = New Decimal(New Integer() {4736, 0, 0, 0})
        Me.numUPDWN_H.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numUPDWN_H.Name = "numUPDWN_H"
        Me.numUPDWN_H.Size = New System.Drawing.Size(67, 20)
        Me.numUPDWN_H.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.numUPDWN_H, "'Up Arrow' = increase value" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "'Down Arrow' = decrease value")
        Me.numUPDWN_H.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(362, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "H"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(275, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(18, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "W"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.PaleGoldenrod
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(618, 6)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(48, 21)
        Me.Button1.TabIndex = 11
        Me.Button1.Text = "&Save"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button1.UseVisualStyleBackColor = False
        '
        'imgTexFill
        '
        Me.imgTexFill.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgTexFill.Location = New System.Drawing.Point(12, 52)
        Me.imgTexFill.Name = "imgTexFill"
        Me.imgTexFill.Size = New System.Drawing.Size(561, 137)
        Me.imgTexFill.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.imgTexFill.TabIndex = 12
        Me.imgTexFill.TabStop = False
        Me.ToolTip1.SetToolTip(Me.imgTexFill, "Right Click = Show\Hide Grid" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Hold Down Middle Mouse Button and move" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to change location")
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.PaleGoldenrod
        Me.Button2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(550, 6)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(62, 21)
        Me.Button2.TabIndex = 13
        Me.Button2.Text = "&Generate"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Beige
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.chkRealTime)
        Me.Panel1.Controls.Add(Me.numUPDWN_W)
        Me.Panel1.Controls.Add(Me.numUPDWN_H)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.MenuStrip1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(690, 34)
        Me.Panel1.TabIndex = 14
        '
        'chkRealTime
        '
        Me.chkRealTime.AutoSize = True
        Me.chkRealTime.BackColor = System.Drawing.Color.Transparent
        Me.chkRealTime.Checked = True
        Me.chkRealTime.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRealTime.Location = New System.Drawing.Point(448, 9)
        Me.chkRealTime.Name = "chkRealTime"
        Me.chkRealTime.Size = New System.Drawing.Size(83, 17)
        Me.chkRealTime.TabIndex = 50
        Me.chkRealTime.Text = "auto update"
        Me.chkRealTime.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.ReshowDelay = 100
        Me.ToolTip1.ShowAlways = True
        '
        'frmRectFill
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(690, 199)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.imgTexFill)
        Me.DoubleBuffered = True
        Me.Name = "frmRectFill"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Create Rectangle Filled With Texture"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.numUPDWN_W, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numUPDWN_H, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgTexFill, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents TemplatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A43508X4961PixelsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A51748X3508PixelsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A42480X3508PixelsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents numUPDWN_W As System.Windows.Forms.NumericUpDown
    Friend WithEvents numUPDWN_H As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents OrientationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LandscapeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PortraitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imgTexFill As System.Windows.Forms.PictureBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents A27016X9933ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents A047363328ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A133282368PIXELSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A7ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A8296208PixelsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A9208148PixelsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A10148104PixelsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A11ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A127452PixelsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A1352X37PixelsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents A1437X26PixelsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkRealTime As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
