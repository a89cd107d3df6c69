<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class RESIST
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
        Me.MdiParent = PARENT_Renamed.FindForm()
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
    Public WithEvents _txtFIELD_1 As System.Windows.Forms.TextBox
    Public WithEvents Command4 As System.Windows.Forms.Button
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents _txtFIELD_0 As System.Windows.Forms.TextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RESIST))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me._txtFIELD_1 = New System.Windows.Forms.TextBox
		Me.Command4 = New System.Windows.Forms.Button
		Me.Command1 = New System.Windows.Forms.Button
		Me._txtFIELD_0 = New System.Windows.Forms.TextBox
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.FontDialog1 = New System.Windows.Forms.FontDialog
		Me.SuspendLayout()
		'
		'_txtFIELD_1
		'
		Me._txtFIELD_1.AcceptsReturn = True
		Me._txtFIELD_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtFIELD_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtFIELD_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtFIELD_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtFIELD_1.Location = New System.Drawing.Point(8, 71)
		Me._txtFIELD_1.MaxLength = 11
		Me._txtFIELD_1.Name = "_txtFIELD_1"
		Me._txtFIELD_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtFIELD_1.Size = New System.Drawing.Size(113, 26)
		Me._txtFIELD_1.TabIndex = 1
		'
		'Command4
		'
		Me.Command4.BackColor = System.Drawing.SystemColors.Control
		Me.Command4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command4.Location = New System.Drawing.Point(76, 111)
		Me.Command4.Name = "Command4"
		Me.Command4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command4.Size = New System.Drawing.Size(76, 25)
		Me.Command4.TabIndex = 5
		Me.Command4.TabStop = False
		Me.Command4.Text = "&Cancel"
		Me.Command4.UseVisualStyleBackColor = False
		'
		'Command1
		'
		Me.Command1.BackColor = System.Drawing.SystemColors.Control
		Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.Location = New System.Drawing.Point(8, 111)
		Me.Command1.Name = "Command1"
		Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command1.Size = New System.Drawing.Size(57, 25)
		Me.Command1.TabIndex = 2
		Me.Command1.TabStop = False
		Me.Command1.Text = "&OK"
		Me.Command1.UseVisualStyleBackColor = False
		'
		'_txtFIELD_0
		'
		Me._txtFIELD_0.AcceptsReturn = True
		Me._txtFIELD_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtFIELD_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtFIELD_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtFIELD_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtFIELD_0.Location = New System.Drawing.Point(8, 23)
		Me._txtFIELD_0.MaxLength = 11
		Me._txtFIELD_0.Name = "_txtFIELD_0"
		Me._txtFIELD_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtFIELD_0.Size = New System.Drawing.Size(113, 26)
		Me._txtFIELD_0.TabIndex = 0
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Window
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label4.Location = New System.Drawing.Point(8, 55)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(203, 17)
		Me.Label4.TabIndex = 7
		Me.Label4.Text = "Inductance (henries/meter)"
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Window
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label3.Location = New System.Drawing.Point(8, 5)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(169, 17)
		Me.Label3.TabIndex = 6
		Me.Label3.Text = "Resistivity (ohm-meter)"
		'
		'RESIST
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackColor = System.Drawing.SystemColors.Window
		Me.ClientSize = New System.Drawing.Size(265, 155)
		Me.Controls.Add(Me._txtFIELD_1)
		Me.Controls.Add(Me.Command4)
		Me.Controls.Add(Me.Command1)
		Me.Controls.Add(Me._txtFIELD_0)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Label3)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ForeColor = System.Drawing.SystemColors.WindowText
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(25, 112)
		Me.MaximizeBox = False
		Me.Name = "RESIST"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "LOADING ALL WIRES"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
#End Region 
End Class
