<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MPORT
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
	Public WithEvents Command7 As System.Windows.Forms.Button
	Public WithEvents Command5 As System.Windows.Forms.Button
	Public WithEvents Command3 As System.Windows.Forms.Button
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents _txtINPUT_0 As System.Windows.Forms.TextBox
	Public WithEvents List1 As System.Windows.Forms.ListBox
	Public WithEvents _Label1_0 As System.Windows.Forms.Label
	Public WithEvents NUMINDEX As System.Windows.Forms.Label
	Public WithEvents _LABEL_0 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MPORT))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Command7 = New System.Windows.Forms.Button()
		Me.Command5 = New System.Windows.Forms.Button()
		Me.Command3 = New System.Windows.Forms.Button()
		Me.Command2 = New System.Windows.Forms.Button()
		Me.Command1 = New System.Windows.Forms.Button()
		Me._txtINPUT_0 = New System.Windows.Forms.TextBox()
		Me.List1 = New System.Windows.Forms.ListBox()
		Me._Label1_0 = New System.Windows.Forms.Label()
		Me.NUMINDEX = New System.Windows.Forms.Label()
		Me._LABEL_0 = New System.Windows.Forms.Label()
		Me.SuspendLayout()
		'
		'Command7
		'
		Me.Command7.BackColor = System.Drawing.SystemColors.Control
		Me.Command7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command7.Location = New System.Drawing.Point(13, 284)
		Me.Command7.Name = "Command7"
		Me.Command7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command7.Size = New System.Drawing.Size(73, 25)
		Me.Command7.TabIndex = 7
		Me.Command7.TabStop = False
		Me.Command7.Text = "&Cancel"
		Me.Command7.UseVisualStyleBackColor = False
		'
		'Command5
		'
		Me.Command5.BackColor = System.Drawing.SystemColors.Control
		Me.Command5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command5.Location = New System.Drawing.Point(13, 253)
		Me.Command5.Name = "Command5"
		Me.Command5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command5.Size = New System.Drawing.Size(185, 25)
		Me.Command5.TabIndex = 9
		Me.Command5.TabStop = False
		Me.Command5.Text = "&Multi-port admittance"
		Me.Command5.UseVisualStyleBackColor = False
		'
		'Command3
		'
		Me.Command3.BackColor = System.Drawing.SystemColors.Control
		Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command3.Location = New System.Drawing.Point(295, 276)
		Me.Command3.Name = "Command3"
		Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command3.Size = New System.Drawing.Size(73, 25)
		Me.Command3.TabIndex = 3
		Me.Command3.TabStop = False
		Me.Command3.Text = "&Delete"
		Me.Command3.UseVisualStyleBackColor = False
		'
		'Command2
		'
		Me.Command2.BackColor = System.Drawing.SystemColors.Control
		Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.Location = New System.Drawing.Point(295, 244)
		Me.Command2.Name = "Command2"
		Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command2.Size = New System.Drawing.Size(73, 25)
		Me.Command2.TabIndex = 2
		Me.Command2.Text = "&Modify"
		Me.Command2.UseVisualStyleBackColor = False
		'
		'Command1
		'
		Me.Command1.BackColor = System.Drawing.SystemColors.Control
		Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.Location = New System.Drawing.Point(295, 212)
		Me.Command1.Name = "Command1"
		Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command1.Size = New System.Drawing.Size(73, 25)
		Me.Command1.TabIndex = 1
		Me.Command1.TabStop = False
		Me.Command1.Text = "&Add"
		Me.Command1.UseVisualStyleBackColor = False
		'
		'_txtINPUT_0
		'
		Me._txtINPUT_0.AcceptsReturn = True
		Me._txtINPUT_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtINPUT_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtINPUT_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtINPUT_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtINPUT_0.Location = New System.Drawing.Point(128, 207)
		Me._txtINPUT_0.MaxLength = 5
		Me._txtINPUT_0.Name = "_txtINPUT_0"
		Me._txtINPUT_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtINPUT_0.Size = New System.Drawing.Size(65, 26)
		Me._txtINPUT_0.TabIndex = 0
		'
		'List1
		'
		Me.List1.BackColor = System.Drawing.SystemColors.Window
		Me.List1.Cursor = System.Windows.Forms.Cursors.Default
		Me.List1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.List1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.List1.ItemHeight = 24
		Me.List1.Location = New System.Drawing.Point(13, 46)
		Me.List1.Name = "List1"
		Me.List1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.List1.Size = New System.Drawing.Size(361, 148)
		Me.List1.TabIndex = 4
		Me.List1.TabStop = False
		'
		'_Label1_0
		'
		Me._Label1_0.BackColor = System.Drawing.SystemColors.Window
		Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._Label1_0.Location = New System.Drawing.Point(13, 212)
		Me._Label1_0.Name = "_Label1_0"
		Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_0.Size = New System.Drawing.Size(145, 17)
		Me._Label1_0.TabIndex = 10
		Me._Label1_0.Text = "Current Port"
		'
		'NUMINDEX
		'
		Me.NUMINDEX.BackColor = System.Drawing.SystemColors.Window
		Me.NUMINDEX.Cursor = System.Windows.Forms.Cursors.Default
		Me.NUMINDEX.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.NUMINDEX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.NUMINDEX.Location = New System.Drawing.Point(13, 6)
		Me.NUMINDEX.Name = "NUMINDEX"
		Me.NUMINDEX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.NUMINDEX.Size = New System.Drawing.Size(185, 17)
		Me.NUMINDEX.TabIndex = 6
		'
		'_LABEL_0
		'
		Me._LABEL_0.BackColor = System.Drawing.SystemColors.Window
		Me._LABEL_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._LABEL_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._LABEL_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._LABEL_0.Location = New System.Drawing.Point(15, 26)
		Me._LABEL_0.Name = "_LABEL_0"
		Me._LABEL_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LABEL_0.Size = New System.Drawing.Size(337, 17)
		Me._LABEL_0.TabIndex = 5
		Me._LABEL_0.Text = "Current Ports"
		'
		'MPORT
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 19.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackColor = System.Drawing.SystemColors.Window
		Me.ClientSize = New System.Drawing.Size(446, 378)
		Me.Controls.Add(Me.Command7)
		Me.Controls.Add(Me.Command5)
		Me.Controls.Add(Me.Command3)
		Me.Controls.Add(Me.Command2)
		Me.Controls.Add(Me.Command1)
		Me.Controls.Add(Me._txtINPUT_0)
		Me.Controls.Add(Me.List1)
		Me.Controls.Add(Me._Label1_0)
		Me.Controls.Add(Me.NUMINDEX)
		Me.Controls.Add(Me._LABEL_0)
		Me.Cursor = System.Windows.Forms.Cursors.Arrow
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ForeColor = System.Drawing.SystemColors.WindowText
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(80, 109)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "MPORT"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "MULTI-PORT ADMITTANCESS"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
