<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSaveAsBitmap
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSaveAsBitmap))
        Me.btn16bitbmp = New System.Windows.Forms.Button
        Me.btn24bitbmp = New System.Windows.Forms.Button
        Me.btn32bitbmp = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btn16bitbmp
        '
        Me.btn16bitbmp.BackColor = System.Drawing.Color.Transparent
        Me.btn16bitbmp.Location = New System.Drawing.Point(12, 12)
        Me.btn16bitbmp.Name = "btn16bitbmp"
        Me.btn16bitbmp.Size = New System.Drawing.Size(75, 23)
        Me.btn16bitbmp.TabIndex = 1
        Me.btn16bitbmp.Text = "16 bit bitmap"
        Me.btn16bitbmp.UseVisualStyleBackColor = False
        '
        'btn24bitbmp
        '
        Me.btn24bitbmp.BackColor = System.Drawing.Color.Transparent
        Me.btn24bitbmp.Location = New System.Drawing.Point(93, 12)
        Me.btn24bitbmp.Name = "btn24bitbmp"
        Me.btn24bitbmp.Size = New System.Drawing.Size(75, 23)
        Me.btn24bitbmp.TabIndex = 0
        Me.btn24bitbmp.Text = "24 bit bitmap"
        Me.btn24bitbmp.UseVisualStyleBackColor = False
        '
        'btn32bitbmp
        '
        Me.btn32bitbmp.BackColor = System.Drawing.Color.Transparent
        Me.btn32bitbmp.Location = New System.Drawing.Point(174, 12)
        Me.btn32bitbmp.Name = "btn32bitbmp"
        Me.btn32bitbmp.Size = New System.Drawing.Size(75, 23)
        Me.btn32bitbmp.TabIndex = 2
        Me.btn32bitbmp.Text = "32 bit bitmap"
        Me.btn32bitbmp.UseVisualStyleBackColor = False
        '
        'frmSaveAsBitmap
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(262, 43)
        Me.Controls.Add(Me.btn32bitbmp)
        Me.Controls.Add(Me.btn24bitbmp)
        Me.Controls.Add(Me.btn16bitbmp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSaveAsBitmap"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Save As Bitmap"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn16bitbmp As System.Windows.Forms.Button
    Friend WithEvents btn24bitbmp As System.Windows.Forms.Button
    Friend WithEvents btn32bitbmp As System.Windows.Forms.Button
End Class
