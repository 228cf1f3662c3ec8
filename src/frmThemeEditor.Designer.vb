<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmThemeEditor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmThemeEditor))
        Me.tbbQuickLaunch = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkDynamicColor = New System.Windows.Forms.CheckBox
        Me.tbbFloatingWindows = New System.Windows.Forms.Button
        Me.tbbStatusBar = New System.Windows.Forms.Button
        Me.tbbInstantMenus = New System.Windows.Forms.Button
        Me.tbbMenus = New System.Windows.Forms.Button
        Me.chkVisualStyles = New System.Windows.Forms.CheckBox
        Me.clrDiag1 = New System.Windows.Forms.ColorDialog
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.lstSkins = New System.Windows.Forms.ListBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnExclamation = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.txtSkinName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbbQuickLaunch
        '
        Me.tbbQuickLaunch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.tbbQuickLaunch.Location = New System.Drawing.Point(7, 106)
        Me.tbbQuickLaunch.Name = "tbbQuickLaunch"
        Me.tbbQuickLaunch.Size = New System.Drawing.Size(106, 23)
        Me.tbbQuickLaunch.TabIndex = 0
        Me.tbbQuickLaunch.Text = "Quick Launch"
        Me.tbbQuickLaunch.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkDynamicColor)
        Me.GroupBox1.Controls.Add(Me.tbbFloatingWindows)
        Me.GroupBox1.Controls.Add(Me.tbbStatusBar)
        Me.GroupBox1.Controls.Add(Me.tbbInstantMenus)
        Me.GroupBox1.Controls.Add(Me.tbbMenus)
        Me.GroupBox1.Controls.Add(Me.tbbQuickLaunch)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(123, 213)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Edit Colors"
        '
        'chkDynamicColor
        '
        Me.chkDynamicColor.AutoSize = True
        Me.chkDynamicColor.Location = New System.Drawing.Point(14, 165)
        Me.chkDynamicColor.Name = "chkDynamicColor"
        Me.chkDynamicColor.Size = New System.Drawing.Size(97, 43)
        Me.chkDynamicColor.TabIndex = 5
        Me.chkDynamicColor.Text = "use color from " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "magnifier color " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "picker"
        Me.chkDynamicColor.UseVisualStyleBackColor = True
        '
        'tbbFloatingWindows
        '
        Me.tbbFloatingWindows.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.tbbFloatingWindows.Location = New System.Drawing.Point(7, 77)
        Me.tbbFloatingWindows.Name = "tbbFloatingWindows"
        Me.tbbFloatingWindows.Size = New System.Drawing.Size(106, 23)
        Me.tbbFloatingWindows.TabIndex = 4
        Me.tbbFloatingWindows.Text = "Floating Windows"
        Me.tbbFloatingWindows.UseVisualStyleBackColor = True
        '
        'tbbStatusBar
        '
        Me.tbbStatusBar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.tbbStatusBar.Location = New System.Drawing.Point(7, 135)
        Me.tbbStatusBar.Name = "tbbStatusBar"
        Me.tbbStatusBar.Size = New System.Drawing.Size(106, 23)
        Me.tbbStatusBar.TabIndex = 3
        Me.tbbStatusBar.Text = "Status Bar"
        Me.tbbStatusBar.UseVisualStyleBackColor = True
        '
        'tbbInstantMenus
        '
        Me.tbbInstantMenus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.tbbInstantMenus.Location = New System.Drawing.Point(7, 48)
        Me.tbbInstantMenus.Name = "tbbInstantMenus"
        Me.tbbInstantMenus.Size = New System.Drawing.Size(106, 23)
        Me.tbbInstantMenus.TabIndex = 2
        Me.tbbInstantMenus.Text = "'Instant' Menus"
        Me.tbbInstantMenus.UseVisualStyleBackColor = True
        '
        'tbbMenus
        '
        Me.tbbMenus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.tbbMenus.Location = New System.Drawing.Point(7, 19)
        Me.tbbMenus.Name = "tbbMenus"
        Me.tbbMenus.Size = New System.Drawing.Size(106, 23)
        Me.tbbMenus.TabIndex = 1
        Me.tbbMenus.Text = "Top Menus"
        Me.tbbMenus.UseVisualStyleBackColor = True
        '
        'chkVisualStyles
        '
        Me.chkVisualStyles.AutoSize = True
        Me.chkVisualStyles.Location = New System.Drawing.Point(13, 222)
        Me.chkVisualStyles.Name = "chkVisualStyles"
        Me.chkVisualStyles.Size = New System.Drawing.Size(121, 43)
        Me.chkVisualStyles.TabIndex = 6
        Me.chkVisualStyles.Text = "Enable Visual Styles" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(uncheck for better " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "performance)"
        Me.chkVisualStyles.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(10, 372)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(106, 27)
        Me.Button3.TabIndex = 4
        Me.Button3.Text = "&reset skin"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(216, 378)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(106, 21)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "&ok"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.AllowDrop = True
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button2.Location = New System.Drawing.Point(12, 271)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(122, 95)
        Me.Button2.TabIndex = 6
        Me.Button2.Text = "click or drag and drop *slt file here to load skin"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'lstSkins
        '
        Me.lstSkins.FormattingEnabled = True
        Me.lstSkins.Location = New System.Drawing.Point(6, 36)
        Me.lstSkins.Name = "lstSkins"
        Me.lstSkins.Size = New System.Drawing.Size(167, 251)
        Me.lstSkins.TabIndex = 7
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnExclamation)
        Me.GroupBox2.Controls.Add(Me.Button4)
        Me.GroupBox2.Controls.Add(Me.txtSkinName)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.lstSkins)
        Me.GroupBox2.Location = New System.Drawing.Point(141, 5)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(181, 367)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Slice Skin Folder Content"
        '
        'btnExclamation
        '
        Me.btnExclamation.BackColor = System.Drawing.Color.Transparent
        Me.btnExclamation.BackgroundImage = CType(resources.GetObject("btnExclamation.BackgroundImage"), System.Drawing.Image)
        Me.btnExclamation.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnExclamation.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.btnExclamation.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gold
        Me.btnExclamation.ForeColor = System.Drawing.Color.Beige
        Me.btnExclamation.Location = New System.Drawing.Point(147, 9)
        Me.btnExclamation.Name = "btnExclamation"
        Me.btnExclamation.Size = New System.Drawing.Size(25, 25)
        Me.btnExclamation.TabIndex = 58
        Me.btnExclamation.Text = " "
        Me.btnExclamation.UseVisualStyleBackColor = False
        Me.btnExclamation.Visible = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(11, 333)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(162, 21)
        Me.Button4.TabIndex = 9
        Me.Button4.Text = "&add current skin to list"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'txtSkinName
        '
        Me.txtSkinName.Location = New System.Drawing.Point(9, 307)
        Me.txtSkinName.Name = "txtSkinName"
        Me.txtSkinName.Size = New System.Drawing.Size(164, 20)
        Me.txtSkinName.TabIndex = 10
        Me.txtSkinName.Text = "Skin"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 291)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Type filename:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Click on item to load skin:"
        '
        'frmThemeEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(330, 404)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.chkVisualStyles)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmThemeEditor"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Skin Editor"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbbQuickLaunch As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents tbbInstantMenus As System.Windows.Forms.Button
    Friend WithEvents tbbMenus As System.Windows.Forms.Button
    Friend WithEvents tbbFloatingWindows As System.Windows.Forms.Button
    Friend WithEvents tbbStatusBar As System.Windows.Forms.Button
    Friend WithEvents clrDiag1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents chkDynamicColor As System.Windows.Forms.CheckBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents chkVisualStyles As System.Windows.Forms.CheckBox
    Friend WithEvents lstSkins As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents txtSkinName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnExclamation As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
