<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WIRE
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		MdiParent = PARENT_Renamed.FindForm()
		PARENT_Renamed.FindForm().Show()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents Command7 As System.Windows.Forms.Button
	Public WithEvents _cmdcap_1 As System.Windows.Forms.Button
	Public WithEvents _cmdcap_0 As System.Windows.Forms.Button
	Public WithEvents Command4 As System.Windows.Forms.Button
	Public WithEvents Command3 As System.Windows.Forms.Button
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents _txtINPUT_3 As System.Windows.Forms.TextBox
	Public WithEvents _txtINPUT_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtINPUT_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtINPUT_0 As System.Windows.Forms.TextBox
	Public WithEvents _LABEL_6 As System.Windows.Forms.Label
	Public WithEvents _LABEL_2 As System.Windows.Forms.Label
	Public WithEvents _LABEL_5 As System.Windows.Forms.Label
	Public WithEvents _LABEL_4 As System.Windows.Forms.Label
	Public WithEvents _LABEL_3 As System.Windows.Forms.Label
	Public WithEvents _LABEL_1 As System.Windows.Forms.Label
	Public WithEvents NUMINDEX As System.Windows.Forms.Label
	Public WithEvents _LABEL_0 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WIRE))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Command7 = New System.Windows.Forms.Button
		Me._cmdcap_1 = New System.Windows.Forms.Button
		Me._cmdcap_0 = New System.Windows.Forms.Button
		Me.Command4 = New System.Windows.Forms.Button
		Me.Command3 = New System.Windows.Forms.Button
		Me.Command2 = New System.Windows.Forms.Button
		Me.Command1 = New System.Windows.Forms.Button
		Me._txtINPUT_3 = New System.Windows.Forms.TextBox
		Me._txtINPUT_2 = New System.Windows.Forms.TextBox
		Me._txtINPUT_1 = New System.Windows.Forms.TextBox
		Me._txtINPUT_0 = New System.Windows.Forms.TextBox
		Me.List1 = New System.Windows.Forms.ListBox
		Me._LABEL_6 = New System.Windows.Forms.Label
		Me._LABEL_2 = New System.Windows.Forms.Label
		Me._LABEL_5 = New System.Windows.Forms.Label
		Me._LABEL_4 = New System.Windows.Forms.Label
		Me._LABEL_3 = New System.Windows.Forms.Label
		Me._LABEL_1 = New System.Windows.Forms.Label
		Me.NUMINDEX = New System.Windows.Forms.Label
		Me._LABEL_0 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		'
		'Command7
		'
		Me.Command7.BackColor = System.Drawing.SystemColors.Control
		Me.Command7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Command7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command7.Location = New System.Drawing.Point(107, 339)
		Me.Command7.Name = "Command7"
		Me.Command7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command7.Size = New System.Drawing.Size(81, 25)
		Me.Command7.TabIndex = 21
		Me.Command7.TabStop = False
		Me.Command7.Text = "&Cancel"
		Me.Command7.UseVisualStyleBackColor = False
		'
		'_cmdcap_1
		'
		Me._cmdcap_1.BackColor = System.Drawing.SystemColors.Control
		Me._cmdcap_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdcap_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me._cmdcap_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdcap_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdcap_1.Location = New System.Drawing.Point(332, 306)
		Me._cmdcap_1.Name = "_cmdcap_1"
		Me._cmdcap_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdcap_1.Size = New System.Drawing.Size(57, 25)
		Me._cmdcap_1.TabIndex = 6
		Me._cmdcap_1.Text = "Command8"
        Me._cmdcap_1.UseVisualStyleBackColor = False
		'
		'_cmdcap_0
		'
		Me._cmdcap_0.BackColor = System.Drawing.SystemColors.Control
		Me._cmdcap_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdcap_0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me._cmdcap_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._cmdcap_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdcap_0.Location = New System.Drawing.Point(332, 254)
		Me._cmdcap_0.Name = "_cmdcap_0"
		Me._cmdcap_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdcap_0.Size = New System.Drawing.Size(57, 25)
		Me._cmdcap_0.TabIndex = 3
		Me._cmdcap_0.Text = "Command8"
        Me._cmdcap_0.UseVisualStyleBackColor = False
		'
		'Command4
		'
		Me.Command4.BackColor = System.Drawing.SystemColors.Control
		Me.Command4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Command4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command4.Location = New System.Drawing.Point(8, 339)
		Me.Command4.Name = "Command4"
		Me.Command4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command4.Size = New System.Drawing.Size(81, 25)
		Me.Command4.TabIndex = 18
		Me.Command4.TabStop = False
		Me.Command4.Text = "&OK"
        Me.Command4.UseVisualStyleBackColor = False
		'
		'Command3
		'
		Me.Command3.BackColor = System.Drawing.SystemColors.Control
		Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Command3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command3.Location = New System.Drawing.Point(405, 307)
		Me.Command3.Name = "Command3"
		Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command3.Size = New System.Drawing.Size(73, 25)
		Me.Command3.TabIndex = 17
		Me.Command3.TabStop = False
		Me.Command3.Text = "&Delete"
        Me.Command3.UseVisualStyleBackColor = False
		'
		'Command2
		'
		Me.Command2.BackColor = System.Drawing.SystemColors.Control
		Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Command2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.Location = New System.Drawing.Point(405, 275)
		Me.Command2.Name = "Command2"
		Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command2.Size = New System.Drawing.Size(73, 25)
		Me.Command2.TabIndex = 16
		Me.Command2.TabStop = False
		Me.Command2.Text = "&Modify"
        Me.Command2.UseVisualStyleBackColor = False
		'
		'Command1
		'
		Me.Command1.BackColor = System.Drawing.SystemColors.Control
		Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Command1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.Location = New System.Drawing.Point(405, 243)
		Me.Command1.Name = "Command1"
		Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command1.Size = New System.Drawing.Size(73, 25)
		Me.Command1.TabIndex = 6
		Me.Command1.TabStop = False
		Me.Command1.Text = "&Add"
        Me.Command1.UseVisualStyleBackColor = False
		'
		'_txtINPUT_3
		'
		Me._txtINPUT_3.AcceptsReturn = True
		Me._txtINPUT_3.BackColor = System.Drawing.SystemColors.Window
		Me._txtINPUT_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtINPUT_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtINPUT_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtINPUT_3.Location = New System.Drawing.Point(145, 259)
		Me._txtINPUT_3.MaxLength = 5
		Me._txtINPUT_3.Name = "_txtINPUT_3"
		Me._txtINPUT_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtINPUT_3.Size = New System.Drawing.Size(65, 23)
		Me._txtINPUT_3.TabIndex = 1
		'
		'_txtINPUT_2
		'
		Me._txtINPUT_2.AcceptsReturn = True
		Me._txtINPUT_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtINPUT_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtINPUT_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtINPUT_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtINPUT_2.Location = New System.Drawing.Point(8, 262)
		Me._txtINPUT_2.MaxLength = 5
		Me._txtINPUT_2.Name = "_txtINPUT_2"
		Me._txtINPUT_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtINPUT_2.Size = New System.Drawing.Size(65, 23)
		Me._txtINPUT_2.TabIndex = 0
		'
		'_txtINPUT_1
		'
		Me._txtINPUT_1.AcceptsReturn = True
		Me._txtINPUT_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtINPUT_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtINPUT_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtINPUT_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtINPUT_1.Location = New System.Drawing.Point(145, 307)
		Me._txtINPUT_1.MaxLength = 5
		Me._txtINPUT_1.Name = "_txtINPUT_1"
		Me._txtINPUT_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtINPUT_1.Size = New System.Drawing.Size(65, 23)
		Me._txtINPUT_1.TabIndex = 5
		'
		'_txtINPUT_0
		'
		Me._txtINPUT_0.AcceptsReturn = True
		Me._txtINPUT_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtINPUT_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtINPUT_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtINPUT_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtINPUT_0.Location = New System.Drawing.Point(8, 307)
		Me._txtINPUT_0.MaxLength = 11
		Me._txtINPUT_0.Name = "_txtINPUT_0"
		Me._txtINPUT_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtINPUT_0.Size = New System.Drawing.Size(113, 23)
		Me._txtINPUT_0.TabIndex = 4
		'
		'List1
		'
		Me.List1.BackColor = System.Drawing.SystemColors.Window
		Me.List1.Cursor = System.Windows.Forms.Cursors.Default
		Me.List1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.List1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.List1.ItemHeight = 16
		Me.List1.Location = New System.Drawing.Point(9, 43)
		Me.List1.Name = "List1"
		Me.List1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.List1.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
		Me.List1.Size = New System.Drawing.Size(470, 180)
		Me.List1.TabIndex = 7
		Me.List1.TabStop = False
		'
		'_LABEL_6
		'
		Me._LABEL_6.BackColor = System.Drawing.SystemColors.Window
		Me._LABEL_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._LABEL_6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._LABEL_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me._LABEL_6.Location = New System.Drawing.Point(239, 307)
		Me._LABEL_6.Name = "_LABEL_6"
		Me._LABEL_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LABEL_6.Size = New System.Drawing.Size(96, 17)
		Me._LABEL_6.TabIndex = 15
		Me._LABEL_6.Text = "End #2 cap"
		'
		'_LABEL_2
		'
		Me._LABEL_2.AutoSize = True
		Me._LABEL_2.BackColor = System.Drawing.SystemColors.Window
		Me._LABEL_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._LABEL_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._LABEL_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._LABEL_2.Location = New System.Drawing.Point(240, 258)
		Me._LABEL_2.Name = "_LABEL_2"
		Me._LABEL_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LABEL_2.Size = New System.Drawing.Size(84, 16)
		Me._LABEL_2.TabIndex = 14
		Me._LABEL_2.Text = "End #1 cap"
		'
		'_LABEL_5
		'
		Me._LABEL_5.BackColor = System.Drawing.SystemColors.Window
		Me._LABEL_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._LABEL_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._LABEL_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me._LABEL_5.Location = New System.Drawing.Point(145, 243)
		Me._LABEL_5.Name = "_LABEL_5"
		Me._LABEL_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LABEL_5.Size = New System.Drawing.Size(116, 17)
		Me._LABEL_5.TabIndex = 13
		Me._LABEL_5.Text = "2nd point"
		'
		'_LABEL_4
		'
		Me._LABEL_4.AutoSize = True
		Me._LABEL_4.BackColor = System.Drawing.SystemColors.Window
		Me._LABEL_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._LABEL_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._LABEL_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._LABEL_4.Location = New System.Drawing.Point(5, 242)
		Me._LABEL_4.Name = "_LABEL_4"
		Me._LABEL_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LABEL_4.Size = New System.Drawing.Size(69, 16)
		Me._LABEL_4.TabIndex = 12
		Me._LABEL_4.Text = "1st point"
		'
		'_LABEL_3
		'
		Me._LABEL_3.BackColor = System.Drawing.SystemColors.Window
		Me._LABEL_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._LABEL_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._LABEL_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._LABEL_3.Location = New System.Drawing.Point(145, 289)
		Me._LABEL_3.Name = "_LABEL_3"
		Me._LABEL_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LABEL_3.Size = New System.Drawing.Size(143, 17)
		Me._LABEL_3.TabIndex = 11
		Me._LABEL_3.Text = "Number of segments"
		'
		'_LABEL_1
		'
		Me._LABEL_1.BackColor = System.Drawing.SystemColors.Window
		Me._LABEL_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._LABEL_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._LABEL_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._LABEL_1.Location = New System.Drawing.Point(8, 291)
		Me._LABEL_1.Name = "_LABEL_1"
		Me._LABEL_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LABEL_1.Size = New System.Drawing.Size(153, 17)
		Me._LABEL_1.TabIndex = 10
		'
		'NUMINDEX
		'
		Me.NUMINDEX.BackColor = System.Drawing.SystemColors.Window
		Me.NUMINDEX.Cursor = System.Windows.Forms.Cursors.Default
		Me.NUMINDEX.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.NUMINDEX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.NUMINDEX.Location = New System.Drawing.Point(8, 5)
		Me.NUMINDEX.Name = "NUMINDEX"
		Me.NUMINDEX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.NUMINDEX.Size = New System.Drawing.Size(177, 17)
		Me.NUMINDEX.TabIndex = 9
		'
		'_LABEL_0
		'
		Me._LABEL_0.BackColor = System.Drawing.Color.Transparent
		Me._LABEL_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._LABEL_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._LABEL_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._LABEL_0.Location = New System.Drawing.Point(11, 26)
		Me._LABEL_0.Name = "_LABEL_0"
		Me._LABEL_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LABEL_0.Size = New System.Drawing.Size(568, 17)
		Me._LABEL_0.TabIndex = 8
		Me._LABEL_0.Text = " Radius,  Segments,  #1 point,  #2 point,  #1 Cap,  #2 Cap  "
		'
		'WIRE
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 19.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackColor = System.Drawing.SystemColors.Window
		Me.ClientSize = New System.Drawing.Size(508, 383)
		Me.Controls.Add(Me.Command7)
		Me.Controls.Add(Me._cmdcap_1)
		Me.Controls.Add(Me._cmdcap_0)
		Me.Controls.Add(Me.Command4)
		Me.Controls.Add(Me.Command3)
		Me.Controls.Add(Me.Command2)
		Me.Controls.Add(Me.Command1)
		Me.Controls.Add(Me._txtINPUT_3)
		Me.Controls.Add(Me._txtINPUT_2)
		Me.Controls.Add(Me._txtINPUT_1)
		Me.Controls.Add(Me._txtINPUT_0)
		Me.Controls.Add(Me.List1)
		Me.Controls.Add(Me._LABEL_6)
		Me.Controls.Add(Me._LABEL_2)
		Me.Controls.Add(Me._LABEL_5)
		Me.Controls.Add(Me._LABEL_4)
		Me.Controls.Add(Me._LABEL_3)
		Me.Controls.Add(Me._LABEL_1)
		Me.Controls.Add(Me.NUMINDEX)
		Me.Controls.Add(Me._LABEL_0)
		Me.Cursor = System.Windows.Forms.Cursors.Arrow
		Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ForeColor = System.Drawing.SystemColors.WindowText
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(0, 89)
		Me.MaximizeBox = False
		Me.Name = "WIRE"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "STRAIGHT WIRES"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Protected WithEvents List1 As System.Windows.Forms.ListBox
#End Region 
End Class
