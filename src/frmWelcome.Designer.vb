<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWelcome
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnTest = New System.Windows.Forms.Button()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.btnSlc = New System.Windows.Forms.Button()
        Me.btnBatch = New System.Windows.Forms.Button()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblWelcome = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(20, 50)
        Me.btnNew.Size = New System.Drawing.Size(170, 28)
        Me.btnNew.TabIndex = 0
        Me.btnNew.Text = "New Image"
        Me.btnNew.UseVisualStyleBackColor = True
        Me.btnNew.Name = "btnNew"
        '
        'btnTest
        '
        Me.btnTest.Location = New System.Drawing.Point(210, 50)
        Me.btnTest.Size = New System.Drawing.Size(170, 28)
        Me.btnTest.TabIndex = 1
        Me.btnTest.Text = "Test A Texture"
        Me.btnTest.UseVisualStyleBackColor = True
        Me.btnTest.Name = "btnTest"
        '
        'btnOpen
        '
        Me.btnOpen.Location = New System.Drawing.Point(20, 86)
        Me.btnOpen.Size = New System.Drawing.Size(170, 28)
        Me.btnOpen.TabIndex = 2
        Me.btnOpen.Text = "Open An Image"
        Me.btnOpen.UseVisualStyleBackColor = True
        Me.btnOpen.Name = "btnOpen"
        '
        'btnSlc
        '
        Me.btnSlc.Location = New System.Drawing.Point(210, 86)
        Me.btnSlc.Size = New System.Drawing.Size(170, 28)
        Me.btnSlc.TabIndex = 3
        Me.btnSlc.Text = "Open A .slc File"
        Me.btnSlc.UseVisualStyleBackColor = True
        Me.btnSlc.Name = "btnSlc"
        '
        'btnBatch
        '
        Me.btnBatch.Location = New System.Drawing.Point(20, 122)
        Me.btnBatch.Size = New System.Drawing.Size(170, 28)
        Me.btnBatch.TabIndex = 4
        Me.btnBatch.Text = "Batch Processing"
        Me.btnBatch.UseVisualStyleBackColor = True
        Me.btnBatch.Name = "btnBatch"
        '
        'btnUpdate
        '
        Me.btnUpdate.Location = New System.Drawing.Point(210, 122)
        Me.btnUpdate.Size = New System.Drawing.Size(170, 28)
        Me.btnUpdate.TabIndex = 5
        Me.btnUpdate.Text = "Check For Updates"
        Me.btnUpdate.UseVisualStyleBackColor = True
        Me.btnUpdate.Name = "btnUpdate"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(20, 162)
        Me.btnClose.Size = New System.Drawing.Size(360, 28)
        Me.btnClose.TabIndex = 6
        Me.btnClose.Text = "Start With The Sample Image"
        Me.btnClose.UseVisualStyleBackColor = True
        Me.btnClose.Name = "btnClose"
        '
        'lblWelcome
        '
        Me.lblWelcome.Location = New System.Drawing.Point(20, 14)
        Me.lblWelcome.Size = New System.Drawing.Size(360, 28)
        Me.lblWelcome.Text = "Welcome to CalsaVel! What would you like to do?"
        Me.lblWelcome.Name = "lblWelcome"
        '
        'frmWelcome
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 204)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Welcome"
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnTest)
        Me.Controls.Add(Me.btnOpen)
        Me.Controls.Add(Me.btnSlc)
        Me.Controls.Add(Me.btnBatch)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lblWelcome)
        Me.Name = "frmWelcome"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnTest As System.Windows.Forms.Button
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents btnSlc As System.Windows.Forms.Button
    Friend WithEvents btnBatch As System.Windows.Forms.Button
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblWelcome As System.Windows.Forms.Label
End Class
