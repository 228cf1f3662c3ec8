<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSysInfo
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lstChips = New System.Windows.Forms.ListBox()
        Me.lstDrives = New System.Windows.Forms.ListBox()
        Me.sloTransp = New CalsaVel.SliceOnOffButton()
        Me.SuspendLayout()
        '
        'lstChips
        '
        Me.lstChips.FormattingEnabled = True
        Me.lstChips.Items.AddRange(New Object() {"Processor", "Memory", "Videocard Name", "Videocard Memory"})
        Me.lstChips.Location = New System.Drawing.Point(1, 11)
        Me.lstChips.Name = "lstChips"
        Me.lstChips.Size = New System.Drawing.Size(104, 69)
        Me.lstChips.TabIndex = 4
        '
        'lstDrives
        '
        Me.lstDrives.FormattingEnabled = True
        Me.lstDrives.Location = New System.Drawing.Point(114, 23)
        Me.lstDrives.Name = "lstDrives"
        Me.lstDrives.Size = New System.Drawing.Size(44, 56)
        Me.lstDrives.TabIndex = 5
        '
        'sloTransp
        '
        Me.sloTransp.AutoSize = True
        Me.sloTransp.BackColor = System.Drawing.Color.Transparent
        Me.sloTransp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sloTransp.Location = New System.Drawing.Point(121, 3)
        Me.sloTransp.Name = "sloTransp"
        Me.sloTransp.Size = New System.Drawing.Size(37, 15)
        Me.sloTransp.TabIndex = 23
        Me.sloTransp.Text = "Ghost"
        '
        'frmSysInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(161, 81)
        Me.Controls.Add(Me.sloTransp)
        Me.Controls.Add(Me.lstChips)
        Me.Controls.Add(Me.lstDrives)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "frmSysInfo"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Hardware Info"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstChips As System.Windows.Forms.ListBox
    Friend WithEvents lstDrives As System.Windows.Forms.ListBox
    Friend WithEvents sloTransp As CalsaVel.SliceOnOffButton
End Class
