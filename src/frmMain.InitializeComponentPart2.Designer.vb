Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        '
        'Button1
        '
        Me.Button1.Size = New System.Drawing.Size(15, 15)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "˃"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button2.Location = New System.Drawing.Point(79, 69)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(15, 15)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "˂"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label3.Location = New System.Drawing.Point(85, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 12)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "pixel/s"
        '
        'Button4
        '
        Me.Button4.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button4.Location = New System.Drawing.Point(37, 69)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(15, 15)
        Me.Button4.TabIndex = 2
        Me.Button4.Text = "˃"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button3.Location = New System.Drawing.Point(20, 69)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(15, 15)
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "˂"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button7.Location = New System.Drawing.Point(58, 84)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(15, 15)
        Me.Button7.TabIndex = 7
        Me.Button7.Text = "˄"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button6.Location = New System.Drawing.Point(58, 54)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(15, 15)
        Me.Button6.TabIndex = 4
        Me.Button6.Text = "˅"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button8.Location = New System.Drawing.Point(58, 101)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(15, 15)
        Me.Button8.TabIndex = 6
        Me.Button8.Text = "˅"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button5.Location = New System.Drawing.Point(58, 37)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(15, 15)
        Me.Button5.TabIndex = 5
        Me.Button5.Text = "˄"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'panLocation
        '
        Me.panLocation.Controls.Add(Me.btnSW)
        Me.panLocation.Controls.Add(Me.btnNW)
        Me.panLocation.Controls.Add(Me.btnSE)
        Me.panLocation.Controls.Add(Me.btnNE)
        Me.panLocation.Location = New System.Drawing.Point(10, 38)
        Me.panLocation.Name = "panLocation"
        Me.panLocation.Size = New System.Drawing.Size(109, 75)
        Me.panLocation.TabIndex = 65
        '
        'btnSW
        '
        Me.btnSW.BackgroundImage = CType(resources.GetObject("btnSW.BackgroundImage"), System.Drawing.Image)
        Me.btnSW.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnSW.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.btnSW.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSW.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btnSW.Location = New System.Drawing.Point(22, 54)
        Me.btnSW.Name = "btnSW"
        Me.btnSW.Size = New System.Drawing.Size(15, 15)
        Me.btnSW.TabIndex = 6
        Me.btnSW.UseVisualStyleBackColor = True
        '
        'btnNW
        '
        Me.btnNW.BackgroundImage = CType(resources.GetObject("btnNW.BackgroundImage"), System.Drawing.Image)
        Me.btnNW.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnNW.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.btnNW.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNW.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btnNW.Location = New System.Drawing.Point(22, 7)
        Me.btnNW.Name = "btnNW"
        Me.btnNW.Size = New System.Drawing.Size(15, 15)
        Me.btnNW.TabIndex = 7
        Me.btnNW.UseVisualStyleBackColor = True
        '
        'btnSE
        '
        Me.btnSE.BackgroundImage = CType(resources.GetObject("btnSE.BackgroundImage"), System.Drawing.Image)
        Me.btnSE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnSE.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.btnSE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSE.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btnSE.Location = New System.Drawing.Point(74, 54)
        Me.btnSE.Name = "btnSE"
        Me.btnSE.Size = New System.Drawing.Size(15, 15)
        Me.btnSE.TabIndex = 8
        Me.btnSE.UseVisualStyleBackColor = True
        '
        'btnNE
        '
        Me.btnNE.BackgroundImage = CType(resources.GetObject("btnNE.BackgroundImage"), System.Drawing.Image)
        Me.btnNE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnNE.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.btnNE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNE.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btnNE.Location = New System.Drawing.Point(74, 7)
        Me.btnNE.Name = "btnNE"
        Me.btnNE.Size = New System.Drawing.Size(15, 15)
        Me.btnNE.TabIndex = 9
        Me.btnNE.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.lblH)
        Me.GroupBox1.Controls.Add(Me.Panel3)
        Me.GroupBox1.Controls.Add(Me.lblW)
        Me.GroupBox1.Controls.Add(Me.chkDodge)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.chkFuzzy)
        Me.GroupBox1.Controls.Add(Me.nudExposure)
        Me.GroupBox1.Controls.Add(Me.lblRedo)
        Me.GroupBox1.Controls.Add(Me.lblUndo)
        Me.GroupBox1.Controls.Add(Me.chkSmudge)
        Me.GroupBox1.Controls.Add(Me.rbtAlternate)
        Me.GroupBox1.Controls.Add(Me.rbtEllipse)
        Me.GroupBox1.Controls.Add(Me.chkAutoApply)
        Me.GroupBox1.Controls.Add(Me.rbtRect)
        Me.GroupBox1.Controls.Add(Me.nudCH)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.nudCW)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(142, 52)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(168, 132)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Clone Region Tool"
        '
        'lblH
        '
        Me.lblH.AutoSize = True
        Me.lblH.BackColor = System.Drawing.Color.Transparent
        Me.lblH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblH.Location = New System.Drawing.Point(28, 36)
        Me.lblH.Name = "lblH"
        Me.lblH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblH.Size = New System.Drawing.Size(22, 14)
        Me.lblH.TabIndex = 58
        Me.lblH.Text = "100"
        Me.lblH.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Location = New System.Drawing.Point(82, 14)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1, 114)
        Me.Panel3.TabIndex = 43
        '
        'lblW
        '
        Me.lblW.AutoSize = True
        Me.lblW.BackColor = System.Drawing.Color.Transparent
        Me.lblW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblW.Location = New System.Drawing.Point(28, 16)
        Me.lblW.Name = "lblW"
        Me.lblW.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblW.Size = New System.Drawing.Size(22, 14)
        Me.lblW.TabIndex = 57
        Me.lblW.Text = "100"
        Me.lblW.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkDodge
        '
        Me.chkDodge.AutoSize = True
        Me.chkDodge.Location = New System.Drawing.Point(89, 10)
        Me.chkDodge.Name = "chkDodge"
        Me.chkDodge.Size = New System.Drawing.Size(67, 28)
        Me.chkDodge.TabIndex = 0
        Me.chkDodge.Text = "brightness" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "correction"
        Me.chkDodge.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(89, 40)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(51, 12)
        Me.Label14.TabIndex = 42
        Me.Label14.Text = "brightness:"
        '
        'chkFuzzy
        '
        Me.chkFuzzy.AutoSize = True
        Me.chkFuzzy.Checked = True
        Me.chkFuzzy.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFuzzy.Location = New System.Drawing.Point(88, 96)
        Me.chkFuzzy.Name = "chkFuzzy"
        Me.chkFuzzy.Size = New System.Drawing.Size(73, 16)
        Me.chkFuzzy.TabIndex = 2
        Me.chkFuzzy.Text = "Fuzzy Edge"
        Me.chkFuzzy.UseVisualStyleBackColor = True
        '
        'nudExposure
        '
        Me.nudExposure.Location = New System.Drawing.Point(92, 56)
        Me.nudExposure.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.nudExposure.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nudExposure.Name = "nudExposure"
        Me.nudExposure.Size = New System.Drawing.Size(60, 18)
        Me.nudExposure.TabIndex = 41
        '
        'lblRedo
        '
        Me.lblRedo.AutoSize = True
        Me.lblRedo.BackColor = System.Drawing.Color.Transparent
        Me.lblRedo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRedo.Location = New System.Drawing.Point(14, 113)
        Me.lblRedo.Name = "lblRedo"
        Me.lblRedo.Size = New System.Drawing.Size(55, 14)
        Me.lblRedo.TabIndex = 23
        Me.lblRedo.Text = "Redo Clone"
        Me.ToolTip1.SetToolTip(Me.lblRedo, "key 'Shift' + 'Y' : Redo Region Clone")
        '
        'lblUndo
        '
        Me.lblUndo.AutoSize = True
        Me.lblUndo.BackColor = System.Drawing.Color.Transparent
        Me.lblUndo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUndo.Location = New System.Drawing.Point(14, 98)
        Me.lblUndo.Name = "lblUndo"
        Me.lblUndo.Size = New System.Drawing.Size(55, 14)
        Me.lblUndo.TabIndex = 22
        Me.lblUndo.Text = "Undo Clone"
        Me.ToolTip1.SetToolTip(Me.lblUndo, "key 'Shift' + 'Z' : Undo Region Clone")
        '
        'chkSmudge
        '
        Me.chkSmudge.AutoSize = True
        Me.chkSmudge.Location = New System.Drawing.Point(88, 80)
        Me.chkSmudge.Name = "chkSmudge"
        Me.chkSmudge.Size = New System.Drawing.Size(71, 16)
        Me.chkSmudge.TabIndex = 26
        Me.chkSmudge.Text = "Continuous"
        Me.chkSmudge.UseVisualStyleBackColor = True
        '
        'rbtAlternate
        '
        Me.rbtAlternate.AutoSize = True
        Me.rbtAlternate.Location = New System.Drawing.Point(8, 81)
        Me.rbtAlternate.Name = "rbtAlternate"
        Me.rbtAlternate.Size = New System.Drawing.Size(58, 16)
        Me.rbtAlternate.TabIndex = 20
        Me.rbtAlternate.Text = "Random"
        Me.rbtAlternate.UseVisualStyleBackColor = True
        '
        'rbtEllipse
        '
        Me.rbtEllipse.AutoSize = True
        Me.rbtEllipse.Checked = True
        Me.rbtEllipse.Location = New System.Drawing.Point(8, 51)
        Me.rbtEllipse.Name = "rbtEllipse"
        Me.rbtEllipse.Size = New System.Drawing.Size(50, 16)
        Me.rbtEllipse.TabIndex = 19
        Me.rbtEllipse.TabStop = True
        Me.rbtEllipse.Text = "Ellipse"
        Me.rbtEllipse.UseVisualStyleBackColor = True
        '
        'chkAutoApply
        '
        Me.chkAutoApply.AutoSize = True
        Me.chkAutoApply.Checked = True
        Me.chkAutoApply.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutoApply.Location = New System.Drawing.Point(88, 112)
        Me.chkAutoApply.Name = "chkAutoApply"
        Me.chkAutoApply.Size = New System.Drawing.Size(70, 16)
        Me.chkAutoApply.TabIndex = 21
        Me.chkAutoApply.Text = "Auto Apply"
        Me.chkAutoApply.UseVisualStyleBackColor = True
        '
        'rbtRect
        '
        Me.rbtRect.AutoSize = True
        Me.rbtRect.Location = New System.Drawing.Point(8, 66)
        Me.rbtRect.Name = "rbtRect"
        Me.rbtRect.Size = New System.Drawing.Size(65, 16)
        Me.rbtRect.TabIndex = 18
        Me.rbtRect.Text = "Rectangle"
        Me.rbtRect.UseVisualStyleBackColor = True
        '
        'nudCH
        '
        Me.nudCH.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.nudCH.Location = New System.Drawing.Point(58, 34)
        Me.nudCH.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nudCH.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudCH.Name = "nudCH"
        Me.nudCH.Size = New System.Drawing.Size(18, 18)
        Me.nudCH.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.nudCH, "key 'Shift' + 'A' : increase size" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "key 'Shift' + 'S' : decrease size")
        Me.nudCH.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label12.Location = New System.Drawing.Point(6, 36)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(15, 12)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "H:"
        '
        'nudCW
        '
        Me.nudCW.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.nudCW.Location = New System.Drawing.Point(58, 13)
        Me.nudCW.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nudCW.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudCW.Name = "nudCW"
        Me.nudCW.Size = New System.Drawing.Size(18, 18)
        Me.nudCW.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.nudCW, "key 'Shift' + 'A' : increase size" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "key 'Shift' + 'S' : decrease size")
        Me.nudCW.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label10.Location = New System.Drawing.Point(5, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(17, 12)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "W:"
        '
        'grpMapping
        '
        Me.grpMapping.BackColor = System.Drawing.Color.Transparent
        Me.grpMapping.Controls.Add(Me.btnDefImg)
        Me.grpMapping.Controls.Add(Me.btnMap)
        Me.grpMapping.Cursor = System.Windows.Forms.Cursors.Default
        Me.grpMapping.Enabled = False
        Me.grpMapping.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.grpMapping.Location = New System.Drawing.Point(158, 186)
        Me.grpMapping.Name = "grpMapping"
        Me.grpMapping.Size = New System.Drawing.Size(152, 43)
        Me.grpMapping.TabIndex = 55
        Me.grpMapping.TabStop = False
        Me.grpMapping.Text = "Bump and Normal"
        '
        'btnDefImg
        '
        Me.btnDefImg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDefImg.Location = New System.Drawing.Point(65, 15)
        Me.btnDefImg.Name = "btnDefImg"
        Me.btnDefImg.Size = New System.Drawing.Size(81, 22)
        Me.btnDefImg.TabIndex = 3
        Me.btnDefImg.Text = "original image"
        Me.ToolTip1.SetToolTip(Me.btnDefImg, "return the original image(color map)")
        Me.btnDefImg.UseVisualStyleBackColor = True
        '
        'btnMap
        '
        Me.btnMap.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMap.Location = New System.Drawing.Point(6, 15)
        Me.btnMap.Name = "btnMap"
        Me.btnMap.Size = New System.Drawing.Size(54, 22)
        Me.btnMap.TabIndex = 2
        Me.btnMap.Text = "shaders"
        Me.ToolTip1.SetToolTip(Me.btnMap, "Create: " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Bump Map, Normal Map and Cellular Map")
        Me.btnMap.UseVisualStyleBackColor = True
        '
        'grpMerge
        '
        Me.grpMerge.BackColor = System.Drawing.Color.Beige
        Me.grpMerge.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.grpMerge.Controls.Add(Me.txtIMH)
        Me.grpMerge.Controls.Add(Me.txtIMW)
        Me.grpMerge.Controls.Add(Me.txtIMY)
        Me.grpMerge.Controls.Add(Me.txtIMX)
        Me.grpMerge.Controls.Add(Me.lblIM_2)
        Me.grpMerge.Controls.Add(Me.lblIM_1)
        Me.grpMerge.Controls.Add(Me.lblIM_W)
        Me.grpMerge.Controls.Add(Me.lblIM_H)
        Me.grpMerge.Controls.Add(Me.lblIM_X)
        Me.grpMerge.Controls.Add(Me.lblIM_Y)
        Me.grpMerge.Controls.Add(Me.hsbX)
        Me.grpMerge.Controls.Add(Me.hsbW)
        Me.grpMerge.Controls.Add(Me.hsbH)
        Me.grpMerge.Controls.Add(Me.hsbY)
        Me.grpMerge.Controls.Add(Me.Label16)
        Me.grpMerge.Controls.Add(Me.Label15)
        Me.grpMerge.Controls.Add(Me.Label17)
        Me.grpMerge.Controls.Add(Me.Label18)
        Me.grpMerge.Cursor = System.Windows.Forms.Cursors.Default
        Me.grpMerge.Location = New System.Drawing.Point(338, 63)
        Me.grpMerge.Name = "grpMerge"
        Me.grpMerge.Size = New System.Drawing.Size(265, 92)
        Me.grpMerge.TabIndex = 56
        Me.grpMerge.TabStop = False
        Me.grpMerge.Text = "Instant Merge™"
        Me.grpMerge.Visible = False
        '
        'txtIMH
        '
        Me.txtIMH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIMH.Location = New System.Drawing.Point(207, 50)
        Me.txtIMH.Name = "txtIMH"
        Me.txtIMH.Size = New System.Drawing.Size(46, 20)
        Me.txtIMH.TabIndex = 58
        Me.txtIMH.Text = "0"
        '
        'txtIMW
        '
        Me.txtIMW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIMW.Location = New System.Drawing.Point(138, 50)
        Me.txtIMW.Name = "txtIMW"
        Me.txtIMW.Size = New System.Drawing.Size(46, 20)
        Me.txtIMW.TabIndex = 57
        Me.txtIMW.Text = "0"
        '
        'txtIMY
        '
        Me.txtIMY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIMY.Location = New System.Drawing.Point(207, 10)
        Me.txtIMY.Name = "txtIMY"
        Me.txtIMY.Size = New System.Drawing.Size(46, 20)
        Me.txtIMY.TabIndex = 56
        Me.txtIMY.Text = "0"
        '
        'txtIMX
        '
        Me.txtIMX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtIMX.Location = New System.Drawing.Point(138, 10)
        Me.txtIMX.Name = "txtIMX"
        Me.txtIMX.Size = New System.Drawing.Size(46, 20)
        Me.txtIMX.TabIndex = 55
        Me.txtIMX.Text = "0"
        '
        'lblIM_2
        '
        Me.lblIM_2.AutoSize = True
        Me.lblIM_2.BackColor = System.Drawing.Color.Transparent
        Me.lblIM_2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lblIM_2.Location = New System.Drawing.Point(3, 55)
        Me.lblIM_2.Name = "lblIM_2"
        Me.lblIM_2.Size = New System.Drawing.Size(40, 13)
        Me.lblIM_2.TabIndex = 54
        Me.lblIM_2.Text = "MAX is"
        Me.ToolTip1.SetToolTip(Me.lblIM_2, "maximum range of the sliders")
        '
        'lblIM_1
        '
        Me.lblIM_1.AutoSize = True
        Me.lblIM_1.BackColor = System.Drawing.Color.Transparent
        Me.lblIM_1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lblIM_1.Location = New System.Drawing.Point(3, 15)
        Me.lblIM_1.Name = "lblIM_1"
        Me.lblIM_1.Size = New System.Drawing.Size(40, 13)
        Me.lblIM_1.TabIndex = 53
        Me.lblIM_1.Text = "MAX is"
        Me.ToolTip1.SetToolTip(Me.lblIM_1, "maximum range of the sliders")
        '
        'lblIM_W
        '
        Me.lblIM_W.AutoSize = True
        Me.lblIM_W.BackColor = System.Drawing.Color.Transparent
        Me.lblIM_W.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lblIM_W.Location = New System.Drawing.Point(120, 55)
        Me.lblIM_W.Name = "lblIM_W"
        Me.lblIM_W.Size = New System.Drawing.Size(21, 13)
        Me.lblIM_W.TabIndex = 51
        Me.lblIM_W.Text = "W:"
        '
        'lblIM_H
        '
        Me.lblIM_H.AutoSize = True
        Me.lblIM_H.BackColor = System.Drawing.Color.Transparent
        Me.lblIM_H.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lblIM_H.Location = New System.Drawing.Point(191, 55)
        Me.lblIM_H.Name = "lblIM_H"
        Me.lblIM_H.Size = New System.Drawing.Size(18, 13)
        Me.lblIM_H.TabIndex = 52
        Me.lblIM_H.Text = "H:"
        '
        'lblIM_X
        '
        Me.lblIM_X.AutoSize = True
        Me.lblIM_X.BackColor = System.Drawing.Color.Transparent
        Me.lblIM_X.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lblIM_X.Location = New System.Drawing.Point(122, 13)
        Me.lblIM_X.Name = "lblIM_X"
        Me.lblIM_X.Size = New System.Drawing.Size(17, 13)
        Me.lblIM_X.TabIndex = 47
        Me.lblIM_X.Text = "X:"
        '
        'lblIM_Y
        '
        Me.lblIM_Y.AutoSize = True
        Me.lblIM_Y.BackColor = System.Drawing.Color.Transparent
        Me.lblIM_Y.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.lblIM_Y.Location = New System.Drawing.Point(190, 13)
        Me.lblIM_Y.Name = "lblIM_Y"
        Me.lblIM_Y.Size = New System.Drawing.Size(17, 13)
        Me.lblIM_Y.TabIndex = 48
        Me.lblIM_Y.Text = "Y:"
        '
        'hsbX
        '
        Me.hsbX.Location = New System.Drawing.Point(21, 31)
        Me.hsbX.Name = "hsbX"
        Me.hsbX.Size = New System.Drawing.Size(108, 17)
        Me.hsbX.TabIndex = 26
        Me.ToolTip1.SetToolTip(Me.hsbX, "Allocate The Horizontal Merge")
        Me.hsbX.Value = 1
        '
        'hsbW
        '
        Me.hsbW.Location = New System.Drawing.Point(21, 71)
        Me.hsbW.Name = "hsbW"
        Me.hsbW.Size = New System.Drawing.Size(108, 17)
        Me.hsbW.TabIndex = 22
        Me.ToolTip1.SetToolTip(Me.hsbW, "Seam Retouch Width")
        '
        'hsbH
        '
        Me.hsbH.Location = New System.Drawing.Point(150, 71)
        Me.hsbH.Name = "hsbH"
        Me.hsbH.Size = New System.Drawing.Size(108, 17)
        Me.hsbH.TabIndex = 23
        Me.ToolTip1.SetToolTip(Me.hsbH, "Seam Retouch Height")
        '
        'hsbY
        '
        Me.hsbY.Location = New System.Drawing.Point(150, 31)
        Me.hsbY.Name = "hsbY"
        Me.hsbY.Size = New System.Drawing.Size(108, 17)
        Me.hsbY.TabIndex = 27
        Me.ToolTip1.SetToolTip(Me.hsbY, "Allocate The Vertical Merge")
        Me.hsbY.Value = 1
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label16.Location = New System.Drawing.Point(133, 73)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(18, 13)
        Me.Label16.TabIndex = 25
        Me.Label16.Text = "H:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label15.Location = New System.Drawing.Point(3, 73)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(21, 13)
        Me.Label15.TabIndex = 24
        Me.Label15.Text = "W:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label17.Location = New System.Drawing.Point(133, 33)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(17, 13)
        Me.Label17.TabIndex = 29
        Me.Label17.Text = "Y:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label18.Location = New System.Drawing.Point(3, 33)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(17, 13)
        Me.Label18.TabIndex = 28
        Me.Label18.Text = "X:"
        '
        'txtStatusBar
        '
        Me.txtStatusBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtStatusBar.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.txtStatusBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtStatusBar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtStatusBar.ForeColor = System.Drawing.Color.Black
        Me.txtStatusBar.Location = New System.Drawing.Point(0, 545)
        Me.txtStatusBar.Name = "txtStatusBar"
        Me.txtStatusBar.ReadOnly = True
        Me.txtStatusBar.Size = New System.Drawing.Size(1025, 22)
        Me.txtStatusBar.TabIndex = 12
        Me.txtStatusBar.Text = "Status Bar"
        Me.txtStatusBar.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ToolStripButton22
        '
        Me.ToolStripButton22.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton22.Image = CType(resources.GetObject("ToolStripButton22.Image"), System.Drawing.Image)
        Me.ToolStripButton22.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton22.Name = "ToolStripButton22"
        Me.ToolStripButton22.Size = New System.Drawing.Size(29, 20)
        Me.ToolStripButton22.Text = "Load Custom Stamp"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.ReshowDelay = 100
        Me.ToolTip1.ShowAlways = True
        '
        'panQuickLaunch
        '
        Me.panQuickLaunch.BackColor = System.Drawing.Color.Silver
        Me.panQuickLaunch.BackgroundImage = CType(resources.GetObject("panQuickLaunch.BackgroundImage"), System.Drawing.Image)
        Me.panQuickLaunch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panQuickLaunch.Controls.Add(Me.lblLeftRight)
        Me.panQuickLaunch.Controls.Add(Me.panSendToPaint)
        Me.panQuickLaunch.Controls.Add(Me.panSendToPS)
        Me.panQuickLaunch.Controls.Add(Me.panQL_9)
        Me.panQuickLaunch.Controls.Add(Me.panQL_4)
        Me.panQuickLaunch.Controls.Add(Me.panQL_8)
        Me.panQuickLaunch.Controls.Add(Me.panQL_3)
        Me.panQuickLaunch.Controls.Add(Me.panQL_7)
        Me.panQuickLaunch.Controls.Add(Me.panQL_2)
        Me.panQuickLaunch.Controls.Add(Me.panQL_6)
        Me.panQuickLaunch.Controls.Add(Me.panQL_1)
        Me.panQuickLaunch.Controls.Add(Me.panQL_5)
        Me.panQuickLaunch.Controls.Add(Me.lblQuickLaunch)
        Me.panQuickLaunch.Controls.Add(Me.panQL_0)
        Me.panQuickLaunch.Dock = System.Windows.Forms.DockStyle.Left
        Me.panQuickLaunch.Location = New System.Drawing.Point(0, 54)
        Me.panQuickLaunch.Name = "panQuickLaunch"
        Me.panQuickLaunch.Size = New System.Drawing.Size(42, 491)
        Me.panQuickLaunch.TabIndex = 37
        Me.ToolTip1.SetToolTip(Me.panQuickLaunch, "Quick Launch Bar")
        '
        'lblLeftRight
        '
        Me.lblLeftRight.AutoSize = True
        Me.lblLeftRight.BackColor = System.Drawing.Color.Transparent
        Me.lblLeftRight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLeftRight.Location = New System.Drawing.Point(22, 474)
        Me.lblLeftRight.Name = "lblLeftRight"
        Me.lblLeftRight.Size = New System.Drawing.Size(15, 15)
        Me.lblLeftRight.TabIndex = 69
        Me.lblLeftRight.Text = ">"
        Me.lblLeftRight.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblLeftRight, "dock 'Quick Launch Bar' Left or Right")
        '
        'panSendToPaint
        '
        Me.panSendToPaint.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.panSendToPaint.BackgroundImage = CType(resources.GetObject("panSendToPaint.BackgroundImage"), System.Drawing.Image)
        Me.panSendToPaint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.panSendToPaint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panSendToPaint.Cursor = System.Windows.Forms.Cursors.Default
        Me.panSendToPaint.Location = New System.Drawing.Point(3, 31)
        Me.panSendToPaint.Name = "panSendToPaint"
        Me.panSendToPaint.Size = New System.Drawing.Size(34, 26)
        Me.panSendToPaint.TabIndex = 53
        Me.ToolTip1.SetToolTip(Me.panSendToPaint, "edit generated texture pattern with Microsoft Paint (P)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'panSendToPS
        '
        Me.panSendToPS.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.panSendToPS.BackgroundImage = CType(resources.GetObject("panSendToPS.BackgroundImage"), System.Drawing.Image)
        Me.panSendToPS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.panSendToPS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panSendToPS.Cursor = System.Windows.Forms.Cursors.Default
        Me.panSendToPS.Location = New System.Drawing.Point(3, 4)
        Me.panSendToPS.Name = "panSendToPS"
        Me.panSendToPS.Size = New System.Drawing.Size(34, 26)
        Me.panSendToPS.TabIndex = 52
        Me.ToolTip1.SetToolTip(Me.panSendToPS, "edit generated texture pattern with Adobe Photoshop (S)")
        '
        'panQL_9
        '
        Me.panQL_9.BackColor = System.Drawing.Color.Transparent
        Me.panQL_9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panQL_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panQL_9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.panQL_9.Location = New System.Drawing.Point(3, 437)
        Me.panQL_9.Name = "panQL_9"
        Me.panQL_9.Size = New System.Drawing.Size(34, 34)
        Me.panQL_9.TabIndex = 47
        Me.ToolTip1.SetToolTip(Me.panQL_9, "left click = launch, right click = Settings, middle click = Delete")
        '
        'panQL_4
        '
        Me.panQL_4.BackColor = System.Drawing.Color.Transparent
        Me.panQL_4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panQL_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panQL_4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.panQL_4.Location = New System.Drawing.Point(3, 237)
        Me.panQL_4.Name = "panQL_4"
        Me.panQL_4.Size = New System.Drawing.Size(34, 34)
        Me.panQL_4.TabIndex = 42
        Me.ToolTip1.SetToolTip(Me.panQL_4, "left click = launch, right click = Settings, middle click = Delete")
        '
        'panQL_8
        '
        Me.panQL_8.BackColor = System.Drawing.Color.Transparent
        Me.panQL_8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panQL_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panQL_8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.panQL_8.Location = New System.Drawing.Point(3, 397)
        Me.panQL_8.Name = "panQL_8"
        Me.panQL_8.Size = New System.Drawing.Size(34, 34)
        Me.panQL_8.TabIndex = 46
        Me.ToolTip1.SetToolTip(Me.panQL_8, "left click = launch, right click = Settings, middle click = Delete")
        '
        'panQL_3
        '
        Me.panQL_3.BackColor = System.Drawing.Color.Transparent
        Me.panQL_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panQL_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panQL_3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.panQL_3.Location = New System.Drawing.Point(3, 197)
        Me.panQL_3.Name = "panQL_3"
        Me.panQL_3.Size = New System.Drawing.Size(34, 34)
        Me.panQL_3.TabIndex = 41
        Me.ToolTip1.SetToolTip(Me.panQL_3, "left click = launch, right click = Settings, middle click = Delete")
        '
        'panQL_7
        '
        Me.panQL_7.BackColor = System.Drawing.Color.Transparent
        Me.panQL_7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panQL_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panQL_7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.panQL_7.Location = New System.Drawing.Point(3, 357)
        Me.panQL_7.Name = "panQL_7"
        Me.panQL_7.Size = New System.Drawing.Size(34, 34)
        Me.panQL_7.TabIndex = 45
        Me.ToolTip1.SetToolTip(Me.panQL_7, "left click = launch, right click = Settings, middle click = Delete")
        '
        'panQL_2
        '
        Me.panQL_2.BackColor = System.Drawing.Color.Transparent
        Me.panQL_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panQL_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panQL_2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.panQL_2.Location = New System.Drawing.Point(3, 157)
        Me.panQL_2.Name = "panQL_2"
        Me.panQL_2.Size = New System.Drawing.Size(34, 34)
        Me.panQL_2.TabIndex = 40
        Me.ToolTip1.SetToolTip(Me.panQL_2, "left click = launch, right click = Settings, middle click = Delete")
        '
        'panQL_6
        '
        Me.panQL_6.BackColor = System.Drawing.Color.Transparent
        Me.panQL_6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panQL_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panQL_6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.panQL_6.Location = New System.Drawing.Point(3, 317)
        Me.panQL_6.Name = "panQL_6"
        Me.panQL_6.Size = New System.Drawing.Size(34, 34)
        Me.panQL_6.TabIndex = 44
        Me.ToolTip1.SetToolTip(Me.panQL_6, "left click = launch, right click = Settings, middle click = Delete")
        '
        'panQL_1
        '
        Me.panQL_1.BackColor = System.Drawing.Color.Transparent
        Me.panQL_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panQL_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panQL_1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.panQL_1.Location = New System.Drawing.Point(3, 117)
        Me.panQL_1.Name = "panQL_1"
        Me.panQL_1.Size = New System.Drawing.Size(34, 34)
        Me.panQL_1.TabIndex = 39
        Me.ToolTip1.SetToolTip(Me.panQL_1, "left click = launch, right click = Settings, middle click = Delete")
        '
        'panQL_5
        '
        Me.panQL_5.BackColor = System.Drawing.Color.Transparent
        Me.panQL_5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panQL_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panQL_5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.panQL_5.Location = New System.Drawing.Point(3, 277)
        Me.panQL_5.Name = "panQL_5"
        Me.panQL_5.Size = New System.Drawing.Size(34, 34)
        Me.panQL_5.TabIndex = 43
        Me.ToolTip1.SetToolTip(Me.panQL_5, "left click = launch, right click = Settings, middle click = Delete")
        '
        'lblQuickLaunch
        '
        Me.lblQuickLaunch.AutoSize = True
        Me.lblQuickLaunch.BackColor = System.Drawing.Color.Gray
        Me.lblQuickLaunch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblQuickLaunch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblQuickLaunch.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblQuickLaunch.ForeColor = System.Drawing.Color.Black
        Me.lblQuickLaunch.Location = New System.Drawing.Point(4, 61)
        Me.lblQuickLaunch.Name = "lblQuickLaunch"
        Me.lblQuickLaunch.Size = New System.Drawing.Size(33, 14)
        Me.lblQuickLaunch.TabIndex = 38
        Me.lblQuickLaunch.Text = " quick "
        Me.lblQuickLaunch.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblQuickLaunch, "About Quick Launch Bar")
        '
        'panQL_0
        '
        Me.panQL_0.BackColor = System.Drawing.Color.Transparent
        Me.panQL_0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panQL_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panQL_0.Cursor = System.Windows.Forms.Cursors.Hand
        Me.panQL_0.Location = New System.Drawing.Point(3, 77)
        Me.panQL_0.Name = "panQL_0"
        Me.panQL_0.Size = New System.Drawing.Size(34, 34)
        Me.panQL_0.TabIndex = 38
        Me.ToolTip1.SetToolTip(Me.panQL_0, "left click = launch, right click = Settings, middle click = Delete")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(160, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 13)
        Me.Label5.TabIndex = 40
        Me.Label5.Text = "range:"
        Me.ToolTip1.SetToolTip(Me.Label5, "Change the size of the seam retouch")
        '
        'nudRange
        '
        Me.nudRange.BackColor = System.Drawing.Color.WhiteSmoke
        Me.nudRange.Location = New System.Drawing.Point(221, 5)
        Me.nudRange.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudRange.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudRange.Name = "nudRange"
        Me.nudRange.Size = New System.Drawing.Size(18, 20)
        Me.nudRange.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.nudRange, "change seam retouch size" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "key '+' = increase value" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "key '-' = decrease value")
        Me.nudRange.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(245, 7)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(30, 13)
        Me.Label6.TabIndex = 42
        Me.Label6.Text = "step:"
        Me.ToolTip1.SetToolTip(Me.Label6, "Change seam retouch thickness")
        '
        'nudStep
        '
        Me.nudStep.BackColor = System.Drawing.Color.WhiteSmoke
        Me.nudStep.Location = New System.Drawing.Point(294, 5)
        Me.nudStep.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudStep.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudStep.Name = "nudStep"
        Me.nudStep.Size = New System.Drawing.Size(18, 20)
        Me.nudStep.TabIndex = 41
        Me.ToolTip1.SetToolTip(Me.nudStep, "change seam retouch thickness" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "key Ctrl + '+' = increase value" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "key Ctrl + '-' = decrease value")
        Me.nudStep.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'panInstant
        '
        Me.panInstant.BackColor = System.Drawing.Color.Beige
        Me.panInstant.BackgroundImage = CType(resources.GetObject("panInstant.BackgroundImage"), System.Drawing.Image)
        Me.panInstant.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panInstant.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panInstant.Controls.Add(Me.lblUpDown)
        Me.panInstant.Controls.Add(Me.lblReset)
        Me.panInstant.Controls.Add(Me.lblInstDiag)
        Me.panInstant.Controls.Add(Me.lblMerge)
        Me.panInstant.Controls.Add(Me.lblRepeat)
        Me.panInstant.Controls.Add(Me.lblInstant)
        Me.panInstant.Controls.Add(Me.Label22)
        Me.panInstant.Controls.Add(Me.rbtSend)
        Me.panInstant.Controls.Add(Me.lblStep)
        Me.panInstant.Controls.Add(Me.lblRange)
        Me.panInstant.Controls.Add(Me.Label5)
        Me.panInstant.Controls.Add(Me.nudRange)
        Me.panInstant.Controls.Add(Me.chk2x2)
        Me.panInstant.Controls.Add(Me.Label11)
        Me.panInstant.Controls.Add(Me.chkSeamRetouch)
        Me.panInstant.Controls.Add(Me.Label9)
        Me.panInstant.Controls.Add(Me.rbtHor)
        Me.panInstant.Controls.Add(Me.Label8)
        Me.panInstant.Controls.Add(Me.Label6)
        Me.panInstant.Controls.Add(Me.nudStep)
        Me.panInstant.Controls.Add(Me.Label4)
        Me.panInstant.Controls.Add(Me.rbtVert)
        Me.panInstant.Dock = System.Windows.Forms.DockStyle.Top
        Me.panInstant.ForeColor = System.Drawing.Color.Black
        Me.panInstant.Location = New System.Drawing.Point(0, 24)
        Me.panInstant.Name = "panInstant"
        Me.panInstant.Size = New System.Drawing.Size(1025, 30)
        Me.panInstant.TabIndex = 41
        Me.ToolTip1.SetToolTip(Me.panInstant, "Instant Toolbar")
        '
        'lblUpDown
        '
        Me.lblUpDown.AutoSize = True
        Me.lblUpDown.BackColor = System.Drawing.Color.Transparent
        Me.lblUpDown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUpDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblUpDown.Location = New System.Drawing.Point(790, 7)
        Me.lblUpDown.Name = "lblUpDown"
        Me.lblUpDown.Size = New System.Drawing.Size(13, 14)
        Me.lblUpDown.TabIndex = 69
        Me.lblUpDown.Text = "\/"
        Me.lblUpDown.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblUpDown, "dock 'Instant Bar' Up or Down")
        '
        'lblReset
        '
        Me.lblReset.AutoSize = True
        Me.lblReset.BackColor = System.Drawing.Color.Transparent
        Me.lblReset.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblReset.Location = New System.Drawing.Point(741, 7)
        Me.lblReset.Name = "lblReset"
        Me.lblReset.Size = New System.Drawing.Size(37, 15)
        Me.lblReset.TabIndex = 69
        Me.lblReset.Text = "Reset"
        Me.lblReset.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblReset, "key 'Esc' = Reset All Values")
        '
        'lblInstDiag
        '
        Me.lblInstDiag.AutoSize = True
        Me.lblInstDiag.BackColor = System.Drawing.Color.Transparent
        Me.lblInstDiag.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblInstDiag.Location = New System.Drawing.Point(474, 7)
        Me.lblInstDiag.Name = "lblInstDiag"
        Me.lblInstDiag.Size = New System.Drawing.Size(98, 15)
        Me.lblInstDiag.TabIndex = 69
        Me.lblInstDiag.Text = "Instant Diagonal!™"
        Me.lblInstDiag.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblInstDiag, "'Instant Diagonal!™' feature is " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "designed for making diagonal" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "textures." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "key 'D' = Activate/Deactivate.")
        '
        'lblMerge
        '
        Me.lblMerge.AutoSize = True
        Me.lblMerge.BackColor = System.Drawing.Color.Transparent
        Me.lblMerge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMerge.Location = New System.Drawing.Point(373, 7)
        Me.lblMerge.Name = "lblMerge"
        Me.lblMerge.Size = New System.Drawing.Size(86, 15)
        Me.lblMerge.TabIndex = 69
        Me.lblMerge.Text = "Instant Merge!™"
        Me.lblMerge.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblMerge, "'Instant Merge!™' feature is " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "designed for retouching the" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "texture seams." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "key 'M' = Activate/Deactivate.")
        '
        'lblRepeat
        '
        Me.lblRepeat.AutoSize = True
        Me.lblRepeat.BackColor = System.Drawing.Color.Transparent
        Me.lblRepeat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRepeat.Location = New System.Drawing.Point(317, 7)
        Me.lblRepeat.Name = "lblRepeat"
        Me.lblRepeat.Size = New System.Drawing.Size(44, 15)
        Me.lblRepeat.TabIndex = 69
        Me.lblRepeat.Text = "Repeat"
        Me.lblRepeat.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblRepeat, "Repeat Seam Retouch" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Left Mouse Click = Apply" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Right Mouse Click = Reset" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'lblInstant
        '
        Me.lblInstant.AutoSize = True
        Me.lblInstant.BackColor = System.Drawing.Color.Transparent
        Me.lblInstant.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblInstant.Location = New System.Drawing.Point(10, 7)
        Me.lblInstant.Name = "lblInstant"
        Me.lblInstant.Size = New System.Drawing.Size(92, 15)
        Me.lblInstant.TabIndex = 69
        Me.lblInstant.Text = "Instant Texture!™"
        Me.lblInstant.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblInstant, "'Instant Texture!™' feature is " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "designed for retouching the" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "texture seams." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "key 'N' = Activate/Deactivate." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Enabled = False
    End Sub

End Class
