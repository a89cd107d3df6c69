<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class GROUND
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
        MdiParent = PARENT_Renamed.FindForm
        PARENT_Renamed.FindForm.Show()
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
	Public WithEvents CMDBoundary As System.Windows.Forms.Button
	Public WithEvents Command7 As System.Windows.Forms.Button
	Public WithEvents Command4 As System.Windows.Forms.Button
	Public WithEvents Command3 As System.Windows.Forms.Button
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents _txtINPUT_5 As System.Windows.Forms.TextBox
	Public WithEvents _txtINPUT_4 As System.Windows.Forms.TextBox
	Public WithEvents _txtINPUT_3 As System.Windows.Forms.TextBox
	Public WithEvents _txtINPUT_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtINPUT_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtINPUT_0 As System.Windows.Forms.TextBox
	Public WithEvents List1 As System.Windows.Forms.ListBox
	Public WithEvents _LABEL_6 As System.Windows.Forms.Label
	Public WithEvents _LABEL_7 As System.Windows.Forms.Label
	Public WithEvents _LABEL_4 As System.Windows.Forms.Label
	Public WithEvents _LABEL_5 As System.Windows.Forms.Label
	Public WithEvents _LABEL_3 As System.Windows.Forms.Label
	Public WithEvents _LABEL_2 As System.Windows.Forms.Label
	Public WithEvents _LABEL_1 As System.Windows.Forms.Label
	Public WithEvents NUMINDEX As System.Windows.Forms.Label
	Public WithEvents _LABEL_0 As System.Windows.Forms.Label
	Public WithEvents ShapeContainer1 As Microsoft.VisualBasic.Devices.ServerComputer
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CMDBoundary = New System.Windows.Forms.Button
        Me.Command7 = New System.Windows.Forms.Button
        Me.Command4 = New System.Windows.Forms.Button
        Me.Command3 = New System.Windows.Forms.Button
        Me.Command2 = New System.Windows.Forms.Button
        Me.Command1 = New System.Windows.Forms.Button
        Me._txtINPUT_5 = New System.Windows.Forms.TextBox
        Me._txtINPUT_4 = New System.Windows.Forms.TextBox
        Me._txtINPUT_3 = New System.Windows.Forms.TextBox
        Me._txtINPUT_2 = New System.Windows.Forms.TextBox
        Me._txtINPUT_1 = New System.Windows.Forms.TextBox
        Me._txtINPUT_0 = New System.Windows.Forms.TextBox
        Me.List1 = New System.Windows.Forms.ListBox
        Me._LABEL_6 = New System.Windows.Forms.Label
        Me._LABEL_7 = New System.Windows.Forms.Label
        Me._LABEL_4 = New System.Windows.Forms.Label
        Me._LABEL_5 = New System.Windows.Forms.Label
        Me._LABEL_3 = New System.Windows.Forms.Label
        Me._LABEL_2 = New System.Windows.Forms.Label
        Me._LABEL_1 = New System.Windows.Forms.Label
        Me.NUMINDEX = New System.Windows.Forms.Label
        Me._LABEL_0 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'CMDBoundary
        '
        Me.CMDBoundary.BackColor = System.Drawing.SystemColors.Control
        Me.CMDBoundary.Cursor = System.Windows.Forms.Cursors.Default
        Me.CMDBoundary.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMDBoundary.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CMDBoundary.Location = New System.Drawing.Point(336, 312)
        Me.CMDBoundary.Name = "CMDBoundary"
        Me.CMDBoundary.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CMDBoundary.Size = New System.Drawing.Size(129, 25)
        Me.CMDBoundary.TabIndex = 7
        Me.CMDBoundary.TabStop = False
        Me.CMDBoundary.Text = "Boundary type"
        Me.CMDBoundary.UseVisualStyleBackColor = False
        '
        'Command7
        '
        Me.Command7.BackColor = System.Drawing.SystemColors.Control
        Me.Command7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command7.Location = New System.Drawing.Point(97, 344)
        Me.Command7.Name = "Command7"
        Me.Command7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command7.Size = New System.Drawing.Size(81, 25)
        Me.Command7.TabIndex = 23
        Me.Command7.TabStop = False
        Me.Command7.Text = "&Cancel"
        Me.Command7.UseVisualStyleBackColor = False
        '
        'Command4
        '
        Me.Command4.BackColor = System.Drawing.SystemColors.Control
        Me.Command4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command4.Location = New System.Drawing.Point(8, 344)
        Me.Command4.Name = "Command4"
        Me.Command4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command4.Size = New System.Drawing.Size(81, 25)
        Me.Command4.TabIndex = 20
        Me.Command4.TabStop = False
        Me.Command4.Text = "&OK"
        Me.Command4.UseVisualStyleBackColor = False
        '
        'Command3
        '
        Me.Command3.BackColor = System.Drawing.SystemColors.Control
        Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command3.Location = New System.Drawing.Point(384, 265)
        Me.Command3.Name = "Command3"
        Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command3.Size = New System.Drawing.Size(81, 25)
        Me.Command3.TabIndex = 19
        Me.Command3.TabStop = False
        Me.Command3.Text = "&Delete"
        Me.Command3.UseVisualStyleBackColor = False
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.SystemColors.Control
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(384, 233)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(81, 25)
        Me.Command2.TabIndex = 18
        Me.Command2.TabStop = False
        Me.Command2.Text = "&Modify"
        Me.Command2.UseVisualStyleBackColor = False
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(384, 205)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(81, 25)
        Me.Command1.TabIndex = 6
        Me.Command1.TabStop = False
        Me.Command1.Text = "&Add"
        Me.Command1.UseVisualStyleBackColor = False
        '
        '_txtINPUT_5
        '
        Me._txtINPUT_5.AcceptsReturn = True
        Me._txtINPUT_5.BackColor = System.Drawing.SystemColors.Window
        Me._txtINPUT_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtINPUT_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtINPUT_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtINPUT_5.Location = New System.Drawing.Point(147, 312)
        Me._txtINPUT_5.MaxLength = 11
        Me._txtINPUT_5.Name = "_txtINPUT_5"
        Me._txtINPUT_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtINPUT_5.Size = New System.Drawing.Size(113, 26)
        Me._txtINPUT_5.TabIndex = 5
        '
        '_txtINPUT_4
        '
        Me._txtINPUT_4.AcceptsReturn = True
        Me._txtINPUT_4.BackColor = System.Drawing.SystemColors.Window
        Me._txtINPUT_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtINPUT_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtINPUT_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtINPUT_4.Location = New System.Drawing.Point(8, 312)
        Me._txtINPUT_4.MaxLength = 5
        Me._txtINPUT_4.Name = "_txtINPUT_4"
        Me._txtINPUT_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtINPUT_4.Size = New System.Drawing.Size(57, 26)
        Me._txtINPUT_4.TabIndex = 4
        '
        '_txtINPUT_3
        '
        Me._txtINPUT_3.AcceptsReturn = True
        Me._txtINPUT_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtINPUT_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtINPUT_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtINPUT_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtINPUT_3.Location = New System.Drawing.Point(147, 264)
        Me._txtINPUT_3.MaxLength = 11
        Me._txtINPUT_3.Name = "_txtINPUT_3"
        Me._txtINPUT_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtINPUT_3.Size = New System.Drawing.Size(113, 26)
        Me._txtINPUT_3.TabIndex = 3
        '
        '_txtINPUT_2
        '
        Me._txtINPUT_2.AcceptsReturn = True
        Me._txtINPUT_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtINPUT_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtINPUT_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtINPUT_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtINPUT_2.Location = New System.Drawing.Point(8, 264)
        Me._txtINPUT_2.MaxLength = 11
        Me._txtINPUT_2.Name = "_txtINPUT_2"
        Me._txtINPUT_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtINPUT_2.Size = New System.Drawing.Size(113, 26)
        Me._txtINPUT_2.TabIndex = 2
        '
        '_txtINPUT_1
        '
        Me._txtINPUT_1.AcceptsReturn = True
        Me._txtINPUT_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtINPUT_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtINPUT_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtINPUT_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtINPUT_1.Location = New System.Drawing.Point(147, 222)
        Me._txtINPUT_1.MaxLength = 11
        Me._txtINPUT_1.Name = "_txtINPUT_1"
        Me._txtINPUT_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtINPUT_1.Size = New System.Drawing.Size(113, 26)
        Me._txtINPUT_1.TabIndex = 1
        '
        '_txtINPUT_0
        '
        Me._txtINPUT_0.AcceptsReturn = True
        Me._txtINPUT_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtINPUT_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtINPUT_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtINPUT_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtINPUT_0.Location = New System.Drawing.Point(8, 222)
        Me._txtINPUT_0.MaxLength = 11
        Me._txtINPUT_0.Name = "_txtINPUT_0"
        Me._txtINPUT_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtINPUT_0.Size = New System.Drawing.Size(113, 26)
        Me._txtINPUT_0.TabIndex = 0
        '
        'List1
        '
        Me.List1.BackColor = System.Drawing.SystemColors.Window
        Me.List1.Cursor = System.Windows.Forms.Cursors.Default
        Me.List1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.List1.ItemHeight = 24
        Me.List1.Location = New System.Drawing.Point(8, 42)
        Me.List1.Name = "List1"
        Me.List1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List1.Size = New System.Drawing.Size(456, 148)
        Me.List1.TabIndex = 8
        Me.List1.TabStop = False
        '
        '_LABEL_6
        '
        Me._LABEL_6.BackColor = System.Drawing.SystemColors.Window
        Me._LABEL_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._LABEL_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LABEL_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._LABEL_6.Location = New System.Drawing.Point(147, 296)
        Me._LABEL_6.Name = "_LABEL_6"
        Me._LABEL_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LABEL_6.Size = New System.Drawing.Size(157, 17)
        Me._LABEL_6.TabIndex = 16
        '
        '_LABEL_7
        '
        Me._LABEL_7.BackColor = System.Drawing.SystemColors.Window
        Me._LABEL_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._LABEL_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LABEL_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._LABEL_7.Location = New System.Drawing.Point(336, 296)
        Me._LABEL_7.Name = "_LABEL_7"
        Me._LABEL_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LABEL_7.Size = New System.Drawing.Size(97, 17)
        Me._LABEL_7.TabIndex = 17
        Me._LABEL_7.Text = "Boundary type"
        '
        '_LABEL_4
        '
        Me._LABEL_4.BackColor = System.Drawing.SystemColors.Window
        Me._LABEL_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._LABEL_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LABEL_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._LABEL_4.Location = New System.Drawing.Point(147, 248)
        Me._LABEL_4.Name = "_LABEL_4"
        Me._LABEL_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LABEL_4.Size = New System.Drawing.Size(185, 17)
        Me._LABEL_4.TabIndex = 14
        '
        '_LABEL_5
        '
        Me._LABEL_5.BackColor = System.Drawing.SystemColors.Window
        Me._LABEL_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._LABEL_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LABEL_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._LABEL_5.Location = New System.Drawing.Point(5, 296)
        Me._LABEL_5.Name = "_LABEL_5"
        Me._LABEL_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LABEL_5.Size = New System.Drawing.Size(136, 17)
        Me._LABEL_5.TabIndex = 15
        Me._LABEL_5.Text = "Number of radials"
        '
        '_LABEL_3
        '
        Me._LABEL_3.BackColor = System.Drawing.SystemColors.Window
        Me._LABEL_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LABEL_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LABEL_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._LABEL_3.Location = New System.Drawing.Point(8, 248)
        Me._LABEL_3.Name = "_LABEL_3"
        Me._LABEL_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LABEL_3.Size = New System.Drawing.Size(161, 17)
        Me._LABEL_3.TabIndex = 13
        Me._LABEL_3.Text = "label4"
        '
        '_LABEL_2
        '
        Me._LABEL_2.BackColor = System.Drawing.SystemColors.Window
        Me._LABEL_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LABEL_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LABEL_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._LABEL_2.Location = New System.Drawing.Point(147, 205)
        Me._LABEL_2.Name = "_LABEL_2"
        Me._LABEL_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LABEL_2.Size = New System.Drawing.Size(193, 17)
        Me._LABEL_2.TabIndex = 12
        Me._LABEL_2.Text = "Conductivity (mhos/meter)"
        '
        '_LABEL_1
        '
        Me._LABEL_1.BackColor = System.Drawing.SystemColors.Window
        Me._LABEL_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LABEL_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LABEL_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._LABEL_1.Location = New System.Drawing.Point(8, 205)
        Me._LABEL_1.Name = "_LABEL_1"
        Me._LABEL_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LABEL_1.Size = New System.Drawing.Size(161, 17)
        Me._LABEL_1.TabIndex = 11
        Me._LABEL_1.Text = "Relative dielectric"
        '
        'NUMINDEX
        '
        Me.NUMINDEX.BackColor = System.Drawing.SystemColors.Window
        Me.NUMINDEX.Cursor = System.Windows.Forms.Cursors.Default
        Me.NUMINDEX.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUMINDEX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NUMINDEX.Location = New System.Drawing.Point(10, 5)
        Me.NUMINDEX.Name = "NUMINDEX"
        Me.NUMINDEX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NUMINDEX.Size = New System.Drawing.Size(185, 17)
        Me.NUMINDEX.TabIndex = 10
        '
        '_LABEL_0
        '
        Me._LABEL_0.BackColor = System.Drawing.SystemColors.Window
        Me._LABEL_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LABEL_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LABEL_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._LABEL_0.Location = New System.Drawing.Point(8, 23)
        Me._LABEL_0.Name = "_LABEL_0"
        Me._LABEL_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LABEL_0.Size = New System.Drawing.Size(577, 17)
        Me._LABEL_0.TabIndex = 9
        Me._LABEL_0.Text = " Dielectric,  Conductivity,  Distance,  Height"
        '
        'GROUND
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(550, 438)
        Me.Controls.Add(Me.CMDBoundary)
        Me.Controls.Add(Me.Command7)
        Me.Controls.Add(Me.Command4)
        Me.Controls.Add(Me.Command3)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me._txtINPUT_5)
        Me.Controls.Add(Me._txtINPUT_4)
        Me.Controls.Add(Me._txtINPUT_3)
        Me.Controls.Add(Me._txtINPUT_2)
        Me.Controls.Add(Me._txtINPUT_1)
        Me.Controls.Add(Me._txtINPUT_0)
        Me.Controls.Add(Me.List1)
        Me.Controls.Add(Me._LABEL_6)
        Me.Controls.Add(Me._LABEL_7)
        Me.Controls.Add(Me._LABEL_4)
        Me.Controls.Add(Me._LABEL_5)
        Me.Controls.Add(Me._LABEL_3)
        Me.Controls.Add(Me._LABEL_2)
        Me.Controls.Add(Me._LABEL_1)
        Me.Controls.Add(Me.NUMINDEX)
        Me.Controls.Add(Me._LABEL_0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(16, 94)
        Me.MaximizeBox = False
        Me.Name = "GROUND"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "GROUND"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
