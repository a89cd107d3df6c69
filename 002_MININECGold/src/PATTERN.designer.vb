<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PATTERN
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		Me.MdiParent = My.Forms.PARENT_Renamed.FindForm()
		My.Forms.PARENT_Renamed.FindForm().Show()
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
	Public WithEvents coordinate As System.Windows.Forms.Button
	Public WithEvents Command4 As System.Windows.Forms.Button
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents _txtFIELD_5 As System.Windows.Forms.TextBox
	Public WithEvents _txtFIELD_3 As System.Windows.Forms.TextBox
	Public WithEvents _txtFIELD_4 As System.Windows.Forms.TextBox
	Public WithEvents _txtFIELD_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtFIELD_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtFIELD_0 As System.Windows.Forms.TextBox
	Public WithEvents _LABEL1_8 As System.Windows.Forms.Label
	Public WithEvents _LABEL1_7 As System.Windows.Forms.Label
	Public WithEvents _LABEL1_6 As System.Windows.Forms.Label
	Public WithEvents _LABEL1_5 As System.Windows.Forms.Label
	Public WithEvents _LABEL1_4 As System.Windows.Forms.Label
	Public WithEvents _LABEL1_3 As System.Windows.Forms.Label
	Public WithEvents _LABEL1_2 As System.Windows.Forms.Label
	Public WithEvents _LABEL1_1 As System.Windows.Forms.Label
	Public WithEvents _LABEL1_0 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PATTERN))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.coordinate = New System.Windows.Forms.Button
		Me.Command4 = New System.Windows.Forms.Button
		Me.Command1 = New System.Windows.Forms.Button
		Me._txtFIELD_5 = New System.Windows.Forms.TextBox
		Me._txtFIELD_3 = New System.Windows.Forms.TextBox
		Me._txtFIELD_4 = New System.Windows.Forms.TextBox
		Me._txtFIELD_2 = New System.Windows.Forms.TextBox
		Me._txtFIELD_1 = New System.Windows.Forms.TextBox
		Me._txtFIELD_0 = New System.Windows.Forms.TextBox
		Me._LABEL1_8 = New System.Windows.Forms.Label
		Me._LABEL1_7 = New System.Windows.Forms.Label
		Me._LABEL1_6 = New System.Windows.Forms.Label
		Me._LABEL1_5 = New System.Windows.Forms.Label
		Me._LABEL1_4 = New System.Windows.Forms.Label
		Me._LABEL1_3 = New System.Windows.Forms.Label
		Me._LABEL1_2 = New System.Windows.Forms.Label
		Me._LABEL1_1 = New System.Windows.Forms.Label
		Me._LABEL1_0 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		'
		'coordinate
		'
		Me.coordinate.BackColor = System.Drawing.SystemColors.Control
		Me.coordinate.Cursor = System.Windows.Forms.Cursors.Default
		Me.coordinate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.coordinate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.coordinate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.coordinate.Location = New System.Drawing.Point(11, 24)
		Me.coordinate.Name = "coordinate"
		Me.coordinate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.coordinate.Size = New System.Drawing.Size(105, 25)
		Me.coordinate.TabIndex = 0
		Me.coordinate.Text = "Command5"
		Me.coordinate.UseVisualStyleBackColor = False
		'
		'Command4
		'
		Me.Command4.BackColor = System.Drawing.SystemColors.Control
		Me.Command4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Command4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command4.Location = New System.Drawing.Point(84, 226)
		Me.Command4.Name = "Command4"
		Me.Command4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command4.Size = New System.Drawing.Size(65, 25)
		Me.Command4.TabIndex = 10
		Me.Command4.TabStop = False
		Me.Command4.Text = "&Cancel"
		Me.Command4.UseVisualStyleBackColor = False
		'
		'Command1
		'
		Me.Command1.BackColor = System.Drawing.SystemColors.Control
		Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Command1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.Location = New System.Drawing.Point(11, 226)
		Me.Command1.Name = "Command1"
		Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command1.Size = New System.Drawing.Size(65, 25)
		Me.Command1.TabIndex = 7
		Me.Command1.Text = "&OK"
		Me.Command1.UseVisualStyleBackColor = False
		'
		'_txtFIELD_5
		'
		Me._txtFIELD_5.AcceptsReturn = True
		Me._txtFIELD_5.BackColor = System.Drawing.SystemColors.Window
		Me._txtFIELD_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtFIELD_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtFIELD_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtFIELD_5.Location = New System.Drawing.Point(152, 185)
		Me._txtFIELD_5.MaxLength = 5
		Me._txtFIELD_5.Name = "_txtFIELD_5"
		Me._txtFIELD_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtFIELD_5.Size = New System.Drawing.Size(65, 23)
		Me._txtFIELD_5.TabIndex = 6
		'
		'_txtFIELD_3
		'
		Me._txtFIELD_3.AcceptsReturn = True
		Me._txtFIELD_3.BackColor = System.Drawing.SystemColors.Window
		Me._txtFIELD_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtFIELD_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtFIELD_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtFIELD_3.Location = New System.Drawing.Point(152, 89)
		Me._txtFIELD_3.MaxLength = 11
		Me._txtFIELD_3.Name = "_txtFIELD_3"
		Me._txtFIELD_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtFIELD_3.Size = New System.Drawing.Size(113, 23)
		Me._txtFIELD_3.TabIndex = 4
		'
		'_txtFIELD_4
		'
		Me._txtFIELD_4.AcceptsReturn = True
		Me._txtFIELD_4.BackColor = System.Drawing.SystemColors.Window
		Me._txtFIELD_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtFIELD_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtFIELD_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtFIELD_4.Location = New System.Drawing.Point(152, 137)
		Me._txtFIELD_4.MaxLength = 11
		Me._txtFIELD_4.Name = "_txtFIELD_4"
		Me._txtFIELD_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtFIELD_4.Size = New System.Drawing.Size(113, 23)
		Me._txtFIELD_4.TabIndex = 5
		'
		'_txtFIELD_2
		'
		Me._txtFIELD_2.AcceptsReturn = True
		Me._txtFIELD_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtFIELD_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtFIELD_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtFIELD_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtFIELD_2.Location = New System.Drawing.Point(11, 185)
		Me._txtFIELD_2.MaxLength = 5
		Me._txtFIELD_2.Name = "_txtFIELD_2"
		Me._txtFIELD_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtFIELD_2.Size = New System.Drawing.Size(65, 23)
		Me._txtFIELD_2.TabIndex = 3
		'
		'_txtFIELD_1
		'
		Me._txtFIELD_1.AcceptsReturn = True
		Me._txtFIELD_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtFIELD_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtFIELD_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtFIELD_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtFIELD_1.Location = New System.Drawing.Point(11, 137)
		Me._txtFIELD_1.MaxLength = 11
		Me._txtFIELD_1.Name = "_txtFIELD_1"
		Me._txtFIELD_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtFIELD_1.Size = New System.Drawing.Size(113, 23)
		Me._txtFIELD_1.TabIndex = 2
		'
		'_txtFIELD_0
		'
		Me._txtFIELD_0.AcceptsReturn = True
		Me._txtFIELD_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtFIELD_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtFIELD_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtFIELD_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtFIELD_0.Location = New System.Drawing.Point(11, 89)
		Me._txtFIELD_0.MaxLength = 11
		Me._txtFIELD_0.Name = "_txtFIELD_0"
		Me._txtFIELD_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtFIELD_0.Size = New System.Drawing.Size(113, 23)
		Me._txtFIELD_0.TabIndex = 1
		'
		'_LABEL1_8
		'
		Me._LABEL1_8.BackColor = System.Drawing.SystemColors.Window
		Me._LABEL1_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._LABEL1_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._LABEL1_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me._LABEL1_8.Location = New System.Drawing.Point(11, 5)
		Me._LABEL1_8.Name = "_LABEL1_8"
		Me._LABEL1_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LABEL1_8.Size = New System.Drawing.Size(81, 17)
		Me._LABEL1_8.TabIndex = 19
		Me._LABEL1_8.Text = "Coordinates"
		'
		'_LABEL1_7
		'
		Me._LABEL1_7.BackColor = System.Drawing.SystemColors.Window
		Me._LABEL1_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._LABEL1_7.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._LABEL1_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me._LABEL1_7.Location = New System.Drawing.Point(152, 57)
		Me._LABEL1_7.Name = "_LABEL1_7"
		Me._LABEL1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LABEL1_7.Size = New System.Drawing.Size(129, 17)
		Me._LABEL1_7.TabIndex = 18
		Me._LABEL1_7.Text = "AZIMUTH (DEG)"
		'
		'_LABEL1_6
		'
		Me._LABEL1_6.BackColor = System.Drawing.SystemColors.Window
		Me._LABEL1_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._LABEL1_6.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._LABEL1_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me._LABEL1_6.Location = New System.Drawing.Point(11, 57)
		Me._LABEL1_6.Name = "_LABEL1_6"
		Me._LABEL1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LABEL1_6.Size = New System.Drawing.Size(137, 17)
		Me._LABEL1_6.TabIndex = 17
		'
		'_LABEL1_5
		'
		Me._LABEL1_5.BackColor = System.Drawing.SystemColors.Window
		Me._LABEL1_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._LABEL1_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._LABEL1_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me._LABEL1_5.Location = New System.Drawing.Point(152, 169)
		Me._LABEL1_5.Name = "_LABEL1_5"
		Me._LABEL1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LABEL1_5.Size = New System.Drawing.Size(129, 17)
		Me._LABEL1_5.TabIndex = 16
		Me._LABEL1_5.Text = "Number of angles"
		'
		'_LABEL1_4
		'
		Me._LABEL1_4.BackColor = System.Drawing.SystemColors.Window
		Me._LABEL1_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._LABEL1_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._LABEL1_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._LABEL1_4.Location = New System.Drawing.Point(11, 169)
		Me._LABEL1_4.Name = "_LABEL1_4"
		Me._LABEL1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LABEL1_4.Size = New System.Drawing.Size(129, 17)
		Me._LABEL1_4.TabIndex = 15
		Me._LABEL1_4.Text = "Number of angles"
		'
		'_LABEL1_3
		'
		Me._LABEL1_3.BackColor = System.Drawing.SystemColors.Window
		Me._LABEL1_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._LABEL1_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._LABEL1_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._LABEL1_3.Location = New System.Drawing.Point(152, 121)
		Me._LABEL1_3.Name = "_LABEL1_3"
		Me._LABEL1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LABEL1_3.Size = New System.Drawing.Size(129, 17)
		Me._LABEL1_3.TabIndex = 14
		Me._LABEL1_3.Text = "Angle increment"
		'
		'_LABEL1_2
		'
		Me._LABEL1_2.BackColor = System.Drawing.SystemColors.Window
		Me._LABEL1_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._LABEL1_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._LABEL1_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._LABEL1_2.Location = New System.Drawing.Point(11, 121)
		Me._LABEL1_2.Name = "_LABEL1_2"
		Me._LABEL1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LABEL1_2.Size = New System.Drawing.Size(129, 17)
		Me._LABEL1_2.TabIndex = 13
		Me._LABEL1_2.Text = "Angle increment"
		'
		'_LABEL1_1
		'
		Me._LABEL1_1.BackColor = System.Drawing.SystemColors.Window
		Me._LABEL1_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._LABEL1_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._LABEL1_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._LABEL1_1.Location = New System.Drawing.Point(152, 73)
		Me._LABEL1_1.Name = "_LABEL1_1"
		Me._LABEL1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LABEL1_1.Size = New System.Drawing.Size(105, 17)
		Me._LABEL1_1.TabIndex = 12
		Me._LABEL1_1.Text = "Initial value"
		'
		'_LABEL1_0
		'
		Me._LABEL1_0.BackColor = System.Drawing.SystemColors.Window
		Me._LABEL1_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._LABEL1_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._LABEL1_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._LABEL1_0.Location = New System.Drawing.Point(11, 73)
		Me._LABEL1_0.Name = "_LABEL1_0"
		Me._LABEL1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LABEL1_0.Size = New System.Drawing.Size(105, 17)
		Me._LABEL1_0.TabIndex = 11
		Me._LABEL1_0.Text = "Initial value"
		'
		'PATTERN
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackColor = System.Drawing.SystemColors.Window
		Me.ClientSize = New System.Drawing.Size(283, 270)
		Me.Controls.Add(Me.coordinate)
		Me.Controls.Add(Me.Command4)
		Me.Controls.Add(Me.Command1)
		Me.Controls.Add(Me._txtFIELD_5)
		Me.Controls.Add(Me._txtFIELD_3)
		Me.Controls.Add(Me._txtFIELD_4)
		Me.Controls.Add(Me._txtFIELD_2)
		Me.Controls.Add(Me._txtFIELD_1)
		Me.Controls.Add(Me._txtFIELD_0)
		Me.Controls.Add(Me._LABEL1_8)
		Me.Controls.Add(Me._LABEL1_7)
		Me.Controls.Add(Me._LABEL1_6)
		Me.Controls.Add(Me._LABEL1_5)
		Me.Controls.Add(Me._LABEL1_4)
		Me.Controls.Add(Me._LABEL1_3)
		Me.Controls.Add(Me._LABEL1_2)
		Me.Controls.Add(Me._LABEL1_1)
		Me.Controls.Add(Me._LABEL1_0)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ForeColor = System.Drawing.SystemColors.WindowText
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(84, 134)
		Me.MaximizeBox = False
		Me.Name = "PATTERN"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "RADIATION PATTERN"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
