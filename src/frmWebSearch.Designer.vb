<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWebSearch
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWebSearch))
        Me.btnGo = New System.Windows.Forms.Button()
        Me.txtGoogleIt = New System.Windows.Forms.TextBox()
        Me.rbtSearch = New System.Windows.Forms.RadioButton()
        Me.rbtImages = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnWarning = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnGo
        '
        Me.btnGo.BackColor = System.Drawing.Color.Transparent
        Me.btnGo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnGo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnGo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btnGo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnGo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGo.Location = New System.Drawing.Point(288, 27)
        Me.btnGo.Name = "btnGo"
        Me.btnGo.Size = New System.Drawing.Size(59, 35)
        Me.btnGo.TabIndex = 0
        Me.btnGo.Text = "Go"
        Me.btnGo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnGo.UseVisualStyleBackColor = False
        '
        'txtGoogleIt
        '
        Me.txtGoogleIt.BackColor = System.Drawing.SystemColors.Control
        Me.txtGoogleIt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGoogleIt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtGoogleIt.Location = New System.Drawing.Point(12, 35)
        Me.txtGoogleIt.Name = "txtGoogleIt"
        Me.txtGoogleIt.Size = New System.Drawing.Size(270, 20)
        Me.txtGoogleIt.TabIndex = 1
        '
        'rbtSearch
        '
        Me.rbtSearch.AutoSize = True
        Me.rbtSearch.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.rbtSearch.Location = New System.Drawing.Point(13, 59)
        Me.rbtSearch.Name = "rbtSearch"
        Me.rbtSearch.Size = New System.Drawing.Size(57, 17)
        Me.rbtSearch.TabIndex = 2
        Me.rbtSearch.Text = "search"
        Me.rbtSearch.UseVisualStyleBackColor = True
        '
        'rbtImages
        '
        Me.rbtImages.AutoSize = True
        Me.rbtImages.Checked = True
        Me.rbtImages.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.rbtImages.Location = New System.Drawing.Point(76, 59)
        Me.rbtImages.Name = "rbtImages"
        Me.rbtImages.Size = New System.Drawing.Size(58, 17)
        Me.rbtImages.TabIndex = 3
        Me.rbtImages.TabStop = True
        Me.rbtImages.Text = "images"
        Me.rbtImages.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(12, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(270, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "enter keywords (for an example - tee bark) and hit enter:"
        '
        'btnWarning
        '
        Me.btnWarning.BackColor = System.Drawing.Color.Transparent
        Me.btnWarning.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnWarning.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btnWarning.ForeColor = System.Drawing.Color.DimGray
        Me.btnWarning.Location = New System.Drawing.Point(353, 31)
        Me.btnWarning.Name = "btnWarning"
        Me.btnWarning.Size = New System.Drawing.Size(28, 28)
        Me.btnWarning.TabIndex = 5
        Me.btnWarning.Text = "!"
        Me.btnWarning.UseVisualStyleBackColor = False
        '
        'frmWebSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(386, 86)
        Me.Controls.Add(Me.btnWarning)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.rbtImages)
        Me.Controls.Add(Me.rbtSearch)
        Me.Controls.Add(Me.txtGoogleIt)
        Me.Controls.Add(Me.btnGo)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmWebSearch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search Google for images"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnGo As System.Windows.Forms.Button
    Friend WithEvents txtGoogleIt As System.Windows.Forms.TextBox
    Friend WithEvents rbtSearch As System.Windows.Forms.RadioButton
    Friend WithEvents rbtImages As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnWarning As System.Windows.Forms.Button
End Class
