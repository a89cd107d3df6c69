<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TFORM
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
	Public WithEvents _txtFIELD_9 As System.Windows.Forms.TextBox
	Public WithEvents _txtFIELD_8 As System.Windows.Forms.TextBox
	Public WithEvents _txtFIELD_7 As System.Windows.Forms.TextBox
	Public WithEvents _txtFIELD_4 As System.Windows.Forms.TextBox
	Public WithEvents _txtFIELD_3 As System.Windows.Forms.TextBox
	Public WithEvents _txtFIELD_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtFIELD_1 As System.Windows.Forms.TextBox
	Public WithEvents Command4 As System.Windows.Forms.Button
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents _txtFIELD_6 As System.Windows.Forms.TextBox
	Public WithEvents _txtFIELD_5 As System.Windows.Forms.TextBox
	Public WithEvents _txtFIELD_0 As System.Windows.Forms.TextBox
	Public WithEvents _Label1_9 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents _Label1_8 As System.Windows.Forms.Label
	Public WithEvents _Label1_7 As System.Windows.Forms.Label
	Public WithEvents _Label1_6 As System.Windows.Forms.Label
	Public WithEvents _Label1_3 As System.Windows.Forms.Label
	Public WithEvents _Label1_2 As System.Windows.Forms.Label
	Public WithEvents _Label1_1 As System.Windows.Forms.Label
	Public WithEvents _Label2_0 As System.Windows.Forms.Label
	Public WithEvents _Label1_5 As System.Windows.Forms.Label
	Public WithEvents _Label1_4 As System.Windows.Forms.Label
	Public WithEvents _Label1_0 As System.Windows.Forms.Label
	Public WithEvents ShapeContainer1 As Microsoft.VisualBasic.Devices.ServerComputer
	Public WithEvents Label4 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TFORM))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me._txtFIELD_9 = New System.Windows.Forms.TextBox
		Me._txtFIELD_8 = New System.Windows.Forms.TextBox
		Me._txtFIELD_7 = New System.Windows.Forms.TextBox
		Me._txtFIELD_4 = New System.Windows.Forms.TextBox
		Me._txtFIELD_3 = New System.Windows.Forms.TextBox
		Me._txtFIELD_2 = New System.Windows.Forms.TextBox
		Me._txtFIELD_1 = New System.Windows.Forms.TextBox
		Me.Command4 = New System.Windows.Forms.Button
		Me.Command2 = New System.Windows.Forms.Button
		Me._txtFIELD_6 = New System.Windows.Forms.TextBox
		Me._txtFIELD_5 = New System.Windows.Forms.TextBox
		Me._txtFIELD_0 = New System.Windows.Forms.TextBox
		Me._Label1_9 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me._Label1_8 = New System.Windows.Forms.Label
		Me._Label1_7 = New System.Windows.Forms.Label
		Me._Label1_6 = New System.Windows.Forms.Label
		Me._Label1_3 = New System.Windows.Forms.Label
		Me._Label1_2 = New System.Windows.Forms.Label
		Me._Label1_1 = New System.Windows.Forms.Label
		Me._Label2_0 = New System.Windows.Forms.Label
		Me._Label1_5 = New System.Windows.Forms.Label
		Me._Label1_4 = New System.Windows.Forms.Label
		Me._Label1_0 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		'
		'_txtFIELD_9
		'
		Me._txtFIELD_9.AcceptsReturn = True
		Me._txtFIELD_9.BackColor = System.Drawing.SystemColors.Window
		Me._txtFIELD_9.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtFIELD_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtFIELD_9.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtFIELD_9.Location = New System.Drawing.Point(112, 136)
		Me._txtFIELD_9.MaxLength = 11
		Me._txtFIELD_9.Name = "_txtFIELD_9"
		Me._txtFIELD_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtFIELD_9.Size = New System.Drawing.Size(113, 26)
		Me._txtFIELD_9.TabIndex = 4
		'
		'_txtFIELD_8
		'
		Me._txtFIELD_8.AcceptsReturn = True
		Me._txtFIELD_8.BackColor = System.Drawing.SystemColors.Window
		Me._txtFIELD_8.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtFIELD_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtFIELD_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtFIELD_8.Location = New System.Drawing.Point(400, 168)
		Me._txtFIELD_8.MaxLength = 5
		Me._txtFIELD_8.Name = "_txtFIELD_8"
		Me._txtFIELD_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtFIELD_8.Size = New System.Drawing.Size(65, 26)
		Me._txtFIELD_8.TabIndex = 9
		'
		'_txtFIELD_7
		'
		Me._txtFIELD_7.AcceptsReturn = True
		Me._txtFIELD_7.BackColor = System.Drawing.SystemColors.Window
		Me._txtFIELD_7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtFIELD_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtFIELD_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtFIELD_7.Location = New System.Drawing.Point(160, 168)
		Me._txtFIELD_7.MaxLength = 5
		Me._txtFIELD_7.Name = "_txtFIELD_7"
		Me._txtFIELD_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtFIELD_7.Size = New System.Drawing.Size(65, 26)
		Me._txtFIELD_7.TabIndex = 5
		'
		'_txtFIELD_4
		'
		Me._txtFIELD_4.AcceptsReturn = True
		Me._txtFIELD_4.BackColor = System.Drawing.SystemColors.Window
		Me._txtFIELD_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtFIELD_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtFIELD_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtFIELD_4.Location = New System.Drawing.Point(352, 136)
		Me._txtFIELD_4.MaxLength = 11
		Me._txtFIELD_4.Name = "_txtFIELD_4"
		Me._txtFIELD_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtFIELD_4.Size = New System.Drawing.Size(113, 26)
		Me._txtFIELD_4.TabIndex = 8
		'
		'_txtFIELD_3
		'
		Me._txtFIELD_3.AcceptsReturn = True
		Me._txtFIELD_3.BackColor = System.Drawing.SystemColors.Window
		Me._txtFIELD_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtFIELD_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtFIELD_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtFIELD_3.Location = New System.Drawing.Point(352, 104)
		Me._txtFIELD_3.MaxLength = 11
		Me._txtFIELD_3.Name = "_txtFIELD_3"
		Me._txtFIELD_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtFIELD_3.Size = New System.Drawing.Size(113, 26)
		Me._txtFIELD_3.TabIndex = 7
		'
		'_txtFIELD_2
		'
		Me._txtFIELD_2.AcceptsReturn = True
		Me._txtFIELD_2.BackColor = System.Drawing.SystemColors.Window
		Me._txtFIELD_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtFIELD_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtFIELD_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtFIELD_2.Location = New System.Drawing.Point(352, 72)
		Me._txtFIELD_2.MaxLength = 11
		Me._txtFIELD_2.Name = "_txtFIELD_2"
		Me._txtFIELD_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtFIELD_2.Size = New System.Drawing.Size(113, 26)
		Me._txtFIELD_2.TabIndex = 6
		'
		'_txtFIELD_1
		'
		Me._txtFIELD_1.AcceptsReturn = True
		Me._txtFIELD_1.BackColor = System.Drawing.SystemColors.Window
		Me._txtFIELD_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtFIELD_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtFIELD_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtFIELD_1.Location = New System.Drawing.Point(112, 104)
		Me._txtFIELD_1.MaxLength = 11
		Me._txtFIELD_1.Name = "_txtFIELD_1"
		Me._txtFIELD_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtFIELD_1.Size = New System.Drawing.Size(113, 26)
		Me._txtFIELD_1.TabIndex = 3
		'
		'Command4
		'
		Me.Command4.BackColor = System.Drawing.SystemColors.Control
		Me.Command4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command4.Location = New System.Drawing.Point(104, 206)
		Me.Command4.Name = "Command4"
		Me.Command4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command4.Size = New System.Drawing.Size(81, 25)
		Me.Command4.TabIndex = 12
		Me.Command4.TabStop = False
		Me.Command4.Text = "&Cancel"
		Me.Command4.UseVisualStyleBackColor = False
		'
		'Command2
		'
		Me.Command2.BackColor = System.Drawing.SystemColors.Control
		Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.Location = New System.Drawing.Point(8, 206)
		Me.Command2.Name = "Command2"
		Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command2.Size = New System.Drawing.Size(77, 25)
		Me.Command2.TabIndex = 10
		Me.Command2.Text = "&OK"
		Me.Command2.UseVisualStyleBackColor = False
		'
		'_txtFIELD_6
		'
		Me._txtFIELD_6.AcceptsReturn = True
		Me._txtFIELD_6.BackColor = System.Drawing.SystemColors.Window
		Me._txtFIELD_6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtFIELD_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtFIELD_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtFIELD_6.Location = New System.Drawing.Point(120, 16)
		Me._txtFIELD_6.MaxLength = 5
		Me._txtFIELD_6.Name = "_txtFIELD_6"
		Me._txtFIELD_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtFIELD_6.Size = New System.Drawing.Size(65, 26)
		Me._txtFIELD_6.TabIndex = 1
		'
		'_txtFIELD_5
		'
		Me._txtFIELD_5.AcceptsReturn = True
		Me._txtFIELD_5.BackColor = System.Drawing.SystemColors.Window
		Me._txtFIELD_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtFIELD_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtFIELD_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtFIELD_5.Location = New System.Drawing.Point(8, 16)
		Me._txtFIELD_5.MaxLength = 5
		Me._txtFIELD_5.Name = "_txtFIELD_5"
		Me._txtFIELD_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtFIELD_5.Size = New System.Drawing.Size(65, 26)
		Me._txtFIELD_5.TabIndex = 0
		'
		'_txtFIELD_0
		'
		Me._txtFIELD_0.AcceptsReturn = True
		Me._txtFIELD_0.BackColor = System.Drawing.SystemColors.Window
		Me._txtFIELD_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._txtFIELD_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._txtFIELD_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._txtFIELD_0.Location = New System.Drawing.Point(112, 72)
		Me._txtFIELD_0.MaxLength = 11
		Me._txtFIELD_0.Name = "_txtFIELD_0"
		Me._txtFIELD_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._txtFIELD_0.Size = New System.Drawing.Size(113, 26)
		Me._txtFIELD_0.TabIndex = 2
		'
		'_Label1_9
		'
		Me._Label1_9.BackColor = System.Drawing.SystemColors.Window
		Me._Label1_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_9.ForeColor = System.Drawing.SystemColors.WindowText
		Me._Label1_9.Location = New System.Drawing.Point(8, 136)
		Me._Label1_9.Name = "_Label1_9"
		Me._Label1_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_9.Size = New System.Drawing.Size(113, 17)
		Me._Label1_9.TabIndex = 16
		Me._Label1_9.Text = "roll (z-axis)"
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Window
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label3.Location = New System.Drawing.Point(240, 48)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(217, 17)
		Me.Label3.TabIndex = 24
		Me.Label3.Text = "Label3"
		'
		'_Label1_8
		'
		Me._Label1_8.BackColor = System.Drawing.SystemColors.Window
		Me._Label1_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me._Label1_8.Location = New System.Drawing.Point(240, 168)
		Me._Label1_8.Name = "_Label1_8"
		Me._Label1_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_8.Size = New System.Drawing.Size(129, 17)
		Me._Label1_8.TabIndex = 23
		Me._Label1_8.Text = "copies of structures"
		'
		'_Label1_7
		'
		Me._Label1_7.BackColor = System.Drawing.SystemColors.Window
		Me._Label1_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me._Label1_7.Location = New System.Drawing.Point(240, 136)
		Me._Label1_7.Name = "_Label1_7"
		Me._Label1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_7.Size = New System.Drawing.Size(81, 17)
		Me._Label1_7.TabIndex = 17
		Me._Label1_7.Text = "z-direction"
		'
		'_Label1_6
		'
		Me._Label1_6.BackColor = System.Drawing.SystemColors.Window
		Me._Label1_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me._Label1_6.Location = New System.Drawing.Point(240, 104)
		Me._Label1_6.Name = "_Label1_6"
		Me._Label1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_6.Size = New System.Drawing.Size(81, 17)
		Me._Label1_6.TabIndex = 20
		Me._Label1_6.Text = "y-direction"
		'
		'_Label1_3
		'
		Me._Label1_3.BackColor = System.Drawing.SystemColors.Window
		Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._Label1_3.Location = New System.Drawing.Point(240, 72)
		Me._Label1_3.Name = "_Label1_3"
		Me._Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_3.Size = New System.Drawing.Size(81, 17)
		Me._Label1_3.TabIndex = 22
		Me._Label1_3.Text = "x-direction"
		'
		'_Label1_2
		'
		Me._Label1_2.BackColor = System.Drawing.SystemColors.Window
		Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._Label1_2.Location = New System.Drawing.Point(8, 168)
		Me._Label1_2.Name = "_Label1_2"
		Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_2.Size = New System.Drawing.Size(129, 17)
		Me._Label1_2.TabIndex = 21
		Me._Label1_2.Text = "copies of structures"
		'
		'_Label1_1
		'
		Me._Label1_1.BackColor = System.Drawing.SystemColors.Window
		Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._Label1_1.Location = New System.Drawing.Point(8, 105)
		Me._Label1_1.Name = "_Label1_1"
		Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_1.Size = New System.Drawing.Size(113, 17)
		Me._Label1_1.TabIndex = 19
		Me._Label1_1.Text = "yaw (y-axis)"
		'
		'_Label2_0
		'
		Me._Label2_0.BackColor = System.Drawing.SystemColors.Window
		Me._Label2_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label2_0.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label2_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._Label2_0.Location = New System.Drawing.Point(8, 48)
		Me._Label2_0.Name = "_Label2_0"
		Me._Label2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label2_0.Size = New System.Drawing.Size(177, 18)
		Me._Label2_0.TabIndex = 18
		Me._Label2_0.Text = "ROTATION (degrees)"
		'
		'_Label1_5
		'
		Me._Label1_5.BackColor = System.Drawing.SystemColors.Window
		Me._Label1_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me._Label1_5.Location = New System.Drawing.Point(120, 0)
		Me._Label1_5.Name = "_Label1_5"
		Me._Label1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_5.Size = New System.Drawing.Size(65, 17)
		Me._Label1_5.TabIndex = 15
		Me._Label1_5.Text = "Last wire"
		'
		'_Label1_4
		'
		Me._Label1_4.BackColor = System.Drawing.SystemColors.Window
		Me._Label1_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._Label1_4.Location = New System.Drawing.Point(8, 0)
		Me._Label1_4.Name = "_Label1_4"
		Me._Label1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_4.Size = New System.Drawing.Size(77, 17)
		Me._Label1_4.TabIndex = 14
		Me._Label1_4.Text = "First wire"
		'
		'_Label1_0
		'
		Me._Label1_0.BackColor = System.Drawing.SystemColors.Window
		Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._Label1_0.Location = New System.Drawing.Point(8, 72)
		Me._Label1_0.Name = "_Label1_0"
		Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_0.Size = New System.Drawing.Size(105, 17)
		Me._Label1_0.TabIndex = 13
		Me._Label1_0.Text = "pitch (x-axis)"
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Window
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label4.Location = New System.Drawing.Point(9, 139)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(97, 17)
		Me.Label4.TabIndex = 25
		Me.Label4.Text = "roll (z-axis)"
		'
		'TFORM
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 19.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackColor = System.Drawing.SystemColors.Window
		Me.ClientSize = New System.Drawing.Size(487, 245)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me._txtFIELD_9)
		Me.Controls.Add(Me._txtFIELD_8)
		Me.Controls.Add(Me._txtFIELD_7)
		Me.Controls.Add(Me._txtFIELD_4)
		Me.Controls.Add(Me._txtFIELD_3)
		Me.Controls.Add(Me._txtFIELD_2)
		Me.Controls.Add(Me._txtFIELD_1)
		Me.Controls.Add(Me.Command4)
		Me.Controls.Add(Me.Command2)
		Me.Controls.Add(Me._txtFIELD_6)
		Me.Controls.Add(Me._txtFIELD_5)
		Me.Controls.Add(Me._txtFIELD_0)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me._Label1_8)
		Me.Controls.Add(Me._Label1_7)
		Me.Controls.Add(Me._Label1_6)
		Me.Controls.Add(Me._Label1_3)
		Me.Controls.Add(Me._Label1_2)
		Me.Controls.Add(Me._Label1_1)
		Me.Controls.Add(Me._Label2_0)
		Me.Controls.Add(Me._Label1_5)
		Me.Controls.Add(Me._Label1_4)
		Me.Controls.Add(Me._Label1_0)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ForeColor = System.Drawing.SystemColors.WindowText
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(51, 43)
		Me.MaximizeBox = False
		Me.Name = "TFORM"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "TRANSFORMATIONS"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
