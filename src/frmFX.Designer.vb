<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFX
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
        Me.tbbCancel = New System.Windows.Forms.Button
        Me.tbbApply = New System.Windows.Forms.Button
        Me.tbbSave = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.Settings = New System.Windows.Forms.GroupBox
        Me.txtAmount = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtStrenght = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtRough = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtThreshold = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.nudRange = New System.Windows.Forms.NumericUpDown
        Me.txtStatusBar = New System.Windows.Forms.TextBox
        Me.tbbReset = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.imgPreview = New System.Windows.Forms.PictureBox
        Me.sloTransp = New CalsaVel.SliceOnOffButton
        Me.GroupBox1.SuspendLayout()
        Me.Settings.SuspendLayout()
        CType(Me.nudRange, ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.imgPreview, ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbbCancel
        '
        Me.tbbCancel.Location = New System.Drawing.Point(320, 249)
        Me.tbbCancel.Name = "tbbCancel"
        Me.tbbCancel.Size = New System.Drawing.Size(50, 23)
        Me.tbbCancel.TabIndex = 0
        Me.tbbCancel.Text = "Cancel"
        Me.tbbCancel.UseVisualStyleBackColor = True
        '
        'tbbApply
        '
        Me.tbbApply.Location = New System.Drawing.Point(513, 249)
        Me.tbbApply.Name = "tbbApply"
        Me.tbbApply.Size = New System.Drawing.Size(50, 23)
        Me.tbbApply.TabIndex = 1
        Me.tbbApply.Text = "Apply"
        Me.tbbApply.UseVisualStyleBackColor = True
        '
        'tbbSave
        '
        Me.tbbSave.Enabled = False
        Me.tbbSave.Location = New System.Drawing.Point(569, 249)
        Me.tbbSave.Name = "tbbSave"
        Me.tbbSave.Size = New System.Drawing.Size(50, 23)
        Me.tbbSave.TabIndex = 2
        Me.tbbSave.Text = "Save"
        Me.tbbSave.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ListBox1)
        Me.GroupBox1.Location = New System.Drawing.Point(319, 19)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(172, 222)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "FX List"
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Items.AddRange(New Object() {"Dilate", "Median", "Frost Blur", "Box Blur", "Gaussian Blur", "Kuwahara Blur", "Edge Detect", "Laplace Edge Detect", "Hard Edge Detect", "Emboss", "Sobel Emboss", "Pixelate", "Jitter", "Noise", "Turbulence", "Sharpen", "Sepia"})
        Me.ListBox1.Location = New System.Drawing.Point(6, 19)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(160, 199)
        Me.ListBox1.TabIndex = 4
        '
        'Settings
        '
        Me.Settings.Controls.Add(Me.txtAmount)
        Me.Settings.Controls.Add(Me.Label5)
        Me.Settings.Controls.Add(Me.txtStrenght)
        Me.Settings.Controls.Add(Me.Label4)
        Me.Settings.Controls.Add(Me.txtRough)
        Me.Settings.Controls.Add(Me.Label3)
        Me.Settings.Controls.Add(Me.txtThreshold)
        Me.Settings.Controls.Add(Me.Label2)
        Me.Settings.Controls.Add(Me.Label1)
        Me.Settings.Controls.Add(Me.nudRange)
        Me.Settings.Location = New System.Drawing.Point(513, 19)
        Me.Settings.Name = "Settings"
        Me.Settings.Size = New System.Drawing.Size(106, 222)
        Me.Settings.TabIndex = 4
        Me.Settings.TabStop = False
        Me.Settings.Text = "Settings"
        '
        'txtAmount
        '
        Me.txtAmount.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtAmount.Location = New System.Drawing.Point(17, 156)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.Size = New System.Drawing.Size(69, 20)
        Me.txtAmount.TabIndex = 12
        Me.txtAmount.Text = "1"
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(20, 140)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Amount:"
        '
        'txtStrenght
        '
        Me.txtStrenght.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtStrenght.Location = New System.Drawing.Point(20, 117)
        Me.txtStrenght.Name = "txtStrenght"
        Me.txtStrenght.Size = New System.Drawing.Size(69, 20)
        Me.txtStrenght.TabIndex = 10
        Me.txtStrenght.Text = "50,5"
        Me.txtStrenght.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 101)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Strenght:"
        '
        'txtRough
        '
        Me.txtRough.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtRough.Location = New System.Drawing.Point(20, 74)
        Me.txtRough.Name = "txtRough"
        Me.txtRough.Size = New System.Drawing.Size(69, 20)
        Me.txtRough.TabIndex = 8
        Me.txtRough.Text = "1"
        Me.txtRough.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Roughness:"
        '
        'txtThreshold
        '
        Me.txtThreshold.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtThreshold.Location = New System.Drawing.Point(20, 195)
        Me.txtThreshold.Name = "txtThreshold"
        Me.txtThreshold.Size = New System.Drawing.Size(69, 20)
        Me.txtThreshold.TabIndex = 6
        Me.txtThreshold.Text = "50,5"
        Me.txtThreshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 179)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Threshold:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Range:"
        '
        'nudRange
        '
        Me.nudRange.BackColor = System.Drawing.Color.WhiteSmoke
        Me.nudRange.Location = New System.Drawing.Point(20, 35)
        Me.nudRange.Name = "nudRange"
        Me.nudRange.ReadOnly = True
        Me.nudRange.Size = New System.Drawing.Size(69, 20)
        Me.nudRange.TabIndex = 0
        Me.nudRange.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtStatusBar
        '
        Me.txtStatusBar.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtStatusBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtStatusBar.Location = New System.Drawing.Point(0, 278)
        Me.txtStatusBar.Name = "txtStatusBar"
        Me.txtStatusBar.ReadOnly = True
        Me.txtStatusBar.Size = New System.Drawing.Size(626, 20)
        Me.txtStatusBar.TabIndex = 5
        Me.txtStatusBar.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbbReset
        '
        Me.tbbReset.Location = New System.Drawing.Point(376, 249)
        Me.tbbReset.Name = "tbbReset"
        Me.tbbReset.Size = New System.Drawing.Size(50, 23)
        Me.tbbReset.TabIndex = 6
        Me.tbbReset.Text = "Reset"
        Me.tbbReset.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.imgPreview)
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(313, 272)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Preview"
        '
        'imgPreview
        '
        Me.imgPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgPreview.Location = New System.Drawing.Point(6, 12)
        Me.imgPreview.Name = "imgPreview"
        Me.imgPreview.Size = New System.Drawing.Size(301, 254)
        Me.imgPreview.TabIndex = 0
        Me.imgPreview.TabStop = False
        '
        'sloTransp
        '
        Me.sloTransp.AutoSize = True
        Me.sloTransp.BackColor = System.Drawing.Color.Transparent
        Me.sloTransp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sloTransp.Location = New System.Drawing.Point(587, 2)
        Me.sloTransp.Name = "sloTransp"
        Me.sloTransp.Size = New System.Drawing.Size(37, 15)
        Me.sloTransp.TabIndex = 20
        Me.sloTransp.Text = "Ghost"
        '
        'frmFX
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(626, 298)
        Me.ControlBox = False
        Me.Controls.Add(Me.sloTransp)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.tbbReset)
        Me.Controls.Add(Me.txtStatusBar)
        Me.Controls.Add(Me.Settings)
        Me.Controls.Add(Me.tbbSave)
        Me.Controls.Add(Me.tbbApply)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.tbbCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "frmFX"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Filters"
        Me.GroupBox1.ResumeLayout(False)
        Me.Settings.ResumeLayout(False)
        Me.Settings.PerformLayout()
        CType(Me.nudRange, ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.imgPreview, ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbbCancel As System.Windows.Forms.Button
    Friend WithEvents tbbApply As System.Windows.Forms.Button
    Friend WithEvents tbbSave As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Settings As System.Windows.Forms.GroupBox
    Friend WithEvents txtStatusBar As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudRange As System.Windows.Forms.NumericUpDown
    Friend WithEvents tbbReset As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtThreshold As System.Windows.Forms.TextBox
    Friend WithEvents txtRough As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtStrenght As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents imgPreview As System.Windows.Forms.PictureBox
    Friend WithEvents sloTransp As CalsaVel.SliceOnOffButton
End Class
