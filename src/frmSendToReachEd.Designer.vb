<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSendToReachEd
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
        Me.ReachEdButton1 = New CalsaVel.ReachEdButton
        Me.txtFileName = New System.Windows.Forms.TextBox
        Me.lblTexInfo = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.comBitdepth = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.ReachEdButton2 = New CalsaVel.ReachEdButton
        Me.SuspendLayout()
        '
        'ReachEdButton1
        '
        Me.ReachEdButton1.AutoSize = True
        Me.ReachEdButton1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ReachEdButton1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ReachEdButton1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ReachEdButton1.Location = New System.Drawing.Point(224, 52)
        Me.ReachEdButton1.Name = "ReachEdButton1"
        Me.ReachEdButton1.Size = New System.Drawing.Size(34, 15)
        Me.ReachEdButton1.TabIndex = 0
        Me.ReachEdButton1.Text = "Send"
        '
        'txtFileName
        '
        Me.txtFileName.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtFileName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFileName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtFileName.Location = New System.Drawing.Point(5, 50)
        Me.txtFileName.MaxLength = 20
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Size = New System.Drawing.Size(213, 20)
        Me.txtFileName.TabIndex = 1
        '
        'lblTexInfo
        '
        Me.lblTexInfo.AutoSize = True
        Me.lblTexInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblTexInfo.Location = New System.Drawing.Point(5, 79)
        Me.lblTexInfo.Name = "lblTexInfo"
        Me.lblTexInfo.Size = New System.Drawing.Size(67, 13)
        Me.lblTexInfo.TabIndex = 2
        Me.lblTexInfo.Text = "Texture Info:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(5, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(98, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Type texture name:"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button1.Location = New System.Drawing.Point(253, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(23, 23)
        Me.Button1.TabIndex = 60
        Me.Button1.Text = "X"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(3, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(228, 15)
        Me.Label1.TabIndex = 61
        Me.Label1.Text = "Transfer Data: ReachEd <> CalsaVel"
        '
        'comBitdepth
        '
        Me.comBitdepth.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.comBitdepth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comBitdepth.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.comBitdepth.FormattingEnabled = True
        Me.comBitdepth.Items.AddRange(New Object() {"16", "24", "32"})
        Me.comBitdepth.Location = New System.Drawing.Point(8, 186)
        Me.comBitdepth.Name = "comBitdepth"
        Me.comBitdepth.Size = New System.Drawing.Size(48, 21)
        Me.comBitdepth.TabIndex = 81
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(5, 155)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(235, 26)
        Me.Label3.TabIndex = 82
        Me.Label3.Text = "Set texture bit depth" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(we strongly recommend to use 24 bits per p" & _
            "ixel):"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(60, 192)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(25, 13)
        Me.Label4.TabIndex = 83
        Me.Label4.Text = "bpp"
        '
        'ReachEdButton2
        '
        Me.ReachEdButton2.AutoSize = True
        Me.ReachEdButton2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ReachEdButton2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ReachEdButton2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ReachEdButton2.Location = New System.Drawing.Point(241, 168)
        Me.ReachEdButton2.Name = "ReachEdButton2"
        Me.ReachEdButton2.Size = New System.Drawing.Size(15, 15)
        Me.ReachEdButton2.TabIndex = 84
        Me.ReachEdButton2.Text = "?"
        '
        'frmSendToReachEd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(280, 219)
        Me.Controls.Add(Me.ReachEdButton2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.comBitdepth)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblTexInfo)
        Me.Controls.Add(Me.txtFileName)
        Me.Controls.Add(Me.ReachEdButton1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSendToReachEd"
        Me.Opacity = 0.8
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Transfer Data: ReachEd <> CalsaVel"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ReachEdButton1 As CalsaVel.ReachEdButton
    Friend WithEvents txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents lblTexInfo As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents comBitdepth As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ReachEdButton2 As CalsaVel.ReachEdButton
End Class
