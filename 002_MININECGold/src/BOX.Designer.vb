<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class BOX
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
	Public WithEvents _txtINPUT_6 As System.Windows.Forms.TextBox
	Public WithEvents _txtINPUT_5 As System.Windows.Forms.TextBox
	Public WithEvents _txtINPUT_4 As System.Windows.Forms.TextBox
	Public WithEvents _txtINPUT_3 As System.Windows.Forms.TextBox
	Public WithEvents Combo1 As System.Windows.Forms.ComboBox
	Public WithEvents _txtINPUT_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtINPUT_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtINPUT_0 As System.Windows.Forms.TextBox
	Public WithEvents _txtINPUT_7 As System.Windows.Forms.TextBox
	Public WithEvents _txtINPUT_10 As System.Windows.Forms.TextBox
	Public WithEvents Command7 As System.Windows.Forms.Button
	Public WithEvents Command4 As System.Windows.Forms.Button
	Public WithEvents _txtINPUT_9 As System.Windows.Forms.TextBox
	Public WithEvents _txtINPUT_8 As System.Windows.Forms.TextBox
	Public WithEvents _Label1_14 As System.Windows.Forms.Label
	Public WithEvents _Label1_15 As System.Windows.Forms.Label
	Public WithEvents _Label1_13 As System.Windows.Forms.Label
	Public WithEvents _Label1_12 As System.Windows.Forms.Label
	Public WithEvents _Label1_11 As System.Windows.Forms.Label
	Public WithEvents _Label1_10 As System.Windows.Forms.Label
	Public WithEvents _Label1_9 As System.Windows.Forms.Label
	Public WithEvents _Label1_8 As System.Windows.Forms.Label
	Public WithEvents _Label1_7 As System.Windows.Forms.Label
	Public WithEvents _Label1_0 As System.Windows.Forms.Label
	Public WithEvents _Label1_6 As System.Windows.Forms.Label
	Public WithEvents _Label1_5 As System.Windows.Forms.Label
	Public WithEvents _Label1_4 As System.Windows.Forms.Label
	Public WithEvents _Label1_3 As System.Windows.Forms.Label
	Public WithEvents _Label1_2 As System.Windows.Forms.Label
	Public WithEvents _Label1_1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BOX))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._txtINPUT_6 = New System.Windows.Forms.TextBox()
        Me._txtINPUT_5 = New System.Windows.Forms.TextBox()
        Me._txtINPUT_4 = New System.Windows.Forms.TextBox()
        Me._txtINPUT_3 = New System.Windows.Forms.TextBox()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me._txtINPUT_2 = New System.Windows.Forms.TextBox()
        Me._txtINPUT_1 = New System.Windows.Forms.TextBox()
        Me._txtINPUT_0 = New System.Windows.Forms.TextBox()
        Me._txtINPUT_7 = New System.Windows.Forms.TextBox()
        Me._txtINPUT_10 = New System.Windows.Forms.TextBox()
        Me.Command7 = New System.Windows.Forms.Button()
        Me.Command4 = New System.Windows.Forms.Button()
        Me._txtINPUT_9 = New System.Windows.Forms.TextBox()
        Me._txtINPUT_8 = New System.Windows.Forms.TextBox()
        Me._Label1_14 = New System.Windows.Forms.Label()
        Me._Label1_15 = New System.Windows.Forms.Label()
        Me._Label1_13 = New System.Windows.Forms.Label()
        Me._Label1_12 = New System.Windows.Forms.Label()
        Me._Label1_11 = New System.Windows.Forms.Label()
        Me._Label1_10 = New System.Windows.Forms.Label()
        Me._Label1_9 = New System.Windows.Forms.Label()
        Me._Label1_8 = New System.Windows.Forms.Label()
        Me._Label1_7 = New System.Windows.Forms.Label()
        Me._Label1_0 = New System.Windows.Forms.Label()
        Me._Label1_6 = New System.Windows.Forms.Label()
        Me._Label1_5 = New System.Windows.Forms.Label()
        Me._Label1_4 = New System.Windows.Forms.Label()
        Me._Label1_3 = New System.Windows.Forms.Label()
        Me._Label1_2 = New System.Windows.Forms.Label()
        Me._Label1_1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        '_txtINPUT_6
        '
        Me._txtINPUT_6.AcceptsReturn = True
        Me._txtINPUT_6.BackColor = System.Drawing.SystemColors.Window
        Me._txtINPUT_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtINPUT_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtINPUT_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtINPUT_6.Location = New System.Drawing.Point(136, 317)
        Me._txtINPUT_6.MaxLength = 11
        Me._txtINPUT_6.Name = "_txtINPUT_6"
        Me._txtINPUT_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtINPUT_6.Size = New System.Drawing.Size(113, 26)
        Me._txtINPUT_6.TabIndex = 10
        '
        '_txtINPUT_5
        '
        Me._txtINPUT_5.AcceptsReturn = True
        Me._txtINPUT_5.BackColor = System.Drawing.SystemColors.Window
        Me._txtINPUT_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtINPUT_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtINPUT_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtINPUT_5.Location = New System.Drawing.Point(8, 317)
        Me._txtINPUT_5.MaxLength = 11
        Me._txtINPUT_5.Name = "_txtINPUT_5"
        Me._txtINPUT_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtINPUT_5.Size = New System.Drawing.Size(113, 26)
        Me._txtINPUT_5.TabIndex = 9
        '
        '_txtINPUT_4
        '
        Me._txtINPUT_4.AcceptsReturn = True
        Me._txtINPUT_4.BackColor = System.Drawing.SystemColors.Window
        Me._txtINPUT_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtINPUT_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtINPUT_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtINPUT_4.Location = New System.Drawing.Point(136, 256)
        Me._txtINPUT_4.MaxLength = 11
        Me._txtINPUT_4.Name = "_txtINPUT_4"
        Me._txtINPUT_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtINPUT_4.Size = New System.Drawing.Size(113, 26)
        Me._txtINPUT_4.TabIndex = 8
        '
        '_txtINPUT_3
        '
        Me._txtINPUT_3.AcceptsReturn = True
        Me._txtINPUT_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtINPUT_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtINPUT_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtINPUT_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtINPUT_3.Location = New System.Drawing.Point(8, 249)
        Me._txtINPUT_3.MaxLength = 11
        Me._txtINPUT_3.Name = "_txtINPUT_3"
        Me._txtINPUT_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtINPUT_3.Size = New System.Drawing.Size(113, 26)
        Me._txtINPUT_3.TabIndex = 7
        '
        'Combo1
        '
        Me.Combo1.BackColor = System.Drawing.SystemColors.Window
        Me.Combo1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo1.Location = New System.Drawing.Point(8, 24)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo1.Size = New System.Drawing.Size(161, 26)
        Me.Combo1.TabIndex = 0
        Me.Combo1.Text = "Combo1"
        '
        '_txtINPUT_2
        '
        Me._txtINPUT_2.AcceptsReturn = True
        Me._txtINPUT_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtINPUT_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtINPUT_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtINPUT_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtINPUT_2.Location = New System.Drawing.Point(264, 120)
        Me._txtINPUT_2.MaxLength = 11
        Me._txtINPUT_2.Name = "_txtINPUT_2"
        Me._txtINPUT_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtINPUT_2.Size = New System.Drawing.Size(113, 26)
        Me._txtINPUT_2.TabIndex = 3
        '
        '_txtINPUT_1
        '
        Me._txtINPUT_1.AcceptsReturn = True
        Me._txtINPUT_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtINPUT_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtINPUT_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtINPUT_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtINPUT_1.Location = New System.Drawing.Point(136, 120)
        Me._txtINPUT_1.MaxLength = 11
        Me._txtINPUT_1.Name = "_txtINPUT_1"
        Me._txtINPUT_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtINPUT_1.Size = New System.Drawing.Size(113, 26)
        Me._txtINPUT_1.TabIndex = 2
        '
        '_txtINPUT_0
        '
        Me._txtINPUT_0.AcceptsReturn = True
        Me._txtINPUT_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtINPUT_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtINPUT_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtINPUT_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtINPUT_0.Location = New System.Drawing.Point(8, 120)
        Me._txtINPUT_0.MaxLength = 11
        Me._txtINPUT_0.Name = "_txtINPUT_0"
        Me._txtINPUT_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtINPUT_0.Size = New System.Drawing.Size(113, 26)
        Me._txtINPUT_0.TabIndex = 1
        '
        '_txtINPUT_7
        '
        Me._txtINPUT_7.AcceptsReturn = True
        Me._txtINPUT_7.BackColor = System.Drawing.SystemColors.Window
        Me._txtINPUT_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtINPUT_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtINPUT_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtINPUT_7.Location = New System.Drawing.Point(8, 365)
        Me._txtINPUT_7.MaxLength = 11
        Me._txtINPUT_7.Name = "_txtINPUT_7"
        Me._txtINPUT_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtINPUT_7.Size = New System.Drawing.Size(113, 26)
        Me._txtINPUT_7.TabIndex = 11
        '
        '_txtINPUT_10
        '
        Me._txtINPUT_10.AcceptsReturn = True
        Me._txtINPUT_10.BackColor = System.Drawing.SystemColors.Window
        Me._txtINPUT_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtINPUT_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtINPUT_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtINPUT_10.Location = New System.Drawing.Point(264, 172)
        Me._txtINPUT_10.MaxLength = 5
        Me._txtINPUT_10.Name = "_txtINPUT_10"
        Me._txtINPUT_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtINPUT_10.Size = New System.Drawing.Size(65, 26)
        Me._txtINPUT_10.TabIndex = 6
        '
        'Command7
        '
        Me.Command7.BackColor = System.Drawing.SystemColors.Control
        Me.Command7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Command7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command7.Location = New System.Drawing.Point(97, 404)
        Me.Command7.Name = "Command7"
        Me.Command7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command7.Size = New System.Drawing.Size(81, 25)
        Me.Command7.TabIndex = 14
        Me.Command7.TabStop = False
        Me.Command7.Text = "&Cancel"
        Me.Command7.UseVisualStyleBackColor = False
        '
        'Command4
        '
        Me.Command4.BackColor = System.Drawing.SystemColors.Control
        Me.Command4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Command4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command4.Location = New System.Drawing.Point(8, 404)
        Me.Command4.Name = "Command4"
        Me.Command4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command4.Size = New System.Drawing.Size(81, 25)
        Me.Command4.TabIndex = 12
        Me.Command4.Text = "&OK"
        Me.Command4.UseVisualStyleBackColor = False
        '
        '_txtINPUT_9
        '
        Me._txtINPUT_9.AcceptsReturn = True
        Me._txtINPUT_9.BackColor = System.Drawing.SystemColors.Window
        Me._txtINPUT_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtINPUT_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtINPUT_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtINPUT_9.Location = New System.Drawing.Point(136, 172)
        Me._txtINPUT_9.MaxLength = 5
        Me._txtINPUT_9.Name = "_txtINPUT_9"
        Me._txtINPUT_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtINPUT_9.Size = New System.Drawing.Size(65, 26)
        Me._txtINPUT_9.TabIndex = 5
        '
        '_txtINPUT_8
        '
        Me._txtINPUT_8.AcceptsReturn = True
        Me._txtINPUT_8.BackColor = System.Drawing.SystemColors.Window
        Me._txtINPUT_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtINPUT_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtINPUT_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtINPUT_8.Location = New System.Drawing.Point(8, 172)
        Me._txtINPUT_8.MaxLength = 5
        Me._txtINPUT_8.Name = "_txtINPUT_8"
        Me._txtINPUT_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtINPUT_8.Size = New System.Drawing.Size(65, 26)
        Me._txtINPUT_8.TabIndex = 4
        '
        '_Label1_14
        '
        Me._Label1_14.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_14.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_14.Location = New System.Drawing.Point(8, 56)
        Me._Label1_14.Name = "_Label1_14"
        Me._Label1_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_14.Size = New System.Drawing.Size(241, 17)
        Me._Label1_14.TabIndex = 32
        Me._Label1_14.Text = "Dimensions"
        '
        '_Label1_15
        '
        Me._Label1_15.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._Label1_15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_15.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_15.Location = New System.Drawing.Point(8, 73)
        Me._Label1_15.Name = "_Label1_15"
        Me._Label1_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_15.Size = New System.Drawing.Size(241, 17)
        Me._Label1_15.TabIndex = 31
        Me._Label1_15.Text = "Environment"
        '
        '_Label1_13
        '
        Me._Label1_13.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_13.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_13.Location = New System.Drawing.Point(8, 8)
        Me._Label1_13.Name = "_Label1_13"
        Me._Label1_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_13.Size = New System.Drawing.Size(97, 17)
        Me._Label1_13.TabIndex = 28
        Me._Label1_13.Text = "Structure type"
        '
        '_Label1_12
        '
        Me._Label1_12.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_12.Location = New System.Drawing.Point(136, 301)
        Me._Label1_12.Name = "_Label1_12"
        Me._Label1_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_12.Size = New System.Drawing.Size(97, 17)
        Me._Label1_12.TabIndex = 27
        Me._Label1_12.Text = "Y-axis position"
        '
        '_Label1_11
        '
        Me._Label1_11.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_11.Location = New System.Drawing.Point(8, 301)
        Me._Label1_11.Name = "_Label1_11"
        Me._Label1_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_11.Size = New System.Drawing.Size(97, 17)
        Me._Label1_11.TabIndex = 26
        Me._Label1_11.Text = "X-axis position"
        '
        '_Label1_10
        '
        Me._Label1_10.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_10.Location = New System.Drawing.Point(8, 285)
        Me._Label1_10.Name = "_Label1_10"
        Me._Label1_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_10.Size = New System.Drawing.Size(281, 17)
        Me._Label1_10.TabIndex = 25
        Me._Label1_10.Text = "Location of lower left-hand corner"
        '
        '_Label1_9
        '
        Me._Label1_9.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_9.Location = New System.Drawing.Point(136, 233)
        Me._Label1_9.Name = "_Label1_9"
        Me._Label1_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_9.Size = New System.Drawing.Size(113, 17)
        Me._Label1_9.TabIndex = 24
        Me._Label1_9.Text = "Y-axis indent"
        '
        '_Label1_8
        '
        Me._Label1_8.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_8.Location = New System.Drawing.Point(8, 233)
        Me._Label1_8.Name = "_Label1_8"
        Me._Label1_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_8.Size = New System.Drawing.Size(113, 17)
        Me._Label1_8.TabIndex = 23
        Me._Label1_8.Text = "X-axis indent"
        '
        '_Label1_7
        '
        Me._Label1_7.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_7.Location = New System.Drawing.Point(8, 206)
        Me._Label1_7.Name = "_Label1_7"
        Me._Label1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_7.Size = New System.Drawing.Size(281, 17)
        Me._Label1_7.TabIndex = 22
        Me._Label1_7.Text = "Indentation of truncated pyramid top"
        '
        '_Label1_0
        '
        Me._Label1_0.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_0.Location = New System.Drawing.Point(8, 156)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(110, 17)
        Me._Label1_0.TabIndex = 21
        Me._Label1_0.Text = "Cells - Length"
        '
        '_Label1_6
        '
        Me._Label1_6.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_6.Location = New System.Drawing.Point(264, 100)
        Me._Label1_6.Name = "_Label1_6"
        Me._Label1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_6.Size = New System.Drawing.Size(97, 17)
        Me._Label1_6.TabIndex = 20
        Me._Label1_6.Text = "Height (z-axis)"
        '
        '_Label1_5
        '
        Me._Label1_5.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_5.Location = New System.Drawing.Point(136, 104)
        Me._Label1_5.Name = "_Label1_5"
        Me._Label1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_5.Size = New System.Drawing.Size(97, 17)
        Me._Label1_5.TabIndex = 19
        Me._Label1_5.Text = "Width (y-axis)"
        '
        '_Label1_4
        '
        Me._Label1_4.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_4.Location = New System.Drawing.Point(8, 104)
        Me._Label1_4.Name = "_Label1_4"
        Me._Label1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_4.Size = New System.Drawing.Size(97, 17)
        Me._Label1_4.TabIndex = 18
        Me._Label1_4.Text = "Length (x-axis)"
        '
        '_Label1_3
        '
        Me._Label1_3.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_3.Location = New System.Drawing.Point(264, 156)
        Me._Label1_3.Name = "_Label1_3"
        Me._Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_3.Size = New System.Drawing.Size(131, 17)
        Me._Label1_3.TabIndex = 17
        Me._Label1_3.Text = "Cells - Height"
        '
        '_Label1_2
        '
        Me._Label1_2.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_2.Location = New System.Drawing.Point(136, 156)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_2.Size = New System.Drawing.Size(101, 17)
        Me._Label1_2.TabIndex = 16
        Me._Label1_2.Text = "Cells - Width"
        '
        '_Label1_1
        '
        Me._Label1_1.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_1.Location = New System.Drawing.Point(8, 349)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(97, 17)
        Me._Label1_1.TabIndex = 15
        Me._Label1_1.Text = "Area factor"
        '
        'BOX
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(451, 503)
        Me.Controls.Add(Me._txtINPUT_6)
        Me.Controls.Add(Me._txtINPUT_5)
        Me.Controls.Add(Me._txtINPUT_4)
        Me.Controls.Add(Me._txtINPUT_3)
        Me.Controls.Add(Me.Combo1)
        Me.Controls.Add(Me._txtINPUT_2)
        Me.Controls.Add(Me._txtINPUT_1)
        Me.Controls.Add(Me._txtINPUT_0)
        Me.Controls.Add(Me._txtINPUT_7)
        Me.Controls.Add(Me._txtINPUT_10)
        Me.Controls.Add(Me.Command7)
        Me.Controls.Add(Me.Command4)
        Me.Controls.Add(Me._txtINPUT_9)
        Me.Controls.Add(Me._txtINPUT_8)
        Me.Controls.Add(Me._Label1_14)
        Me.Controls.Add(Me._Label1_15)
        Me.Controls.Add(Me._Label1_13)
        Me.Controls.Add(Me._Label1_12)
        Me.Controls.Add(Me._Label1_11)
        Me.Controls.Add(Me._Label1_10)
        Me.Controls.Add(Me._Label1_9)
        Me.Controls.Add(Me._Label1_8)
        Me.Controls.Add(Me._Label1_7)
        Me.Controls.Add(Me._Label1_0)
        Me.Controls.Add(Me._Label1_6)
        Me.Controls.Add(Me._Label1_5)
        Me.Controls.Add(Me._Label1_4)
        Me.Controls.Add(Me._Label1_3)
        Me.Controls.Add(Me._Label1_2)
        Me.Controls.Add(Me._Label1_1)
        Me.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(87, 61)
        Me.MaximizeBox = False
        Me.Name = "BOX"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "CANONICAL STRUCTURE MESH"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
