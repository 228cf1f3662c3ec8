<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmResize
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
        Me.nudW = New System.Windows.Forms.NumericUpDown
        Me.nudH = New System.Windows.Forms.NumericUpDown
        Me.imgPreview = New System.Windows.Forms.PictureBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.chkRealTime = New System.Windows.Forms.CheckBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip
        Me.TemplatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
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
        CType(Me.nudW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.MenuStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'nudW
        '
        Me.nudW.Location = New System.Drawing.Point(190, 8)
        Me.nudW.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudW.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudW.Name = "nudW"
        Me.nudW.Size = New System.Drawing.Size(53, 20)
        Me.nudW.TabIndex = 2
        Me.nudW.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudH
        '
        Me.nudH.Location = New System.Drawing.Point(263, 8)
        Me.nudH.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudH.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudH.Name = "nudH"
        Me.nudH.Size = New System.Drawing.Size(53, 20)
        Me.nudH.TabIndex = 3
        Me.nudH.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'imgPreview
        '
        Me.imgPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgPreview.Location = New System.Drawing.Point(12, 40)
        Me.imgPreview.Name = "imgPreview"
        Me.imgPreview.Size = New System.Drawing.Size(232, 99)
        Me.imgPreview.TabIndex = 5
        Me.imgPreview.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Beige
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.nudH)
        Me.Panel1.Controls.Add(Me.Button5)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.chkRealTime)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.nudW)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.MenuStrip2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(831, 34)
        Me.Panel1.TabIndex = 15
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Transparent
        Me.Button5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.PaleGoldenrod
        Me.Button5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.Button5.Location = New System.Drawing.Point(640, 6)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(70, 21)
        Me.Button5.TabIndex = 53
        Me.Button5.Text = "&Reset Size"
        Me.Button5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Transparent
        Me.Button4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.PaleGoldenrod
        Me.Button4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.Black
        Me.Button4.Location = New System.Drawing.Point(489, 6)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(79, 21)
        Me.Button4.TabIndex = 52
        Me.Button4.Text = "&Double Size"
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.PaleGoldenrod
        Me.Button3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(573, 6)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(62, 21)
        Me.Button3.TabIndex = 51
        Me.Button3.Text = "&Half Size"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.PaleGoldenrod
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(731, 6)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(88, 21)
        Me.Button1.TabIndex = 11
        Me.Button1.Text = "&Save Changes"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button1.UseVisualStyleBackColor = False
        '
        'chkRealTime
        '
        Me.chkRealTime.AutoSize = True
        Me.chkRealTime.BackColor = System.Drawing.Color.Transparent
        Me.chkRealTime.Checked = True
        Me.chkRealTime.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRealTime.Location = New System.Drawing.Point(392, 9)
        Me.chkRealTime.Name = "chkRealTime"
        Me.chkRealTime.Size = New System.Drawing.Size(83, 17)
        Me.chkRealTime.TabIndex = 16
        Me.chkRealTime.Text = "auto update"
        Me.chkRealTime.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.PaleGoldenrod
        Me.Button2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(320, 6)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(62, 21)
        Me.Button2.TabIndex = 13
        Me.Button2.Text = "&Generate"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(248, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(15, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "H"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(172, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(18, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "W"
        '
        'MenuStrip2
        '
        Me.MenuStrip2.BackColor = System.Drawing.Color.Transparent
        Me.MenuStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TemplatesToolStripMenuItem})
        Me.MenuStrip2.Location = New System.Drawing.Point(-3, 5)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MenuStrip2.Size = New System.Drawing.Size(173, 24)
        Me.MenuStrip2.TabIndex = 6
        Me.MenuStrip2.Text = "MenuStrip2"
        '
        'TemplatesToolStripMenuItem
        '
        Me.TemplatesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AToolStripMenuItem, Me.A43508X4961PixelsToolStripMenuItem, Me.A51748X3508PixelsToolStripMenuItem, Me.A42480X3508PixelsToolStripMenuItem, Me.A7ToolStripMenuItem, Me.A8296208PixelsToolStripMenuItem, Me.A9208148PixelsToolStripMenuItem, Me.A10148104PixelsToolStripMenuItem, Me.A11ToolStripMenuItem, Me.A127452PixelsToolStripMenuItem, Me.A1352X37PixelsToolStripMenuItem, Me.A1437X26PixelsToolStripMenuItem})
        Me.TemplatesToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TemplatesToolStripMenuItem.Name = "TemplatesToolStripMenuItem"
        Me.TemplatesToolStripMenuItem.Size = New System.Drawing.Size(165, 20)
        Me.TemplatesToolStripMenuItem.Text = "Size From Template (ISO 216)"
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
        'frmResize
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(831, 213)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.imgPreview)
        Me.Name = "frmResize"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Resize"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.nudW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.MenuStrip2.ResumeLayout(False)
        Me.MenuStrip2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents nudW As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudH As System.Windows.Forms.NumericUpDown
    Friend WithEvents imgPreview As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip2 As System.Windows.Forms.MenuStrip
    Friend WithEvents TemplatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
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
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents chkRealTime As System.Windows.Forms.CheckBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
End Class
