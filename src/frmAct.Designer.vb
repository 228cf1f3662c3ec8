<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAct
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
        Me.tbbActivate = New System.Windows.Forms.Button()
        Me.tbbExit = New System.Windows.Forms.Button()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.txtCode = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbbPurchase = New System.Windows.Forms.Button()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'tbbActivate
        '
        Me.tbbActivate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.tbbActivate.Location = New System.Drawing.Point(197, 123)
        Me.tbbActivate.Name = "tbbActivate"
        Me.tbbActivate.Size = New System.Drawing.Size(75, 23)
        Me.tbbActivate.TabIndex = 0
        Me.tbbActivate.Text = "&Activate"
        Me.tbbActivate.UseVisualStyleBackColor = True
        '
        'tbbExit
        '
        Me.tbbExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.tbbExit.Location = New System.Drawing.Point(12, 123)
        Me.tbbExit.Name = "tbbExit"
        Me.tbbExit.Size = New System.Drawing.Size(42, 23)
        Me.tbbExit.TabIndex = 1
        Me.tbbExit.Text = "&Exit"
        Me.tbbExit.UseVisualStyleBackColor = True
        '
        'txtID
        '
        Me.txtID.Location = New System.Drawing.Point(12, 35)
        Me.txtID.Name = "txtID"
        Me.txtID.ReadOnly = True
        Me.txtID.Size = New System.Drawing.Size(260, 20)
        Me.txtID.TabIndex = 2
        Me.txtID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCode
        '
        Me.txtCode.Location = New System.Drawing.Point(12, 88)
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Size = New System.Drawing.Size(260, 20)
        Me.txtCode.TabIndex = 3
        Me.txtCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Product ID:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Activation Code:"
        '
        'tbbPurchase
        '
        Me.tbbPurchase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.tbbPurchase.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.tbbPurchase.Location = New System.Drawing.Point(60, 123)
        Me.tbbPurchase.Name = "tbbPurchase"
        Me.tbbPurchase.Size = New System.Drawing.Size(131, 34)
        Me.tbbPurchase.TabIndex = 60
        Me.tbbPurchase.Text = "&Purchase 'Activation Code' Online"
        Me.tbbPurchase.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(83, 19)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(146, 13)
        Me.LinkLabel1.TabIndex = 61
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "copy 'Product ID' to clipboard"
        '
        'frmAct
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(285, 167)
        Me.ControlBox = False
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.tbbPurchase)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtCode)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.tbbExit)
        Me.Controls.Add(Me.tbbActivate)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAct"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Slice Activation"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbbActivate As System.Windows.Forms.Button
    Friend WithEvents tbbExit As System.Windows.Forms.Button
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents txtCode As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbbPurchase As System.Windows.Forms.Button
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
End Class
