<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRUN
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		Me.MdiParent = PARENT_Renamed.FindForm()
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
	Public WithEvents CURRENTS As System.Windows.Forms.CheckBox
	Public WithEvents matrix As System.Windows.Forms.CheckBox
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents ELECTRIC As System.Windows.Forms.CheckBox
	Public WithEvents RADIATION As System.Windows.Forms.CheckBox
	Public WithEvents _Label1_3 As System.Windows.Forms.Label
	Public WithEvents _Label1_2 As System.Windows.Forms.Label
	Public WithEvents _Label1_1 As System.Windows.Forms.Label
	Public WithEvents _Label1_0 As System.Windows.Forms.Label
	Dim Label1() As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CURRENTS = New System.Windows.Forms.CheckBox()
        Me.matrix = New System.Windows.Forms.CheckBox()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.ELECTRIC = New System.Windows.Forms.CheckBox()
        Me.RADIATION = New System.Windows.Forms.CheckBox()
        Me._Label1_3 = New System.Windows.Forms.Label()
        Me._Label1_2 = New System.Windows.Forms.Label()
        Me._Label1_1 = New System.Windows.Forms.Label()
        Me._Label1_0 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'CURRENTS
        '
        Me.CURRENTS.BackColor = System.Drawing.SystemColors.Window
        Me.CURRENTS.Cursor = System.Windows.Forms.Cursors.Default
        Me.CURRENTS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CURRENTS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CURRENTS.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CURRENTS.Location = New System.Drawing.Point(8, 8)
        Me.CURRENTS.Name = "CURRENTS"
        Me.CURRENTS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CURRENTS.Size = New System.Drawing.Size(129, 17)
        Me.CURRENTS.TabIndex = 2
        Me.CURRENTS.Text = "C&urrents"
        Me.CURRENTS.UseVisualStyleBackColor = False
        '
        'matrix
        '
        Me.matrix.BackColor = System.Drawing.SystemColors.Window
        Me.matrix.Cursor = System.Windows.Forms.Cursors.Default
        Me.matrix.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.matrix.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.matrix.ForeColor = System.Drawing.SystemColors.WindowText
        Me.matrix.Location = New System.Drawing.Point(149, 12)
        Me.matrix.Name = "matrix"
        Me.matrix.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.matrix.Size = New System.Drawing.Size(165, 17)
        Me.matrix.TabIndex = 3
        Me.matrix.Text = "Solution matrix files"
        Me.matrix.UseVisualStyleBackColor = False
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.SystemColors.Control
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Command2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(104, 95)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(81, 25)
        Me.Command2.TabIndex = 1
        Me.Command2.TabStop = False
        Me.Command2.Text = "&Cancel"
        Me.Command2.UseVisualStyleBackColor = False
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Command1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(8, 95)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(81, 25)
        Me.Command1.TabIndex = 7
        Me.Command1.Text = "&OK"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'ELECTRIC
        '
        Me.ELECTRIC.BackColor = System.Drawing.SystemColors.Window
        Me.ELECTRIC.Cursor = System.Windows.Forms.Cursors.Default
        Me.ELECTRIC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ELECTRIC.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ELECTRIC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ELECTRIC.Location = New System.Drawing.Point(149, 32)
        Me.ELECTRIC.Name = "ELECTRIC"
        Me.ELECTRIC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ELECTRIC.Size = New System.Drawing.Size(153, 17)
        Me.ELECTRIC.TabIndex = 4
        Me.ELECTRIC.Text = "&Near field"
        Me.ELECTRIC.UseVisualStyleBackColor = False
        '
        'RADIATION
        '
        Me.RADIATION.BackColor = System.Drawing.SystemColors.Window
        Me.RADIATION.Cursor = System.Windows.Forms.Cursors.Default
        Me.RADIATION.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RADIATION.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RADIATION.ForeColor = System.Drawing.SystemColors.WindowText
        Me.RADIATION.Location = New System.Drawing.Point(149, 56)
        Me.RADIATION.Name = "RADIATION"
        Me.RADIATION.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RADIATION.Size = New System.Drawing.Size(153, 17)
        Me.RADIATION.TabIndex = 6
        Me.RADIATION.Text = "&Radiation pattern"
        Me.RADIATION.UseVisualStyleBackColor = False
        '
        '_Label1_3
        '
        Me._Label1_3.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_3.Location = New System.Drawing.Point(24, 70)
        Me._Label1_3.Name = "_Label1_3"
        Me._Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_3.Size = New System.Drawing.Size(96, 17)
        Me._Label1_3.TabIndex = 7
        Me._Label1_3.Text = "input power"
        '
        '_Label1_2
        '
        Me._Label1_2.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_2.Location = New System.Drawing.Point(24, 54)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_2.Size = New System.Drawing.Size(96, 18)
        Me._Label1_2.TabIndex = 8
        Me._Label1_2.Text = "impedance"
        '
        '_Label1_1
        '
        Me._Label1_1.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_1.Location = New System.Drawing.Point(24, 40)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(81, 17)
        Me._Label1_1.TabIndex = 11
        Me._Label1_1.Text = "coupling"
        '
        '_Label1_0
        '
        Me._Label1_0.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_0.Location = New System.Drawing.Point(24, 23)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(81, 17)
        Me._Label1_0.TabIndex = 10
        Me._Label1_0.Text = "admittance"
        '
        'frmRUN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(323, 134)
        Me.ControlBox = False
        Me.Controls.Add(Me.CURRENTS)
        Me.Controls.Add(Me.matrix)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.ELECTRIC)
        Me.Controls.Add(Me.RADIATION)
        Me.Controls.Add(Me._Label1_3)
        Me.Controls.Add(Me._Label1_2)
        Me.Controls.Add(Me._Label1_1)
        Me.Controls.Add(Me._Label1_0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(122, 110)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRUN"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "RUN"
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
