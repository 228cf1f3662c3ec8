Imports Microsoft.VisualBasic.CompilerServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShader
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
        Me.chkMapInvert = New System.Windows.Forms.CheckBox()
        Me.chkDirection = New System.Windows.Forms.CheckBox()
        Me.btnNormal = New System.Windows.Forms.Button()
        Me.btnBump = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkNormalization = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnCellular = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chkInvertCellular = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nudSeed = New System.Windows.Forms.NumericUpDown()
        Me.nudPoints = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nudSeed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPoints, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkMapInvert
        '
        Me.chkMapInvert.AutoSize = True
        Me.chkMapInvert.BackColor = System.Drawing.Color.Transparent
        Me.chkMapInvert.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.chkMapInvert.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.chkMapInvert.Location = New System.Drawing.Point(25, 62)
        Me.chkMapInvert.Name = "chkMapInvert"
        Me.chkMapInvert.Size = New System.Drawing.Size(137, 17)
        Me.chkMapInvert.TabIndex = 56
        Me.chkMapInvert.Text = "Invert Map Topography"
        Me.chkMapInvert.UseVisualStyleBackColor = False
        '
        'chkDirection
        '
        Me.chkDirection.AutoSize = True
        Me.chkDirection.Checked = True
        Me.chkDirection.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDirection.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkDirection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.chkDirection.ForeColor = System.Drawing.Color.Teal
        Me.chkDirection.Location = New System.Drawing.Point(3, 19)
        Me.chkDirection.Name = "chkDirection"
        Me.chkDirection.Size = New System.Drawing.Size(167, 17)
        Me.chkDirection.TabIndex = 60
        Me.chkDirection.Text = "Light Direction: Top to Bottom"
        Me.chkDirection.UseVisualStyleBackColor = True
        '
        'btnNormal
        '
        Me.btnNormal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNormal.Location = New System.Drawing.Point(34, 127)
        Me.btnNormal.Name = "btnNormal"
        Me.btnNormal.Size = New System.Drawing.Size(111, 28)
        Me.btnNormal.TabIndex = 62
        Me.btnNormal.Text = "create normal map"
        Me.btnNormal.UseVisualStyleBackColor = True
        '
        'btnBump
        '
        Me.btnBump.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBump.Location = New System.Drawing.Point(34, 93)
        Me.btnBump.Name = "btnBump"
        Me.btnBump.Size = New System.Drawing.Size(111, 28)
        Me.btnBump.TabIndex = 61
        Me.btnBump.Text = "create bump map"
        Me.btnBump.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkNormalization)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.chkDirection)
        Me.GroupBox1.Controls.Add(Me.btnNormal)
        Me.GroupBox1.Controls.Add(Me.chkMapInvert)
        Me.GroupBox1.Controls.Add(Me.btnBump)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(178, 168)
        Me.GroupBox1.TabIndex = 63
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Bump and Normal"
        '
        'chkNormalization
        '
        Me.chkNormalization.AutoSize = True
        Me.chkNormalization.Checked = True
        Me.chkNormalization.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNormalization.Location = New System.Drawing.Point(25, 42)
        Me.chkNormalization.Name = "chkNormalization"
        Me.chkNormalization.Size = New System.Drawing.Size(145, 17)
        Me.chkNormalization.TabIndex = 64
        Me.chkNormalization.Text = "Use Vector Normalization"
        Me.chkNormalization.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(3, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(17, 20)
        Me.Panel1.TabIndex = 63
        '
        'btnCellular
        '
        Me.btnCellular.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCellular.Location = New System.Drawing.Point(28, 87)
        Me.btnCellular.Name = "btnCellular"
        Me.btnCellular.Size = New System.Drawing.Size(111, 28)
        Me.btnCellular.TabIndex = 65
        Me.btnCellular.Text = "create cellular map"
        Me.btnCellular.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 187)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(178, 150)
        Me.GroupBox2.TabIndex = 66
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Procedural"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkInvertCellular)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.btnCellular)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.nudSeed)
        Me.GroupBox3.Controls.Add(Me.nudPoints)
        Me.GroupBox3.Location = New System.Drawing.Point(7, 19)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(165, 121)
        Me.GroupBox3.TabIndex = 67
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Cellular"
        '
        'chkInvertCellular
        '
        Me.chkInvertCellular.AutoSize = True
        Me.chkInvertCellular.BackColor = System.Drawing.Color.Transparent
        Me.chkInvertCellular.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.chkInvertCellular.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.chkInvertCellular.Location = New System.Drawing.Point(14, 68)
        Me.chkInvertCellular.Name = "chkInvertCellular"
        Me.chkInvertCellular.Size = New System.Drawing.Size(53, 17)
        Me.chkInvertCellular.TabIndex = 70
        Me.chkInvertCellular.Text = "Invert"
        Me.chkInvertCellular.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 13)
        Me.Label2.TabIndex = 69
        Me.Label2.Text = "seed:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 68
        Me.Label1.Text = "points:"
        '
        'nudSeed
        '
        Me.nudSeed.Location = New System.Drawing.Point(50, 42)
        Me.nudSeed.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.nudSeed.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudSeed.Name = "nudSeed"
        Me.nudSeed.Size = New System.Drawing.Size(87, 20)
        Me.nudSeed.TabIndex = 67
        Me.nudSeed.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudPoints
        '
        Me.nudPoints.Location = New System.Drawing.Point(50, 16)
        Me.nudPoints.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.nudPoints.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudPoints.Name = "nudPoints"
        Me.nudPoints.Size = New System.Drawing.Size(87, 20)
        Me.nudPoints.TabIndex = 66
        Me.nudPoints.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'frmShader
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(203, 348)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmShader"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Shaders"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nudSeed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPoints, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chkMapInvert As System.Windows.Forms.CheckBox
    Friend WithEvents chkDirection As System.Windows.Forms.CheckBox
    Friend WithEvents btnNormal As System.Windows.Forms.Button
    Friend WithEvents btnBump As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnCellular As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudSeed As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPoints As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkInvertCellular As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chkNormalization As System.Windows.Forms.CheckBox
End Class
