<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NEARFIELD
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		Me.MdiParent = PARENT_Renamed.FindForm
		PARENT_Renamed.FindForm.Show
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
	Public WithEvents Command4 As System.Windows.Forms.Button
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents _txtFIELD_7 As System.Windows.Forms.TextBox
	Public WithEvents _txtFIELD_6 As System.Windows.Forms.TextBox
	Public WithEvents _txtFIELD_8 As System.Windows.Forms.TextBox
	Public WithEvents _txtFIELD_5 As System.Windows.Forms.TextBox
	Public WithEvents _txtFIELD_3 As System.Windows.Forms.TextBox
	Public WithEvents _txtFIELD_4 As System.Windows.Forms.TextBox
	Public WithEvents _txtFIELD_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtFIELD_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtFIELD_0 As System.Windows.Forms.TextBox
    Public WithEvents _LABEL_15 As System.Windows.Forms.Label
    Public WithEvents _LABEL_14 As System.Windows.Forms.Label
    Public WithEvents _LABEL_12 As System.Windows.Forms.Label
    Public WithEvents _LABEL_13 As System.Windows.Forms.Label
    Public WithEvents _LABEL_5 As System.Windows.Forms.Label
    Public WithEvents _LABEL_8 As System.Windows.Forms.Label
    Public WithEvents _LABEL_11 As System.Windows.Forms.Label
    Public WithEvents _LABEL_2 As System.Windows.Forms.Label
    Public WithEvents _LABEL_1 As System.Windows.Forms.Label
    Public WithEvents _LABEL_10 As System.Windows.Forms.Label
    Public WithEvents _LABEL_7 As System.Windows.Forms.Label
    Public WithEvents _LABEL_4 As System.Windows.Forms.Label
    Public WithEvents _LABEL_0 As System.Windows.Forms.Label
    Public WithEvents _LABEL_9 As System.Windows.Forms.Label
    Public WithEvents _LABEL_6 As System.Windows.Forms.Label
    Public WithEvents _LABEL_3 As System.Windows.Forms.Label
    '**NOTE: The following procedure is required by the Windows Form Designer
    '**It can be modified using the Windows Form Designer.
    '**Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NEARFIELD))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me._txtFIELD_9 = New System.Windows.Forms.TextBox
        Me.Command4 = New System.Windows.Forms.Button
        Me.Command1 = New System.Windows.Forms.Button
        Me._txtFIELD_7 = New System.Windows.Forms.TextBox
        Me._txtFIELD_6 = New System.Windows.Forms.TextBox
        Me._txtFIELD_8 = New System.Windows.Forms.TextBox
        Me._txtFIELD_5 = New System.Windows.Forms.TextBox
        Me._txtFIELD_3 = New System.Windows.Forms.TextBox
        Me._txtFIELD_4 = New System.Windows.Forms.TextBox
        Me._txtFIELD_2 = New System.Windows.Forms.TextBox
        Me._txtFIELD_1 = New System.Windows.Forms.TextBox
        Me._txtFIELD_0 = New System.Windows.Forms.TextBox
        Me._LABEL_15 = New System.Windows.Forms.Label
        Me._LABEL_14 = New System.Windows.Forms.Label
        Me._LABEL_12 = New System.Windows.Forms.Label
        Me._LABEL_13 = New System.Windows.Forms.Label
        Me._LABEL_5 = New System.Windows.Forms.Label
        Me._LABEL_8 = New System.Windows.Forms.Label
        Me._LABEL_11 = New System.Windows.Forms.Label
        Me._LABEL_2 = New System.Windows.Forms.Label
        Me._LABEL_1 = New System.Windows.Forms.Label
        Me._LABEL_10 = New System.Windows.Forms.Label
        Me._LABEL_7 = New System.Windows.Forms.Label
        Me._LABEL_4 = New System.Windows.Forms.Label
        Me._LABEL_0 = New System.Windows.Forms.Label
        Me._LABEL_9 = New System.Windows.Forms.Label
        Me._LABEL_6 = New System.Windows.Forms.Label
        Me._LABEL_3 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        '_txtFIELD_9
        '
        Me._txtFIELD_9.AcceptsReturn = True
        Me._txtFIELD_9.BackColor = System.Drawing.SystemColors.Window
        Me._txtFIELD_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFIELD_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFIELD_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtFIELD_9.Location = New System.Drawing.Point(211, 254)
        Me._txtFIELD_9.MaxLength = 11
        Me._txtFIELD_9.Name = "_txtFIELD_9"
        Me._txtFIELD_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFIELD_9.Size = New System.Drawing.Size(113, 26)
        Me._txtFIELD_9.TabIndex = 11
        '
        'Command4
        '
        Me.Command4.BackColor = System.Drawing.SystemColors.Control
        Me.Command4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Command4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command4.Location = New System.Drawing.Point(95, 289)
        Me.Command4.Name = "Command4"
        Me.Command4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command4.Size = New System.Drawing.Size(81, 25)
        Me.Command4.TabIndex = 16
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
        Me.Command1.Location = New System.Drawing.Point(8, 289)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(81, 25)
        Me.Command1.TabIndex = 11
        Me.Command1.Text = "&OK"
        Me.Command1.UseVisualStyleBackColor = False
        '
        '_txtFIELD_7
        '
        Me._txtFIELD_7.AcceptsReturn = True
        Me._txtFIELD_7.BackColor = System.Drawing.SystemColors.Window
        Me._txtFIELD_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFIELD_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFIELD_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtFIELD_7.Location = New System.Drawing.Point(273, 159)
        Me._txtFIELD_7.MaxLength = 11
        Me._txtFIELD_7.Name = "_txtFIELD_7"
        Me._txtFIELD_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFIELD_7.Size = New System.Drawing.Size(113, 26)
        Me._txtFIELD_7.TabIndex = 7
        '
        '_txtFIELD_6
        '
        Me._txtFIELD_6.AcceptsReturn = True
        Me._txtFIELD_6.BackColor = System.Drawing.SystemColors.Window
        Me._txtFIELD_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFIELD_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFIELD_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtFIELD_6.Location = New System.Drawing.Point(273, 110)
        Me._txtFIELD_6.MaxLength = 11
        Me._txtFIELD_6.Name = "_txtFIELD_6"
        Me._txtFIELD_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFIELD_6.Size = New System.Drawing.Size(113, 26)
        Me._txtFIELD_6.TabIndex = 4
        '
        '_txtFIELD_8
        '
        Me._txtFIELD_8.AcceptsReturn = True
        Me._txtFIELD_8.BackColor = System.Drawing.SystemColors.Window
        Me._txtFIELD_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFIELD_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFIELD_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtFIELD_8.Location = New System.Drawing.Point(273, 212)
        Me._txtFIELD_8.MaxLength = 5
        Me._txtFIELD_8.Name = "_txtFIELD_8"
        Me._txtFIELD_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFIELD_8.Size = New System.Drawing.Size(65, 26)
        Me._txtFIELD_8.TabIndex = 10
        '
        '_txtFIELD_5
        '
        Me._txtFIELD_5.AcceptsReturn = True
        Me._txtFIELD_5.BackColor = System.Drawing.SystemColors.Window
        Me._txtFIELD_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFIELD_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFIELD_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtFIELD_5.Location = New System.Drawing.Point(133, 212)
        Me._txtFIELD_5.MaxLength = 5
        Me._txtFIELD_5.Name = "_txtFIELD_5"
        Me._txtFIELD_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFIELD_5.Size = New System.Drawing.Size(65, 26)
        Me._txtFIELD_5.TabIndex = 9
        '
        '_txtFIELD_3
        '
        Me._txtFIELD_3.AcceptsReturn = True
        Me._txtFIELD_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtFIELD_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFIELD_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFIELD_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtFIELD_3.Location = New System.Drawing.Point(133, 110)
        Me._txtFIELD_3.MaxLength = 11
        Me._txtFIELD_3.Name = "_txtFIELD_3"
        Me._txtFIELD_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFIELD_3.Size = New System.Drawing.Size(113, 26)
        Me._txtFIELD_3.TabIndex = 3
        '
        '_txtFIELD_4
        '
        Me._txtFIELD_4.AcceptsReturn = True
        Me._txtFIELD_4.BackColor = System.Drawing.SystemColors.Window
        Me._txtFIELD_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFIELD_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFIELD_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtFIELD_4.Location = New System.Drawing.Point(133, 159)
        Me._txtFIELD_4.MaxLength = 11
        Me._txtFIELD_4.Name = "_txtFIELD_4"
        Me._txtFIELD_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFIELD_4.Size = New System.Drawing.Size(113, 26)
        Me._txtFIELD_4.TabIndex = 6
        '
        '_txtFIELD_2
        '
        Me._txtFIELD_2.AcceptsReturn = True
        Me._txtFIELD_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtFIELD_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFIELD_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFIELD_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtFIELD_2.Location = New System.Drawing.Point(8, 212)
        Me._txtFIELD_2.MaxLength = 5
        Me._txtFIELD_2.Name = "_txtFIELD_2"
        Me._txtFIELD_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFIELD_2.Size = New System.Drawing.Size(65, 26)
        Me._txtFIELD_2.TabIndex = 8
        '
        '_txtFIELD_1
        '
        Me._txtFIELD_1.AcceptsReturn = True
        Me._txtFIELD_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtFIELD_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFIELD_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFIELD_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtFIELD_1.Location = New System.Drawing.Point(8, 159)
        Me._txtFIELD_1.MaxLength = 11
        Me._txtFIELD_1.Name = "_txtFIELD_1"
        Me._txtFIELD_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFIELD_1.Size = New System.Drawing.Size(113, 26)
        Me._txtFIELD_1.TabIndex = 5
        '
        '_txtFIELD_0
        '
        Me._txtFIELD_0.AcceptsReturn = True
        Me._txtFIELD_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtFIELD_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFIELD_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFIELD_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtFIELD_0.Location = New System.Drawing.Point(8, 110)
        Me._txtFIELD_0.MaxLength = 11
        Me._txtFIELD_0.Name = "_txtFIELD_0"
        Me._txtFIELD_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFIELD_0.Size = New System.Drawing.Size(113, 26)
        Me._txtFIELD_0.TabIndex = 2
        '
        '_LABEL_15
        '
        Me._LABEL_15.BackColor = System.Drawing.SystemColors.Window
        Me._LABEL_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._LABEL_15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LABEL_15.ForeColor = System.Drawing.SystemColors.WindowText
        Me._LABEL_15.Location = New System.Drawing.Point(8, 254)
        Me._LABEL_15.Name = "_LABEL_15"
        Me._LABEL_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LABEL_15.Size = New System.Drawing.Size(205, 17)
        Me._LABEL_15.TabIndex = 32
        Me._LABEL_15.Text = "Virtual dipole length (meters)"
        '
        '_LABEL_14
        '
        Me._LABEL_14.BackColor = System.Drawing.SystemColors.Window
        Me._LABEL_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._LABEL_14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LABEL_14.ForeColor = System.Drawing.SystemColors.WindowText
        Me._LABEL_14.Location = New System.Drawing.Point(8, 27)
        Me._LABEL_14.Name = "_LABEL_14"
        Me._LABEL_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LABEL_14.Size = New System.Drawing.Size(190, 17)
        Me._LABEL_14.TabIndex = 31
        Me._LABEL_14.Text = "Dimension is"
        '
        '_LABEL_12
        '
        Me._LABEL_12.BackColor = System.Drawing.SystemColors.Window
        Me._LABEL_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._LABEL_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LABEL_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me._LABEL_12.Location = New System.Drawing.Point(8, 7)
        Me._LABEL_12.Name = "_LABEL_12"
        Me._LABEL_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LABEL_12.Size = New System.Drawing.Size(205, 18)
        Me._LABEL_12.TabIndex = 30
        Me._LABEL_12.Text = "Coordinates are Cartesian."
        '
        '_LABEL_13
        '
        Me._LABEL_13.BackColor = System.Drawing.SystemColors.Window
        Me._LABEL_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._LABEL_13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LABEL_13.ForeColor = System.Drawing.SystemColors.WindowText
        Me._LABEL_13.Location = New System.Drawing.Point(8, 51)
        Me._LABEL_13.Name = "_LABEL_13"
        Me._LABEL_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LABEL_13.Size = New System.Drawing.Size(227, 22)
        Me._LABEL_13.TabIndex = 29
        Me._LABEL_13.Text = "Increment type is addiative."
        '
        '_LABEL_5
        '
        Me._LABEL_5.BackColor = System.Drawing.SystemColors.Window
        Me._LABEL_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._LABEL_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LABEL_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._LABEL_5.Location = New System.Drawing.Point(273, 91)
        Me._LABEL_5.Name = "_LABEL_5"
        Me._LABEL_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LABEL_5.Size = New System.Drawing.Size(105, 25)
        Me._LABEL_5.TabIndex = 20
        Me._LABEL_5.Text = "Initial value"
        '
        '_LABEL_8
        '
        Me._LABEL_8.BackColor = System.Drawing.SystemColors.Window
        Me._LABEL_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._LABEL_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LABEL_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._LABEL_8.Location = New System.Drawing.Point(273, 139)
        Me._LABEL_8.Name = "_LABEL_8"
        Me._LABEL_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LABEL_8.Size = New System.Drawing.Size(89, 17)
        Me._LABEL_8.TabIndex = 28
        Me._LABEL_8.Text = "Increment"
        '
        '_LABEL_11
        '
        Me._LABEL_11.BackColor = System.Drawing.SystemColors.Window
        Me._LABEL_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._LABEL_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LABEL_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me._LABEL_11.Location = New System.Drawing.Point(273, 191)
        Me._LABEL_11.Name = "_LABEL_11"
        Me._LABEL_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LABEL_11.Size = New System.Drawing.Size(123, 17)
        Me._LABEL_11.TabIndex = 27
        Me._LABEL_11.Text = "Number of points"
        '
        '_LABEL_2
        '
        Me._LABEL_2.BackColor = System.Drawing.SystemColors.Window
        Me._LABEL_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LABEL_2.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LABEL_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._LABEL_2.Location = New System.Drawing.Point(273, 75)
        Me._LABEL_2.Name = "_LABEL_2"
        Me._LABEL_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LABEL_2.Size = New System.Drawing.Size(113, 17)
        Me._LABEL_2.TabIndex = 26
        Me._LABEL_2.Text = "Z - COORDINATE"
        '
        '_LABEL_1
        '
        Me._LABEL_1.BackColor = System.Drawing.SystemColors.Window
        Me._LABEL_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LABEL_1.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LABEL_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._LABEL_1.Location = New System.Drawing.Point(133, 75)
        Me._LABEL_1.Name = "_LABEL_1"
        Me._LABEL_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LABEL_1.Size = New System.Drawing.Size(129, 17)
        Me._LABEL_1.TabIndex = 25
        '
        '_LABEL_10
        '
        Me._LABEL_10.BackColor = System.Drawing.SystemColors.Window
        Me._LABEL_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._LABEL_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LABEL_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me._LABEL_10.Location = New System.Drawing.Point(133, 191)
        Me._LABEL_10.Name = "_LABEL_10"
        Me._LABEL_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LABEL_10.Size = New System.Drawing.Size(129, 17)
        Me._LABEL_10.TabIndex = 24
        Me._LABEL_10.Text = "Number of points"
        '
        '_LABEL_7
        '
        Me._LABEL_7.BackColor = System.Drawing.SystemColors.Window
        Me._LABEL_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._LABEL_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LABEL_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._LABEL_7.Location = New System.Drawing.Point(133, 139)
        Me._LABEL_7.Name = "_LABEL_7"
        Me._LABEL_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LABEL_7.Size = New System.Drawing.Size(89, 17)
        Me._LABEL_7.TabIndex = 23
        Me._LABEL_7.Text = "Increment"
        '
        '_LABEL_4
        '
        Me._LABEL_4.BackColor = System.Drawing.SystemColors.Window
        Me._LABEL_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._LABEL_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LABEL_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._LABEL_4.Location = New System.Drawing.Point(133, 91)
        Me._LABEL_4.Name = "_LABEL_4"
        Me._LABEL_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LABEL_4.Size = New System.Drawing.Size(105, 17)
        Me._LABEL_4.TabIndex = 22
        Me._LABEL_4.Text = "Initial value"
        '
        '_LABEL_0
        '
        Me._LABEL_0.BackColor = System.Drawing.SystemColors.Window
        Me._LABEL_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LABEL_0.Font = New System.Drawing.Font("Arial", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LABEL_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._LABEL_0.Location = New System.Drawing.Point(8, 75)
        Me._LABEL_0.Name = "_LABEL_0"
        Me._LABEL_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LABEL_0.Size = New System.Drawing.Size(137, 17)
        Me._LABEL_0.TabIndex = 21
        '
        '_LABEL_9
        '
        Me._LABEL_9.BackColor = System.Drawing.SystemColors.Window
        Me._LABEL_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._LABEL_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LABEL_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._LABEL_9.Location = New System.Drawing.Point(8, 191)
        Me._LABEL_9.Name = "_LABEL_9"
        Me._LABEL_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LABEL_9.Size = New System.Drawing.Size(137, 17)
        Me._LABEL_9.TabIndex = 19
        Me._LABEL_9.Text = "Number of points"
        '
        '_LABEL_6
        '
        Me._LABEL_6.BackColor = System.Drawing.SystemColors.Window
        Me._LABEL_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._LABEL_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LABEL_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._LABEL_6.Location = New System.Drawing.Point(8, 139)
        Me._LABEL_6.Name = "_LABEL_6"
        Me._LABEL_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LABEL_6.Size = New System.Drawing.Size(81, 17)
        Me._LABEL_6.TabIndex = 18
        Me._LABEL_6.Text = "Increment"
        '
        '_LABEL_3
        '
        Me._LABEL_3.BackColor = System.Drawing.SystemColors.Window
        Me._LABEL_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LABEL_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LABEL_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._LABEL_3.Location = New System.Drawing.Point(8, 91)
        Me._LABEL_3.Name = "_LABEL_3"
        Me._LABEL_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LABEL_3.Size = New System.Drawing.Size(105, 17)
        Me._LABEL_3.TabIndex = 17
        Me._LABEL_3.Text = "Initial value"
        '
        'NEARFIELD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(407, 333)
        Me.Controls.Add(Me._txtFIELD_9)
        Me.Controls.Add(Me.Command4)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me._txtFIELD_7)
        Me.Controls.Add(Me._txtFIELD_6)
        Me.Controls.Add(Me._txtFIELD_8)
        Me.Controls.Add(Me._txtFIELD_5)
        Me.Controls.Add(Me._txtFIELD_3)
        Me.Controls.Add(Me._txtFIELD_4)
        Me.Controls.Add(Me._txtFIELD_2)
        Me.Controls.Add(Me._txtFIELD_1)
        Me.Controls.Add(Me._txtFIELD_0)
        Me.Controls.Add(Me._LABEL_15)
        Me.Controls.Add(Me._LABEL_14)
        Me.Controls.Add(Me._LABEL_12)
        Me.Controls.Add(Me._LABEL_13)
        Me.Controls.Add(Me._LABEL_5)
        Me.Controls.Add(Me._LABEL_8)
        Me.Controls.Add(Me._LABEL_11)
        Me.Controls.Add(Me._LABEL_2)
        Me.Controls.Add(Me._LABEL_1)
        Me.Controls.Add(Me._LABEL_10)
        Me.Controls.Add(Me._LABEL_7)
        Me.Controls.Add(Me._LABEL_4)
        Me.Controls.Add(Me._LABEL_0)
        Me.Controls.Add(Me._LABEL_9)
        Me.Controls.Add(Me._LABEL_6)
        Me.Controls.Add(Me._LABEL_3)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(33, 108)
        Me.MaximizeBox = False
        Me.Name = "NEARFIELD"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "NEAR FIELD"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
