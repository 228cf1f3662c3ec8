<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBatchConfig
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBatchConfig))
        Me.lstFileList = New System.Windows.Forms.ListBox
        Me.grpSeamRetouchType = New System.Windows.Forms.GroupBox
        Me.rbtInstantDiagonal = New System.Windows.Forms.RadioButton
        Me.rbt2x2 = New System.Windows.Forms.RadioButton
        Me.rbtInstantTexture = New System.Windows.Forms.RadioButton
        Me.grpInstantDiagonal = New System.Windows.Forms.GroupBox
        Me.chkDiagonalRetouch = New System.Windows.Forms.CheckBox
        Me.rbtHor = New System.Windows.Forms.RadioButton
        Me.rbtVert = New System.Windows.Forms.RadioButton
        Me.grpSelectFiles = New System.Windows.Forms.GroupBox
        Me.btnPreview = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.btnAddFiles = New System.Windows.Forms.Button
        Me.btnStart = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.grpChangeSeamRetouch = New System.Windows.Forms.GroupBox
        Me.lblRepeat = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.nudRepeat = New System.Windows.Forms.NumericUpDown
        Me.lblStep = New System.Windows.Forms.Label
        Me.lblRange = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.nudRange = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.nudStep = New System.Windows.Forms.NumericUpDown
        Me.chkUserepeat = New System.Windows.Forms.CheckBox
        Me.grpFileOptions = New System.Windows.Forms.GroupBox
        Me.txtPath = New System.Windows.Forms.TextBox
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.rbtWriteIntoSpecificLocation = New System.Windows.Forms.RadioButton
        Me.txtNewSuffix = New System.Windows.Forms.TextBox
        Me.rbtRewriteFile = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.rbtNewFile = New System.Windows.Forms.RadioButton
        Me.chkOpen = New System.Windows.Forms.CheckBox
        Me.grpToDo = New System.Windows.Forms.GroupBox
        Me.chkShow = New System.Windows.Forms.CheckBox
        Me.txtStatusBar = New System.Windows.Forms.TextBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.nudWidth = New System.Windows.Forms.NumericUpDown
        Me.nudHeight = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.chkInvert = New System.Windows.Forms.CheckBox
        Me.btnInterpolation = New System.Windows.Forms.Button
        Me.grpResize = New System.Windows.Forms.GroupBox
        Me.chkOnlyRes = New System.Windows.Forms.CheckBox
        Me.chkNewSize = New System.Windows.Forms.CheckBox
        Me.grpMap = New System.Windows.Forms.GroupBox
        Me.chkNormalization = New System.Windows.Forms.CheckBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.chkDirection = New System.Windows.Forms.CheckBox
        Me.chkMapOnly = New System.Windows.Forms.CheckBox
        Me.chkBump = New System.Windows.Forms.CheckBox
        Me.chkNormal = New System.Windows.Forms.CheckBox
        Me.grpSeamRetouchType.SuspendLayout()
        Me.grpInstantDiagonal.SuspendLayout()
        Me.grpSelectFiles.SuspendLayout()
        Me.grpChangeSeamRetouch.SuspendLayout()
        CType(Me.nudRepeat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRange, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudStep, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpFileOptions.SuspendLayout()
        Me.grpToDo.SuspendLayout()
        CType(Me.nudWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpResize.SuspendLayout()
        Me.grpMap.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstFileList
        '
        Me.lstFileList.FormattingEnabled = True
        Me.lstFileList.HorizontalScrollbar = True
        Me.lstFileList.Location = New System.Drawing.Point(6, 44)
        Me.lstFileList.Name = "lstFileList"
        Me.lstFileList.Size = New System.Drawing.Size(188, 381)
        Me.lstFileList.TabIndex = 12
        '
        'grpSeamRetouchType
        '
        Me.grpSeamRetouchType.Controls.Add(Me.rbtInstantDiagonal)
        Me.grpSeamRetouchType.Controls.Add(Me.rbt2x2)
        Me.grpSeamRetouchType.Controls.Add(Me.rbtInstantTexture)
        Me.grpSeamRetouchType.Controls.Add(Me.grpInstantDiagonal)
        Me.grpSeamRetouchType.Location = New System.Drawing.Point(227, 213)
        Me.grpSeamRetouchType.Name = "grpSeamRetouchType"
        Me.grpSeamRetouchType.Size = New System.Drawing.Size(200, 152)
        Me.grpSeamRetouchType.TabIndex = 1
        Me.grpSeamRetouchType.TabStop = False
        Me.grpSeamRetouchType.Text = "Select Seam Retouch Type"
        '
        'rbtInstantDiagonal
        '
        Me.rbtInstantDiagonal.AutoSize = True
        Me.rbtInstantDiagonal.Location = New System.Drawing.Point(12, 63)
        Me.rbtInstantDiagonal.Name = "rbtInstantDiagonal"
        Me.rbtInstantDiagonal.Size = New System.Drawing.Size(102, 17)
        Me.rbtInstantDiagonal.TabIndex = 6
        Me.rbtInstantDiagonal.TabStop = True
        Me.rbtInstantDiagonal.Text = "Instant Diagonal"
        Me.rbtInstantDiagonal.UseVisualStyleBackColor = True
        '
        'rbt2x2
        '
        Me.rbt2x2.AutoSize = True
        Me.rbt2x2.Location = New System.Drawing.Point(12, 41)
        Me.rbt2x2.Name = "rbt2x2"
        Me.rbt2x2.Size = New System.Drawing.Size(141, 17)
        Me.rbt2x2.TabIndex = 5
        Me.rbt2x2.TabStop = True
        Me.rbt2x2.Text = "Instant Texture With 2x2"
        Me.rbt2x2.UseVisualStyleBackColor = True
        '
        'rbtInstantTexture
        '
        Me.rbtInstantTexture.AutoSize = True
        Me.rbtInstantTexture.Checked = True
        Me.rbtInstantTexture.Location = New System.Drawing.Point(12, 19)
        Me.rbtInstantTexture.Name = "rbtInstantTexture"
        Me.rbtInstantTexture.Size = New System.Drawing.Size(96, 17)
        Me.rbtInstantTexture.TabIndex = 4
        Me.rbtInstantTexture.TabStop = True
        Me.rbtInstantTexture.Text = "Instant Texture"
        Me.rbtInstantTexture.UseVisualStyleBackColor = True
        '
        'grpInstantDiagonal
        '
        Me.grpInstantDiagonal.Controls.Add(Me.chkDiagonalRetouch)
        Me.grpInstantDiagonal.Controls.Add(Me.rbtHor)
        Me.grpInstantDiagonal.Controls.Add(Me.rbtVert)
        Me.grpInstantDiagonal.Enabled = False
        Me.grpInstantDiagonal.Location = New System.Drawing.Point(6, 83)
        Me.grpInstantDiagonal.Name = "grpInstantDiagonal"
        Me.grpInstantDiagonal.Size = New System.Drawing.Size(186, 63)
        Me.grpInstantDiagonal.TabIndex = 49
        Me.grpInstantDiagonal.TabStop = False
        Me.grpInstantDiagonal.Text = "Instant Diagonal Settings"
        '
        'chkDiagonalRetouch
        '
        Me.chkDiagonalRetouch.AutoSize = True
        Me.chkDiagonalRetouch.Checked = True
        Me.chkDiagonalRetouch.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDiagonalRetouch.Location = New System.Drawing.Point(7, 19)
        Me.chkDiagonalRetouch.Name = "chkDiagonalRetouch"
        Me.chkDiagonalRetouch.Size = New System.Drawing.Size(177, 17)
        Me.chkDiagonalRetouch.TabIndex = 7
        Me.chkDiagonalRetouch.Text = "Instant Diagonal Seam Retouch"
        Me.chkDiagonalRetouch.UseVisualStyleBackColor = True
        '
        'rbtHor
        '
        Me.rbtHor.AutoSize = True
        Me.rbtHor.BackColor = System.Drawing.Color.Transparent
        Me.rbtHor.Checked = True
        Me.rbtHor.Location = New System.Drawing.Point(25, 42)
        Me.rbtHor.Name = "rbtHor"
        Me.rbtHor.Size = New System.Drawing.Size(70, 17)
        Me.rbtHor.TabIndex = 8
        Me.rbtHor.TabStop = True
        Me.rbtHor.Text = "horizontal"
        Me.rbtHor.UseVisualStyleBackColor = False
        '
        'rbtVert
        '
        Me.rbtVert.AutoSize = True
        Me.rbtVert.BackColor = System.Drawing.Color.Transparent
        Me.rbtVert.Location = New System.Drawing.Point(101, 42)
        Me.rbtVert.Name = "rbtVert"
        Me.rbtVert.Size = New System.Drawing.Size(59, 17)
        Me.rbtVert.TabIndex = 9
        Me.rbtVert.Text = "vertical"
        Me.rbtVert.UseVisualStyleBackColor = False
        '
        'grpSelectFiles
        '
        Me.grpSelectFiles.Controls.Add(Me.btnPreview)
        Me.grpSelectFiles.Controls.Add(Me.Button2)
        Me.grpSelectFiles.Controls.Add(Me.Button1)
        Me.grpSelectFiles.Controls.Add(Me.btnAddFiles)
        Me.grpSelectFiles.Controls.Add(Me.lstFileList)
        Me.grpSelectFiles.Location = New System.Drawing.Point(12, 10)
        Me.grpSelectFiles.Name = "grpSelectFiles"
        Me.grpSelectFiles.Size = New System.Drawing.Size(200, 431)
        Me.grpSelectFiles.TabIndex = 2
        Me.grpSelectFiles.TabStop = False
        Me.grpSelectFiles.Text = "File List"
        '
        'btnPreview
        '
        Me.btnPreview.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btnPreview.ForeColor = System.Drawing.Color.Green
        Me.btnPreview.Location = New System.Drawing.Point(167, 13)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(27, 23)
        Me.btnPreview.TabIndex = 15
        Me.btnPreview.Text = "|>"
        Me.ToolTip1.SetToolTip(Me.btnPreview, "Click the button to generate texture preview")
        Me.btnPreview.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(49, 13)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(47, 23)
        Me.Button2.TabIndex = 14
        Me.Button2.Text = "&unload"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(100, 13)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(60, 23)
        Me.Button1.TabIndex = 13
        Me.Button1.Text = "u&nload all"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnAddFiles
        '
        Me.btnAddFiles.Location = New System.Drawing.Point(10, 13)
        Me.btnAddFiles.Name = "btnAddFiles"
        Me.btnAddFiles.Size = New System.Drawing.Size(35, 23)
        Me.btnAddFiles.TabIndex = 1
        Me.btnAddFiles.Text = "&load"
        Me.btnAddFiles.UseVisualStyleBackColor = True
        '
        'btnStart
        '
        Me.btnStart.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnStart.Location = New System.Drawing.Point(299, 516)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(127, 29)
        Me.btnStart.TabIndex = 3
        Me.btnStart.Text = "&Start"
        Me.btnStart.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancel.Location = New System.Drawing.Point(299, 548)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(127, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "&Exit"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'grpChangeSeamRetouch
        '
        Me.grpChangeSeamRetouch.Controls.Add(Me.lblRepeat)
        Me.grpChangeSeamRetouch.Controls.Add(Me.Label2)
        Me.grpChangeSeamRetouch.Controls.Add(Me.nudRepeat)
        Me.grpChangeSeamRetouch.Controls.Add(Me.lblStep)
        Me.grpChangeSeamRetouch.Controls.Add(Me.lblRange)
        Me.grpChangeSeamRetouch.Controls.Add(Me.Label5)
        Me.grpChangeSeamRetouch.Controls.Add(Me.nudRange)
        Me.grpChangeSeamRetouch.Controls.Add(Me.Label6)
        Me.grpChangeSeamRetouch.Controls.Add(Me.nudStep)
        Me.grpChangeSeamRetouch.Controls.Add(Me.chkUserepeat)
        Me.grpChangeSeamRetouch.Location = New System.Drawing.Point(227, 367)
        Me.grpChangeSeamRetouch.Name = "grpChangeSeamRetouch"
        Me.grpChangeSeamRetouch.Size = New System.Drawing.Size(200, 74)
        Me.grpChangeSeamRetouch.TabIndex = 4
        Me.grpChangeSeamRetouch.TabStop = False
        Me.grpChangeSeamRetouch.Text = "Seam Retouch Settings"
        '
        'lblRepeat
        '
        Me.lblRepeat.AutoSize = True
        Me.lblRepeat.BackColor = System.Drawing.Color.Transparent
        Me.lblRepeat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRepeat.Location = New System.Drawing.Point(136, 50)
        Me.lblRepeat.Name = "lblRepeat"
        Me.lblRepeat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRepeat.Size = New System.Drawing.Size(15, 15)
        Me.lblRepeat.TabIndex = 64
        Me.lblRepeat.Text = "0"
        Me.lblRepeat.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(98, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 63
        Me.Label2.Text = "repeat:"
        '
        'nudRepeat
        '
        Me.nudRepeat.BackColor = System.Drawing.Color.WhiteSmoke
        Me.nudRepeat.Enabled = False
        Me.nudRepeat.Location = New System.Drawing.Point(160, 48)
        Me.nudRepeat.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudRepeat.Name = "nudRepeat"
        Me.nudRepeat.ReadOnly = True
        Me.nudRepeat.Size = New System.Drawing.Size(18, 20)
        Me.nudRepeat.TabIndex = 62
        '
        'lblStep
        '
        Me.lblStep.AutoSize = True
        Me.lblStep.BackColor = System.Drawing.Color.Transparent
        Me.lblStep.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStep.Location = New System.Drawing.Point(154, 20)
        Me.lblStep.Name = "lblStep"
        Me.lblStep.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStep.Size = New System.Drawing.Size(15, 15)
        Me.lblStep.TabIndex = 61
        Me.lblStep.Text = "2"
        Me.lblStep.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRange
        '
        Me.lblRange.AutoSize = True
        Me.lblRange.BackColor = System.Drawing.Color.Transparent
        Me.lblRange.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRange.Location = New System.Drawing.Point(48, 20)
        Me.lblRange.Name = "lblRange"
        Me.lblRange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRange.Size = New System.Drawing.Size(15, 15)
        Me.lblRange.TabIndex = 60
        Me.lblRange.Text = "3"
        Me.lblRange.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(11, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 13)
        Me.Label5.TabIndex = 57
        Me.Label5.Text = "range:"
        '
        'nudRange
        '
        Me.nudRange.BackColor = System.Drawing.Color.WhiteSmoke
        Me.nudRange.Location = New System.Drawing.Point(72, 18)
        Me.nudRange.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudRange.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudRange.Name = "nudRange"
        Me.nudRange.ReadOnly = True
        Me.nudRange.Size = New System.Drawing.Size(18, 20)
        Me.nudRange.TabIndex = 10
        Me.nudRange.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(123, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(30, 13)
        Me.Label6.TabIndex = 59
        Me.Label6.Text = "step:"
        '
        'nudStep
        '
        Me.nudStep.BackColor = System.Drawing.Color.WhiteSmoke
        Me.nudStep.Location = New System.Drawing.Point(172, 18)
        Me.nudStep.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudStep.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudStep.Name = "nudStep"
        Me.nudStep.ReadOnly = True
        Me.nudStep.Size = New System.Drawing.Size(18, 20)
        Me.nudStep.TabIndex = 11
        Me.nudStep.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'chkUserepeat
        '
        Me.chkUserepeat.AutoSize = True
        Me.chkUserepeat.Location = New System.Drawing.Point(19, 49)
        Me.chkUserepeat.Name = "chkUserepeat"
        Me.chkUserepeat.Size = New System.Drawing.Size(76, 17)
        Me.chkUserepeat.TabIndex = 65
        Me.chkUserepeat.Text = "use repeat"
        Me.chkUserepeat.UseVisualStyleBackColor = True
        '
        'grpFileOptions
        '
        Me.grpFileOptions.Controls.Add(Me.txtPath)
        Me.grpFileOptions.Controls.Add(Me.btnBrowse)
        Me.grpFileOptions.Controls.Add(Me.rbtWriteIntoSpecificLocation)
        Me.grpFileOptions.Controls.Add(Me.txtNewSuffix)
        Me.grpFileOptions.Controls.Add(Me.rbtRewriteFile)
        Me.grpFileOptions.Controls.Add(Me.Label3)
        Me.grpFileOptions.Controls.Add(Me.rbtNewFile)
        Me.grpFileOptions.Location = New System.Drawing.Point(12, 441)
        Me.grpFileOptions.Name = "grpFileOptions"
        Me.grpFileOptions.Size = New System.Drawing.Size(415, 69)
        Me.grpFileOptions.TabIndex = 14
        Me.grpFileOptions.TabStop = False
        Me.grpFileOptions.Text = "File Options"
        '
        'txtPath
        '
        Me.txtPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPath.Location = New System.Drawing.Point(173, 18)
        Me.txtPath.Name = "txtPath"
        Me.txtPath.ReadOnly = True
        Me.txtPath.Size = New System.Drawing.Size(180, 20)
        Me.txtPath.TabIndex = 6
        '
        'btnBrowse
        '
        Me.btnBrowse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btnBrowse.Location = New System.Drawing.Point(355, 16)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(54, 23)
        Me.btnBrowse.TabIndex = 5
        Me.btnBrowse.Text = "&browse"
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'rbtWriteIntoSpecificLocation
        '
        Me.rbtWriteIntoSpecificLocation.AutoSize = True
        Me.rbtWriteIntoSpecificLocation.Checked = True
        Me.rbtWriteIntoSpecificLocation.Location = New System.Drawing.Point(5, 19)
        Me.rbtWriteIntoSpecificLocation.Name = "rbtWriteIntoSpecificLocation"
        Me.rbtWriteIntoSpecificLocation.Size = New System.Drawing.Size(172, 17)
        Me.rbtWriteIntoSpecificLocation.TabIndex = 4
        Me.rbtWriteIntoSpecificLocation.TabStop = True
        Me.rbtWriteIntoSpecificLocation.Text = "write all files into specific folder:"
        Me.rbtWriteIntoSpecificLocation.UseVisualStyleBackColor = True
        '
        'txtNewSuffix
        '
        Me.txtNewSuffix.Enabled = False
        Me.txtNewSuffix.Location = New System.Drawing.Point(325, 45)
        Me.txtNewSuffix.MaxLength = 10
        Me.txtNewSuffix.Name = "txtNewSuffix"
        Me.txtNewSuffix.Size = New System.Drawing.Size(80, 20)
        Me.txtNewSuffix.TabIndex = 3
        Me.txtNewSuffix.Text = "_1"
        '
        'rbtRewriteFile
        '
        Me.rbtRewriteFile.AutoSize = True
        Me.rbtRewriteFile.Location = New System.Drawing.Point(5, 47)
        Me.rbtRewriteFile.Name = "rbtRewriteFile"
        Me.rbtRewriteFile.Size = New System.Drawing.Size(125, 17)
        Me.rbtRewriteFile.TabIndex = 0
        Me.rbtRewriteFile.Text = "rewrite the source file"
        Me.rbtRewriteFile.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(231, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "source file name +"
        '
        'rbtNewFile
        '
        Me.rbtNewFile.AutoSize = True
        Me.rbtNewFile.Location = New System.Drawing.Point(133, 46)
        Me.rbtNewFile.Name = "rbtNewFile"
        Me.rbtNewFile.Size = New System.Drawing.Size(101, 17)
        Me.rbtNewFile.TabIndex = 1
        Me.rbtNewFile.Text = "write to new file:"
        Me.rbtNewFile.UseVisualStyleBackColor = True
        '
        'chkOpen
        '
        Me.chkOpen.AutoSize = True
        Me.chkOpen.Checked = True
        Me.chkOpen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOpen.Location = New System.Drawing.Point(14, 21)
        Me.chkOpen.Name = "chkOpen"
        Me.chkOpen.Size = New System.Drawing.Size(131, 17)
        Me.chkOpen.TabIndex = 16
        Me.chkOpen.Text = "open containing folder"
        Me.chkOpen.UseVisualStyleBackColor = True
        '
        'grpToDo
        '
        Me.grpToDo.Controls.Add(Me.chkShow)
        Me.grpToDo.Controls.Add(Me.chkOpen)
        Me.grpToDo.Location = New System.Drawing.Point(12, 516)
        Me.grpToDo.Name = "grpToDo"
        Me.grpToDo.Size = New System.Drawing.Size(278, 51)
        Me.grpToDo.TabIndex = 17
        Me.grpToDo.TabStop = False
        Me.grpToDo.Text = "Things To Do When Batch Processing Complete"
        '
        'chkShow
        '
        Me.chkShow.AutoSize = True
        Me.chkShow.Checked = True
        Me.chkShow.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShow.Location = New System.Drawing.Point(150, 21)
        Me.chkShow.Name = "chkShow"
        Me.chkShow.Size = New System.Drawing.Size(123, 17)
        Me.chkShow.TabIndex = 17
        Me.chkShow.Text = "show conversion log"
        Me.chkShow.UseVisualStyleBackColor = True
        '
        'txtStatusBar
        '
        Me.txtStatusBar.BackColor = System.Drawing.Color.Silver
        Me.txtStatusBar.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtStatusBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtStatusBar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtStatusBar.ForeColor = System.Drawing.Color.Black
        Me.txtStatusBar.Location = New System.Drawing.Point(0, 575)
        Me.txtStatusBar.Name = "txtStatusBar"
        Me.txtStatusBar.ReadOnly = True
        Me.txtStatusBar.Size = New System.Drawing.Size(440, 22)
        Me.txtStatusBar.TabIndex = 13
        Me.txtStatusBar.Text = "Status Bar"
        Me.txtStatusBar.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.ReshowDelay = 100
        Me.ToolTip1.ShowAlways = True
        '
        'nudWidth
        '
        Me.nudWidth.Enabled = False
        Me.nudWidth.Location = New System.Drawing.Point(34, 39)
        Me.nudWidth.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudWidth.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudWidth.Name = "nudWidth"
        Me.nudWidth.Size = New System.Drawing.Size(55, 20)
        Me.nudWidth.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.nudWidth, "set image width")
        Me.nudWidth.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'nudHeight
        '
        Me.nudHeight.Enabled = False
        Me.nudHeight.Location = New System.Drawing.Point(128, 39)
        Me.nudHeight.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudHeight.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudHeight.Name = "nudHeight"
        Me.nudHeight.Size = New System.Drawing.Size(55, 20)
        Me.nudHeight.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.nudHeight, "set image height")
        Me.nudHeight.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(21, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "W:"
        Me.ToolTip1.SetToolTip(Me.Label1, "Width")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(107, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(18, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "H:"
        Me.ToolTip1.SetToolTip(Me.Label4, "Height")
        '
        'chkInvert
        '
        Me.chkInvert.AutoSize = True
        Me.chkInvert.Location = New System.Drawing.Point(136, 14)
        Me.chkInvert.Name = "chkInvert"
        Me.chkInvert.Size = New System.Drawing.Size(52, 17)
        Me.chkInvert.TabIndex = 3
        Me.chkInvert.Text = "invert"
        Me.ToolTip1.SetToolTip(Me.chkInvert, "Invert Map Topography")
        Me.chkInvert.UseVisualStyleBackColor = True
        '
        'btnInterpolation
        '
        Me.btnInterpolation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btnInterpolation.Location = New System.Drawing.Point(179, 10)
        Me.btnInterpolation.Name = "btnInterpolation"
        Me.btnInterpolation.Size = New System.Drawing.Size(17, 23)
        Me.btnInterpolation.TabIndex = 6
        Me.btnInterpolation.Text = "&i"
        Me.ToolTip1.SetToolTip(Me.btnInterpolation, "Image Interpolation Mode Settings")
        Me.btnInterpolation.UseVisualStyleBackColor = True
        '
        'grpResize
        '
        Me.grpResize.Controls.Add(Me.btnInterpolation)
        Me.grpResize.Controls.Add(Me.chkOnlyRes)
        Me.grpResize.Controls.Add(Me.Label4)
        Me.grpResize.Controls.Add(Me.Label1)
        Me.grpResize.Controls.Add(Me.nudHeight)
        Me.grpResize.Controls.Add(Me.nudWidth)
        Me.grpResize.Controls.Add(Me.chkNewSize)
        Me.grpResize.Location = New System.Drawing.Point(227, 9)
        Me.grpResize.Name = "grpResize"
        Me.grpResize.Size = New System.Drawing.Size(200, 89)
        Me.grpResize.TabIndex = 18
        Me.grpResize.TabStop = False
        Me.grpResize.Text = "Resize Images"
        '
        'chkOnlyRes
        '
        Me.chkOnlyRes.AutoSize = True
        Me.chkOnlyRes.Location = New System.Drawing.Point(7, 66)
        Me.chkOnlyRes.Name = "chkOnlyRes"
        Me.chkOnlyRes.Size = New System.Drawing.Size(163, 17)
        Me.chkOnlyRes.TabIndex = 5
        Me.chkOnlyRes.Text = "resize only - no seam retouch"
        Me.chkOnlyRes.UseVisualStyleBackColor = True
        '
        'chkNewSize
        '
        Me.chkNewSize.AutoSize = True
        Me.chkNewSize.Location = New System.Drawing.Point(7, 20)
        Me.chkNewSize.Name = "chkNewSize"
        Me.chkNewSize.Size = New System.Drawing.Size(151, 17)
        Me.chkNewSize.TabIndex = 0
        Me.chkNewSize.Text = "set new size for all images:"
        Me.chkNewSize.UseVisualStyleBackColor = True
        '
        'grpMap
        '
        Me.grpMap.Controls.Add(Me.chkNormalization)
        Me.grpMap.Controls.Add(Me.Panel1)
        Me.grpMap.Controls.Add(Me.chkDirection)
        Me.grpMap.Controls.Add(Me.chkInvert)
        Me.grpMap.Controls.Add(Me.chkMapOnly)
        Me.grpMap.Controls.Add(Me.chkBump)
        Me.grpMap.Controls.Add(Me.chkNormal)
        Me.grpMap.Location = New System.Drawing.Point(227, 99)
        Me.grpMap.Name = "grpMap"
        Me.grpMap.Size = New System.Drawing.Size(200, 109)
        Me.grpMap.TabIndex = 19
        Me.grpMap.TabStop = False
        Me.grpMap.Text = "Shaders"
        '
        'chkNormalization
        '
        Me.chkNormalization.AutoSize = True
        Me.chkNormalization.Checked = True
        Me.chkNormalization.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNormalization.Location = New System.Drawing.Point(21, 38)
        Me.chkNormalization.Name = "chkNormalization"
        Me.chkNormalization.Size = New System.Drawing.Size(145, 17)
        Me.chkNormalization.TabIndex = 65
        Me.chkNormalization.Text = "Use Vector Normalization"
        Me.chkNormalization.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(9, 60)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(19, 19)
        Me.Panel1.TabIndex = 62
        '
        'chkDirection
        '
        Me.chkDirection.AutoSize = True
        Me.chkDirection.Checked = True
        Me.chkDirection.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDirection.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkDirection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.chkDirection.ForeColor = System.Drawing.Color.Teal
        Me.chkDirection.Location = New System.Drawing.Point(12, 62)
        Me.chkDirection.Name = "chkDirection"
        Me.chkDirection.Size = New System.Drawing.Size(167, 17)
        Me.chkDirection.TabIndex = 61
        Me.chkDirection.Text = "Light Direction: Top to Bottom"
        Me.chkDirection.UseVisualStyleBackColor = True
        '
        'chkMapOnly
        '
        Me.chkMapOnly.AutoSize = True
        Me.chkMapOnly.Location = New System.Drawing.Point(21, 83)
        Me.chkMapOnly.Name = "chkMapOnly"
        Me.chkMapOnly.Size = New System.Drawing.Size(156, 17)
        Me.chkMapOnly.TabIndex = 2
        Me.chkMapOnly.Text = "map only - no seam retouch"
        Me.chkMapOnly.UseVisualStyleBackColor = True
        '
        'chkBump
        '
        Me.chkBump.AutoSize = True
        Me.chkBump.Location = New System.Drawing.Point(66, 14)
        Me.chkBump.Name = "chkBump"
        Me.chkBump.Size = New System.Drawing.Size(53, 17)
        Me.chkBump.TabIndex = 1
        Me.chkBump.Text = "Bump"
        Me.chkBump.UseVisualStyleBackColor = True
        '
        'chkNormal
        '
        Me.chkNormal.AutoSize = True
        Me.chkNormal.Location = New System.Drawing.Point(6, 14)
        Me.chkNormal.Name = "chkNormal"
        Me.chkNormal.Size = New System.Drawing.Size(59, 17)
        Me.chkNormal.TabIndex = 0
        Me.chkNormal.Text = "Normal"
        Me.chkNormal.UseVisualStyleBackColor = True
        '
        'frmBatchConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(440, 597)
        Me.Controls.Add(Me.grpResize)
        Me.Controls.Add(Me.grpToDo)
        Me.Controls.Add(Me.grpFileOptions)
        Me.Controls.Add(Me.txtStatusBar)
        Me.Controls.Add(Me.grpSeamRetouchType)
        Me.Controls.Add(Me.grpChangeSeamRetouch)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.grpSelectFiles)
        Me.Controls.Add(Me.grpMap)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmBatchConfig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Batch Processing Configurator"
        Me.grpSeamRetouchType.ResumeLayout(False)
        Me.grpSeamRetouchType.PerformLayout()
        Me.grpInstantDiagonal.ResumeLayout(False)
        Me.grpInstantDiagonal.PerformLayout()
        Me.grpSelectFiles.ResumeLayout(False)
        Me.grpChangeSeamRetouch.ResumeLayout(False)
        Me.grpChangeSeamRetouch.PerformLayout()
        CType(Me.nudRepeat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRange, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudStep, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpFileOptions.ResumeLayout(False)
        Me.grpFileOptions.PerformLayout()
        Me.grpToDo.ResumeLayout(False)
        Me.grpToDo.PerformLayout()
        CType(Me.nudWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHeight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpResize.ResumeLayout(False)
        Me.grpResize.PerformLayout()
        Me.grpMap.ResumeLayout(False)
        Me.grpMap.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstFileList As System.Windows.Forms.ListBox
    Friend WithEvents grpSeamRetouchType As System.Windows.Forms.GroupBox
    Friend WithEvents chkDiagonalRetouch As System.Windows.Forms.CheckBox
    Friend WithEvents rbtInstantDiagonal As System.Windows.Forms.RadioButton
    Friend WithEvents rbt2x2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtInstantTexture As System.Windows.Forms.RadioButton
    Friend WithEvents grpSelectFiles As System.Windows.Forms.GroupBox
    Friend WithEvents btnAddFiles As System.Windows.Forms.Button
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents grpChangeSeamRetouch As System.Windows.Forms.GroupBox
    Friend WithEvents lblStep As System.Windows.Forms.Label
    Friend WithEvents lblRange As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nudRange As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nudStep As System.Windows.Forms.NumericUpDown
    Friend WithEvents grpInstantDiagonal As System.Windows.Forms.GroupBox
    Friend WithEvents rbtHor As System.Windows.Forms.RadioButton
    Friend WithEvents rbtVert As System.Windows.Forms.RadioButton
    Friend WithEvents lblRepeat As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudRepeat As System.Windows.Forms.NumericUpDown
    Friend WithEvents grpFileOptions As System.Windows.Forms.GroupBox
    Friend WithEvents txtNewSuffix As System.Windows.Forms.TextBox
    Friend WithEvents rbtNewFile As System.Windows.Forms.RadioButton
    Friend WithEvents rbtRewriteFile As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkOpen As System.Windows.Forms.CheckBox
    Friend WithEvents grpToDo As System.Windows.Forms.GroupBox
    Friend WithEvents chkShow As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents chkUserepeat As System.Windows.Forms.CheckBox
    Friend WithEvents txtStatusBar As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents grpResize As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkNewSize As System.Windows.Forms.CheckBox
    Friend WithEvents txtPath As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents rbtWriteIntoSpecificLocation As System.Windows.Forms.RadioButton
    Friend WithEvents chkOnlyRes As System.Windows.Forms.CheckBox
    Friend WithEvents grpMap As System.Windows.Forms.GroupBox
    Friend WithEvents chkMapOnly As System.Windows.Forms.CheckBox
    Friend WithEvents chkBump As System.Windows.Forms.CheckBox
    Friend WithEvents chkNormal As System.Windows.Forms.CheckBox
    Friend WithEvents chkInvert As System.Windows.Forms.CheckBox
    Friend WithEvents btnInterpolation As System.Windows.Forms.Button
    Friend WithEvents chkDirection As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chkNormalization As System.Windows.Forms.CheckBox
End Class
