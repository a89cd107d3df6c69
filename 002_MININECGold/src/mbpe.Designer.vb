<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class mbpe
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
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
	Public WithEvents _Option1_2 As System.Windows.Forms.RadioButton
	Public WithEvents _TXTfield_2 As System.Windows.Forms.TextBox
	Public WithEvents _TXTfield_1 As System.Windows.Forms.TextBox
	Public WithEvents Command5 As System.Windows.Forms.Button
	Public WithEvents _Option1_0 As System.Windows.Forms.RadioButton
	Public WithEvents _Option1_1 As System.Windows.Forms.RadioButton
	Public WithEvents _TXTfield_0 As System.Windows.Forms.TextBox
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents _label1_18 As System.Windows.Forms.Label
	Public WithEvents _label1_17 As System.Windows.Forms.Label
	Public WithEvents _label1_16 As System.Windows.Forms.Label
	Public WithEvents _label1_15 As System.Windows.Forms.Label
	Public WithEvents _label1_14 As System.Windows.Forms.Label
	Public WithEvents _label1_13 As System.Windows.Forms.Label
	Public WithEvents _label1_9 As System.Windows.Forms.Label
	Public WithEvents _label1_6 As System.Windows.Forms.Label
	Public WithEvents _label1_7 As System.Windows.Forms.Label
	Public WithEvents _label1_8 As System.Windows.Forms.Label
	Public WithEvents _label1_10 As System.Windows.Forms.Label
	Public WithEvents _label1_11 As System.Windows.Forms.Label
	Public WithEvents _label1_12 As System.Windows.Forms.Label
	Public WithEvents _label1_5 As System.Windows.Forms.Label
	Public WithEvents _label1_4 As System.Windows.Forms.Label
	Public WithEvents _label1_3 As System.Windows.Forms.Label
	Public WithEvents _label1_2 As System.Windows.Forms.Label
	Public WithEvents _label1_1 As System.Windows.Forms.Label
	Public WithEvents _label1_0 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mbpe))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._Option1_2 = New System.Windows.Forms.RadioButton()
        Me._TXTfield_2 = New System.Windows.Forms.TextBox()
        Me._TXTfield_1 = New System.Windows.Forms.TextBox()
        Me.Command5 = New System.Windows.Forms.Button()
        Me._Option1_0 = New System.Windows.Forms.RadioButton()
        Me._Option1_1 = New System.Windows.Forms.RadioButton()
        Me._TXTfield_0 = New System.Windows.Forms.TextBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me._label1_18 = New System.Windows.Forms.Label()
        Me._label1_17 = New System.Windows.Forms.Label()
        Me._label1_16 = New System.Windows.Forms.Label()
        Me._label1_15 = New System.Windows.Forms.Label()
        Me._label1_14 = New System.Windows.Forms.Label()
        Me._label1_13 = New System.Windows.Forms.Label()
        Me._label1_9 = New System.Windows.Forms.Label()
        Me._label1_6 = New System.Windows.Forms.Label()
        Me._label1_7 = New System.Windows.Forms.Label()
        Me._label1_8 = New System.Windows.Forms.Label()
        Me._label1_10 = New System.Windows.Forms.Label()
        Me._label1_11 = New System.Windows.Forms.Label()
        Me._label1_12 = New System.Windows.Forms.Label()
        Me._label1_5 = New System.Windows.Forms.Label()
        Me._label1_4 = New System.Windows.Forms.Label()
        Me._label1_3 = New System.Windows.Forms.Label()
        Me._label1_2 = New System.Windows.Forms.Label()
        Me._label1_1 = New System.Windows.Forms.Label()
        Me._label1_0 = New System.Windows.Forms.Label()
        Me.Command4 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        '_Option1_2
        '
        Me._Option1_2.BackColor = System.Drawing.SystemColors.Window
        Me._Option1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option1_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Option1_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Option1_2.Location = New System.Drawing.Point(215, 278)
        Me._Option1_2.Name = "_Option1_2"
        Me._Option1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option1_2.Size = New System.Drawing.Size(113, 17)
        Me._Option1_2.TabIndex = 43
        Me._Option1_2.Text = "VSWR"
        Me._Option1_2.UseVisualStyleBackColor = False
        '
        '_TXTfield_2
        '
        Me._TXTfield_2.AcceptsReturn = True
        Me._TXTfield_2.BackColor = System.Drawing.SystemColors.Window
        Me._TXTfield_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TXTfield_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._TXTfield_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TXTfield_2.Location = New System.Drawing.Point(251, 216)
        Me._TXTfield_2.MaxLength = 12
        Me._TXTfield_2.Name = "_TXTfield_2"
        Me._TXTfield_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TXTfield_2.Size = New System.Drawing.Size(113, 26)
        Me._TXTfield_2.TabIndex = 3
        '
        '_TXTfield_1
        '
        Me._TXTfield_1.AcceptsReturn = True
        Me._TXTfield_1.BackColor = System.Drawing.SystemColors.Window
        Me._TXTfield_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TXTfield_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._TXTfield_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TXTfield_1.Location = New System.Drawing.Point(251, 181)
        Me._TXTfield_1.MaxLength = 12
        Me._TXTfield_1.Name = "_TXTfield_1"
        Me._TXTfield_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TXTfield_1.Size = New System.Drawing.Size(113, 26)
        Me._TXTfield_1.TabIndex = 2
        '
        'Command5
        '
        Me.Command5.BackColor = System.Drawing.SystemColors.Control
        Me.Command5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command5.Location = New System.Drawing.Point(174, 380)
        Me.Command5.Name = "Command5"
        Me.Command5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command5.Size = New System.Drawing.Size(81, 25)
        Me.Command5.TabIndex = 4
        Me.Command5.Text = "Plot"
        Me.Command5.UseVisualStyleBackColor = False
        '
        '_Option1_0
        '
        Me._Option1_0.BackColor = System.Drawing.SystemColors.Window
        Me._Option1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option1_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Option1_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Option1_0.Location = New System.Drawing.Point(8, 278)
        Me._Option1_0.Name = "_Option1_0"
        Me._Option1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option1_0.Size = New System.Drawing.Size(97, 17)
        Me._Option1_0.TabIndex = 10
        Me._Option1_0.Text = "Resistance"
        Me._Option1_0.UseVisualStyleBackColor = False
        '
        '_Option1_1
        '
        Me._Option1_1.BackColor = System.Drawing.SystemColors.Window
        Me._Option1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option1_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Option1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Option1_1.Location = New System.Drawing.Point(111, 278)
        Me._Option1_1.Name = "_Option1_1"
        Me._Option1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option1_1.Size = New System.Drawing.Size(113, 17)
        Me._Option1_1.TabIndex = 19
        Me._Option1_1.Text = "Reactance"
        Me._Option1_1.UseVisualStyleBackColor = False
        '
        '_TXTfield_0
        '
        Me._TXTfield_0.AcceptsReturn = True
        Me._TXTfield_0.BackColor = System.Drawing.SystemColors.Window
        Me._TXTfield_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TXTfield_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._TXTfield_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TXTfield_0.Location = New System.Drawing.Point(251, 152)
        Me._TXTfield_0.MaxLength = 5
        Me._TXTfield_0.Name = "_TXTfield_0"
        Me._TXTfield_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TXTfield_0.Size = New System.Drawing.Size(65, 26)
        Me._TXTfield_0.TabIndex = 1
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(8, 380)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(74, 25)
        Me.Command1.TabIndex = 1
        Me.Command1.Text = "MBPE"
        Me.Command1.UseVisualStyleBackColor = False
        '
        '_label1_18
        '
        Me._label1_18.BackColor = System.Drawing.SystemColors.Window
        Me._label1_18.Cursor = System.Windows.Forms.Cursors.Default
        Me._label1_18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._label1_18.ForeColor = System.Drawing.SystemColors.WindowText
        Me._label1_18.Location = New System.Drawing.Point(8, 216)
        Me._label1_18.Name = "_label1_18"
        Me._label1_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._label1_18.Size = New System.Drawing.Size(233, 17)
        Me._label1_18.TabIndex = 41
        Me._label1_18.Text = "Bandwidth definition (VSWR) ="
        '
        '_label1_17
        '
        Me._label1_17.BackColor = System.Drawing.SystemColors.Window
        Me._label1_17.Cursor = System.Windows.Forms.Cursors.Default
        Me._label1_17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._label1_17.ForeColor = System.Drawing.SystemColors.WindowText
        Me._label1_17.Location = New System.Drawing.Point(8, 184)
        Me._label1_17.Name = "_label1_17"
        Me._label1_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._label1_17.Size = New System.Drawing.Size(217, 17)
        Me._label1_17.TabIndex = 40
        Me._label1_17.Text = "Characteristic impedance = "
        '
        '_label1_16
        '
        Me._label1_16.BackColor = System.Drawing.SystemColors.Window
        Me._label1_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._label1_16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._label1_16.ForeColor = System.Drawing.SystemColors.WindowText
        Me._label1_16.Location = New System.Drawing.Point(8, 8)
        Me._label1_16.Name = "_label1_16"
        Me._label1_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._label1_16.Size = New System.Drawing.Size(266, 17)
        Me._label1_16.TabIndex = 39
        Me._label1_16.Text = "Data set name with file extension "".zz"":"
        '
        '_label1_15
        '
        Me._label1_15.BackColor = System.Drawing.SystemColors.Window
        Me._label1_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._label1_15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._label1_15.ForeColor = System.Drawing.SystemColors.WindowText
        Me._label1_15.Location = New System.Drawing.Point(251, 98)
        Me._label1_15.Name = "_label1_15"
        Me._label1_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._label1_15.Size = New System.Drawing.Size(65, 17)
        Me._label1_15.TabIndex = 38
        Me._label1_15.Text = "Highest value"
        '
        '_label1_14
        '
        Me._label1_14.BackColor = System.Drawing.SystemColors.Window
        Me._label1_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._label1_14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._label1_14.ForeColor = System.Drawing.SystemColors.WindowText
        Me._label1_14.Location = New System.Drawing.Point(251, 76)
        Me._label1_14.Name = "_label1_14"
        Me._label1_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._label1_14.Size = New System.Drawing.Size(65, 17)
        Me._label1_14.TabIndex = 37
        Me._label1_14.Text = "Highest value"
        '
        '_label1_13
        '
        Me._label1_13.BackColor = System.Drawing.SystemColors.Window
        Me._label1_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._label1_13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._label1_13.ForeColor = System.Drawing.SystemColors.WindowText
        Me._label1_13.Location = New System.Drawing.Point(251, 120)
        Me._label1_13.Name = "_label1_13"
        Me._label1_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._label1_13.Size = New System.Drawing.Size(65, 17)
        Me._label1_13.TabIndex = 36
        Me._label1_13.Text = "Highest value"
        '
        '_label1_9
        '
        Me._label1_9.BackColor = System.Drawing.SystemColors.Window
        Me._label1_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._label1_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._label1_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._label1_9.Location = New System.Drawing.Point(23, 325)
        Me._label1_9.Name = "_label1_9"
        Me._label1_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._label1_9.Size = New System.Drawing.Size(49, 17)
        Me._label1_9.TabIndex = 35
        '
        '_label1_6
        '
        Me._label1_6.BackColor = System.Drawing.SystemColors.Window
        Me._label1_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._label1_6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._label1_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._label1_6.Location = New System.Drawing.Point(8, 255)
        Me._label1_6.Name = "_label1_6"
        Me._label1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._label1_6.Size = New System.Drawing.Size(185, 17)
        Me._label1_6.TabIndex = 29
        Me._label1_6.Text = "PLOT OPTIONS"
        '
        '_label1_7
        '
        Me._label1_7.BackColor = System.Drawing.SystemColors.Window
        Me._label1_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._label1_7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._label1_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._label1_7.Location = New System.Drawing.Point(163, 324)
        Me._label1_7.Name = "_label1_7"
        Me._label1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._label1_7.Size = New System.Drawing.Size(73, 17)
        Me._label1_7.TabIndex = 26
        Me._label1_7.Text = "Minimum"
        Me._label1_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_label1_8
        '
        Me._label1_8.BackColor = System.Drawing.SystemColors.Window
        Me._label1_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._label1_8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._label1_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._label1_8.Location = New System.Drawing.Point(163, 348)
        Me._label1_8.Name = "_label1_8"
        Me._label1_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._label1_8.Size = New System.Drawing.Size(81, 17)
        Me._label1_8.TabIndex = 25
        Me._label1_8.Text = "Maximum"
        Me._label1_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_label1_10
        '
        Me._label1_10.BackColor = System.Drawing.SystemColors.Window
        Me._label1_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._label1_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._label1_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me._label1_10.Location = New System.Drawing.Point(23, 348)
        Me._label1_10.Name = "_label1_10"
        Me._label1_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._label1_10.Size = New System.Drawing.Size(49, 17)
        Me._label1_10.TabIndex = 24
        '
        '_label1_11
        '
        Me._label1_11.BackColor = System.Drawing.SystemColors.Window
        Me._label1_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._label1_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._label1_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me._label1_11.Location = New System.Drawing.Point(272, 324)
        Me._label1_11.Name = "_label1_11"
        Me._label1_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._label1_11.Size = New System.Drawing.Size(105, 17)
        Me._label1_11.TabIndex = 23
        '
        '_label1_12
        '
        Me._label1_12.BackColor = System.Drawing.SystemColors.Window
        Me._label1_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._label1_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._label1_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me._label1_12.Location = New System.Drawing.Point(272, 348)
        Me._label1_12.Name = "_label1_12"
        Me._label1_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._label1_12.Size = New System.Drawing.Size(105, 17)
        Me._label1_12.TabIndex = 22
        '
        '_label1_5
        '
        Me._label1_5.BackColor = System.Drawing.SystemColors.Window
        Me._label1_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._label1_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._label1_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._label1_5.Location = New System.Drawing.Point(12, 308)
        Me._label1_5.Name = "_label1_5"
        Me._label1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._label1_5.Size = New System.Drawing.Size(145, 17)
        Me._label1_5.TabIndex = 21
        Me._label1_5.Text = "Frequency"
        '
        '_label1_4
        '
        Me._label1_4.BackColor = System.Drawing.SystemColors.Window
        Me._label1_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._label1_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._label1_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._label1_4.Location = New System.Drawing.Point(272, 308)
        Me._label1_4.Name = "_label1_4"
        Me._label1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._label1_4.Size = New System.Drawing.Size(137, 17)
        Me._label1_4.TabIndex = 20
        '
        '_label1_3
        '
        Me._label1_3.BackColor = System.Drawing.SystemColors.Window
        Me._label1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._label1_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._label1_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._label1_3.Location = New System.Drawing.Point(8, 152)
        Me._label1_3.Name = "_label1_3"
        Me._label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._label1_3.Size = New System.Drawing.Size(217, 17)
        Me._label1_3.TabIndex = 18
        Me._label1_3.Text = "Number of interpolation points = "
        '
        '_label1_2
        '
        Me._label1_2.BackColor = System.Drawing.SystemColors.Window
        Me._label1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._label1_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._label1_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._label1_2.Location = New System.Drawing.Point(8, 120)
        Me._label1_2.Name = "_label1_2"
        Me._label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._label1_2.Size = New System.Drawing.Size(209, 17)
        Me._label1_2.TabIndex = 17
        Me._label1_2.Text = "Number of sampling points"
        '
        '_label1_1
        '
        Me._label1_1.BackColor = System.Drawing.SystemColors.Window
        Me._label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._label1_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._label1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._label1_1.Location = New System.Drawing.Point(8, 98)
        Me._label1_1.Name = "_label1_1"
        Me._label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._label1_1.Size = New System.Drawing.Size(249, 17)
        Me._label1_1.TabIndex = 16
        Me._label1_1.Text = "Number of denominator coefficients = "
        '
        '_label1_0
        '
        Me._label1_0.BackColor = System.Drawing.SystemColors.Window
        Me._label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._label1_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._label1_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._label1_0.Location = New System.Drawing.Point(8, 76)
        Me._label1_0.Name = "_label1_0"
        Me._label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._label1_0.Size = New System.Drawing.Size(233, 17)
        Me._label1_0.TabIndex = 15
        Me._label1_0.Text = "Number of numerator coefficients = "
        '
        'Command4
        '
        Me.Command4.BackColor = System.Drawing.SystemColors.Control
        Me.Command4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command4.Location = New System.Drawing.Point(262, 380)
        Me.Command4.Name = "Command4"
        Me.Command4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command4.Size = New System.Drawing.Size(91, 25)
        Me.Command4.TabIndex = 5
        Me.Command4.Text = "Cancel"
        Me.Command4.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Window
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(14, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(401, 42)
        Me.Label2.TabIndex = 48
        Me.Label2.Text = "Label2"
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.SystemColors.Control
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(89, 380)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(74, 25)
        Me.Command2.TabIndex = 3
        Me.Command2.Text = "Text"
        Me.Command2.UseVisualStyleBackColor = False
        '
        'mbpe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(438, 472)
        Me.ControlBox = False
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Command4)
        Me.Controls.Add(Me._Option1_2)
        Me.Controls.Add(Me._TXTfield_2)
        Me.Controls.Add(Me._TXTfield_1)
        Me.Controls.Add(Me.Command5)
        Me.Controls.Add(Me._Option1_0)
        Me.Controls.Add(Me._Option1_1)
        Me.Controls.Add(Me._TXTfield_0)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me._label1_18)
        Me.Controls.Add(Me._label1_17)
        Me.Controls.Add(Me._label1_16)
        Me.Controls.Add(Me._label1_15)
        Me.Controls.Add(Me._label1_14)
        Me.Controls.Add(Me._label1_13)
        Me.Controls.Add(Me._label1_9)
        Me.Controls.Add(Me._label1_6)
        Me.Controls.Add(Me._label1_7)
        Me.Controls.Add(Me._label1_8)
        Me.Controls.Add(Me._label1_10)
        Me.Controls.Add(Me._label1_11)
        Me.Controls.Add(Me._label1_12)
        Me.Controls.Add(Me._label1_5)
        Me.Controls.Add(Me._label1_4)
        Me.Controls.Add(Me._label1_3)
        Me.Controls.Add(Me._label1_2)
        Me.Controls.Add(Me._label1_1)
        Me.Controls.Add(Me._label1_0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(84, 114)
        Me.MaximizeBox = False
        Me.Name = "mbpe"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "IMPEDANCE INTERPOLATION"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
	Public WithEvents Command4 As System.Windows.Forms.Button
    Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Command2 As System.Windows.Forms.Button
#End Region 
End Class
