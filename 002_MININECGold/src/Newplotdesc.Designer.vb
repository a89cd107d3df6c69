<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Newplotdesc
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		Me.MdiParent = My.Forms.PARENT_Renamed.FindForm()
		My.Forms.PARENT_Renamed.FindForm.Show()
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
	Public WithEvents _Option1_3 As System.Windows.Forms.RadioButton
	Public WithEvents _Option1_2 As System.Windows.Forms.RadioButton
	Public WithEvents _Option1_1 As System.Windows.Forms.RadioButton
	Public WithEvents _Option1_0 As System.Windows.Forms.RadioButton
	Public WithEvents vcombo1 As System.Windows.Forms.ComboBox
	Public WithEvents vcombo0 As System.Windows.Forms.ComboBox
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents _Label1_1 As System.Windows.Forms.Label
	Public WithEvents _Label1_0 As System.Windows.Forms.Label
	Public WithEvents _labelm_5 As System.Windows.Forms.Label
	Public WithEvents _labelm_4 As System.Windows.Forms.Label
	Public WithEvents _labelm_3 As System.Windows.Forms.Label
	Public WithEvents _labelm_2 As System.Windows.Forms.Label
	Public WithEvents _labelm_1 As System.Windows.Forms.Label
	Public WithEvents _labelm_0 As System.Windows.Forms.Label
	Public WithEvents _label_2 As System.Windows.Forms.Label
	Public WithEvents _label_1 As System.Windows.Forms.Label
	Public WithEvents _label_0 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Newplotdesc))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me._Option1_3 = New System.Windows.Forms.RadioButton
		Me._Option1_2 = New System.Windows.Forms.RadioButton
		Me._Option1_1 = New System.Windows.Forms.RadioButton
		Me._Option1_0 = New System.Windows.Forms.RadioButton
		Me.vcombo1 = New System.Windows.Forms.ComboBox
		Me.vcombo0 = New System.Windows.Forms.ComboBox
		Me.Command1 = New System.Windows.Forms.Button
		Me.Command2 = New System.Windows.Forms.Button
		Me._Label1_1 = New System.Windows.Forms.Label
		Me._Label1_0 = New System.Windows.Forms.Label
		Me._labelm_5 = New System.Windows.Forms.Label
		Me._labelm_4 = New System.Windows.Forms.Label
		Me._labelm_3 = New System.Windows.Forms.Label
		Me._labelm_2 = New System.Windows.Forms.Label
		Me._labelm_1 = New System.Windows.Forms.Label
		Me._labelm_0 = New System.Windows.Forms.Label
		Me._label_2 = New System.Windows.Forms.Label
		Me._label_1 = New System.Windows.Forms.Label
		Me._label_0 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.TextBox1 = New System.Windows.Forms.TextBox
		Me.ListBox1 = New System.Windows.Forms.ListBox
		Me.ListBox2 = New System.Windows.Forms.ListBox
		Me.ListBox3 = New System.Windows.Forms.ListBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label7 = New System.Windows.Forms.Label
		Me.TextBox2 = New System.Windows.Forms.TextBox
		Me.SuspendLayout()
		'
		'_Option1_3
		'
		Me._Option1_3.BackColor = System.Drawing.SystemColors.Window
		Me._Option1_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option1_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Option1_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._Option1_3.Location = New System.Drawing.Point(357, 262)
		Me._Option1_3.Name = "_Option1_3"
		Me._Option1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option1_3.Size = New System.Drawing.Size(142, 28)
		Me._Option1_3.TabIndex = 8
		Me._Option1_3.TabStop = True
		Me._Option1_3.Text = "3 dimensional"
		Me._Option1_3.UseVisualStyleBackColor = False
		'
		'_Option1_2
		'
		Me._Option1_2.BackColor = System.Drawing.SystemColors.Window
		Me._Option1_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option1_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Option1_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._Option1_2.Location = New System.Drawing.Point(206, 263)
		Me._Option1_2.Name = "_Option1_2"
		Me._Option1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option1_2.Size = New System.Drawing.Size(151, 27)
		Me._Option1_2.TabIndex = 7
		Me._Option1_2.TabStop = True
		Me._Option1_2.Text = "2 dimensional"
		Me._Option1_2.UseVisualStyleBackColor = False
		'
		'_Option1_1
		'
		Me._Option1_1.BackColor = System.Drawing.SystemColors.Window
		Me._Option1_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option1_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Option1_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._Option1_1.Location = New System.Drawing.Point(126, 264)
		Me._Option1_1.Name = "_Option1_1"
		Me._Option1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option1_1.Size = New System.Drawing.Size(90, 25)
		Me._Option1_1.TabIndex = 6
		Me._Option1_1.TabStop = True
		Me._Option1_1.Text = "polar" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
		Me._Option1_1.UseVisualStyleBackColor = False
		'
		'_Option1_0
		'
		Me._Option1_0.BackColor = System.Drawing.SystemColors.Window
		Me._Option1_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Option1_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Option1_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._Option1_0.Location = New System.Drawing.Point(9, 264)
		Me._Option1_0.Name = "_Option1_0"
		Me._Option1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Option1_0.Size = New System.Drawing.Size(113, 25)
		Me._Option1_0.TabIndex = 5
		Me._Option1_0.TabStop = True
		Me._Option1_0.Text = "Cartesian" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
		Me._Option1_0.UseVisualStyleBackColor = False
		'
		'vcombo1
		'
		Me.vcombo1.BackColor = System.Drawing.SystemColors.Window
		Me.vcombo1.Cursor = System.Windows.Forms.Cursors.Default
		Me.vcombo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
		Me.vcombo1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.vcombo1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.vcombo1.Location = New System.Drawing.Point(248, 29)
		Me.vcombo1.Name = "vcombo1"
		Me.vcombo1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.vcombo1.Size = New System.Drawing.Size(257, 236)
		Me.vcombo1.TabIndex = 1
		'
		'vcombo0
		'
		Me.vcombo0.BackColor = System.Drawing.SystemColors.Window
		Me.vcombo0.Cursor = System.Windows.Forms.Cursors.Default
		Me.vcombo0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
		Me.vcombo0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.vcombo0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.vcombo0.Location = New System.Drawing.Point(4, 29)
		Me.vcombo0.Name = "vcombo0"
		Me.vcombo0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.vcombo0.Size = New System.Drawing.Size(225, 103)
		Me.vcombo0.TabIndex = 0
		'
		'Command1
		'
		Me.Command1.BackColor = System.Drawing.SystemColors.Control
		Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.Location = New System.Drawing.Point(8, 455)
		Me.Command1.Name = "Command1"
		Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command1.Size = New System.Drawing.Size(81, 25)
		Me.Command1.TabIndex = 11
		Me.Command1.Text = "&Graph"
		Me.Command1.UseVisualStyleBackColor = False
		'
		'Command2
		'
		Me.Command2.BackColor = System.Drawing.SystemColors.Control
		Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command2.Location = New System.Drawing.Point(100, 455)
		Me.Command2.Name = "Command2"
		Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command2.Size = New System.Drawing.Size(81, 25)
		Me.Command2.TabIndex = 12
		Me.Command2.Text = "&Cancel"
		Me.Command2.UseVisualStyleBackColor = False
		'
		'_Label1_1
		'
		Me._Label1_1.BackColor = System.Drawing.SystemColors.ButtonFace
		Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label1_1.Location = New System.Drawing.Point(291, 301)
		Me._Label1_1.Name = "_Label1_1"
		Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_1.Size = New System.Drawing.Size(262, 17)
		Me._Label1_1.TabIndex = 38
		Me._Label1_1.Text = "Label1"
		'
		'_Label1_0
		'
		Me._Label1_0.BackColor = System.Drawing.SystemColors.ButtonFace
		Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label1_0.Location = New System.Drawing.Point(94, 301)
		Me._Label1_0.Name = "_Label1_0"
		Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_0.Size = New System.Drawing.Size(191, 17)
		Me._Label1_0.TabIndex = 37
		Me._Label1_0.Text = "Label1"
		'
		'_labelm_5
		'
		Me._labelm_5.BackColor = System.Drawing.SystemColors.Window
		Me._labelm_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._labelm_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._labelm_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me._labelm_5.Location = New System.Drawing.Point(291, 355)
		Me._labelm_5.Name = "_labelm_5"
		Me._labelm_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._labelm_5.Size = New System.Drawing.Size(105, 17)
		Me._labelm_5.TabIndex = 18
		Me._labelm_5.Text = "1"
		'
		'_labelm_4
		'
		Me._labelm_4.BackColor = System.Drawing.SystemColors.Window
		Me._labelm_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._labelm_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._labelm_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me._labelm_4.Location = New System.Drawing.Point(291, 331)
		Me._labelm_4.Name = "_labelm_4"
		Me._labelm_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._labelm_4.Size = New System.Drawing.Size(105, 17)
		Me._labelm_4.TabIndex = 27
		Me._labelm_4.Text = "1"
		'
		'_labelm_3
		'
		Me._labelm_3.BackColor = System.Drawing.SystemColors.Window
		Me._labelm_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._labelm_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._labelm_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me._labelm_3.Location = New System.Drawing.Point(94, 355)
		Me._labelm_3.Name = "_labelm_3"
		Me._labelm_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._labelm_3.Size = New System.Drawing.Size(97, 17)
		Me._labelm_3.TabIndex = 26
		Me._labelm_3.Text = "0"
		'
		'_labelm_2
		'
		Me._labelm_2.BackColor = System.Drawing.SystemColors.Window
		Me._labelm_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._labelm_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._labelm_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._labelm_2.Location = New System.Drawing.Point(94, 331)
		Me._labelm_2.Name = "_labelm_2"
		Me._labelm_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._labelm_2.Size = New System.Drawing.Size(97, 17)
		Me._labelm_2.TabIndex = 25
		Me._labelm_2.Text = "0"
		'
		'_labelm_1
		'
		Me._labelm_1.BackColor = System.Drawing.SystemColors.Window
		Me._labelm_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._labelm_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._labelm_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._labelm_1.Location = New System.Drawing.Point(1, 355)
		Me._labelm_1.Name = "_labelm_1"
		Me._labelm_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._labelm_1.Size = New System.Drawing.Size(84, 17)
		Me._labelm_1.TabIndex = 17
		Me._labelm_1.Text = "Maximum"
		'
		'_labelm_0
		'
		Me._labelm_0.BackColor = System.Drawing.SystemColors.Window
		Me._labelm_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._labelm_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._labelm_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._labelm_0.Location = New System.Drawing.Point(2, 330)
		Me._labelm_0.Name = "_labelm_0"
		Me._labelm_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._labelm_0.Size = New System.Drawing.Size(83, 18)
		Me._labelm_0.TabIndex = 24
		Me._labelm_0.Text = "Minimum"
		'
		'_label_2
		'
		Me._label_2.BackColor = System.Drawing.SystemColors.Window
		Me._label_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._label_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._label_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._label_2.Location = New System.Drawing.Point(522, 9)
		Me._label_2.Name = "_label_2"
		Me._label_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._label_2.Size = New System.Drawing.Size(177, 17)
		Me._label_2.TabIndex = 21
		Me._label_2.Text = "second variable"
		'
		'_label_1
		'
		Me._label_1.BackColor = System.Drawing.SystemColors.Window
		Me._label_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._label_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._label_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._label_1.Location = New System.Drawing.Point(248, 9)
		Me._label_1.Name = "_label_1"
		Me._label_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._label_1.Size = New System.Drawing.Size(161, 17)
		Me._label_1.TabIndex = 20
		Me._label_1.Text = "dependent variable"
		'
		'_label_0
		'
		Me._label_0.BackColor = System.Drawing.SystemColors.Window
		Me._label_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._label_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._label_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._label_0.Location = New System.Drawing.Point(4, 9)
		Me._label_0.Name = "_label_0"
		Me._label_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._label_0.Size = New System.Drawing.Size(173, 17)
		Me._label_0.TabIndex = 19
		Me._label_0.Text = "independent variable"
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Window
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label3.Location = New System.Drawing.Point(10, 124)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(112, 17)
		Me.Label3.TabIndex = 43
		Me.Label3.Text = "LABEL3"
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Window
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label4.Location = New System.Drawing.Point(10, 177)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(223, 17)
		Me.Label4.TabIndex = 44
		Me.Label4.Text = "LABEL4"
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.SystemColors.Window
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label5.Location = New System.Drawing.Point(9, 241)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(127, 17)
		Me.Label5.TabIndex = 45
		Me.Label5.Text = "LABEL5"
		'
		'TextBox1
		'
		Me.TextBox1.AcceptsReturn = True
		Me.TextBox1.BackColor = System.Drawing.SystemColors.Window
		Me.TextBox1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TextBox1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TextBox1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TextBox1.Location = New System.Drawing.Point(10, 146)
		Me.TextBox1.MaxLength = 11
		Me.TextBox1.Name = "TextBox1"
		Me.TextBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TextBox1.Size = New System.Drawing.Size(105, 26)
		Me.TextBox1.TabIndex = 47
		'
		'ListBox1
		'
		Me.ListBox1.FormattingEnabled = True
		Me.ListBox1.ItemHeight = 18
		Me.ListBox1.Location = New System.Drawing.Point(526, 29)
		Me.ListBox1.Name = "ListBox1"
		Me.ListBox1.Size = New System.Drawing.Size(173, 220)
		Me.ListBox1.TabIndex = 51
		'
		'ListBox2
		'
		Me.ListBox2.FormattingEnabled = True
		Me.ListBox2.ItemHeight = 18
		Me.ListBox2.Location = New System.Drawing.Point(721, 29)
		Me.ListBox2.Name = "ListBox2"
		Me.ListBox2.Size = New System.Drawing.Size(173, 454)
		Me.ListBox2.TabIndex = 52
		'
		'ListBox3
		'
		Me.ListBox3.FormattingEnabled = True
		Me.ListBox3.ItemHeight = 18
		Me.ListBox3.Location = New System.Drawing.Point(916, 29)
		Me.ListBox3.Name = "ListBox3"
		Me.ListBox3.Size = New System.Drawing.Size(173, 454)
		Me.ListBox3.TabIndex = 53
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Window
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label2.Location = New System.Drawing.Point(721, 9)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(173, 17)
		Me.Label2.TabIndex = 54
		Me.Label2.Text = "LABEL2"
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.SystemColors.Window
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label7.Location = New System.Drawing.Point(916, 10)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(119, 17)
		Me.Label7.TabIndex = 55
		Me.Label7.Text = "LABEL7"
		'
		'TextBox2
		'
		Me.TextBox2.AcceptsReturn = True
		Me.TextBox2.BackColor = System.Drawing.SystemColors.Window
		Me.TextBox2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TextBox2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TextBox2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TextBox2.Location = New System.Drawing.Point(10, 199)
		Me.TextBox2.MaxLength = 11
		Me.TextBox2.Name = "TextBox2"
		Me.TextBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TextBox2.Size = New System.Drawing.Size(105, 26)
		Me.TextBox2.TabIndex = 56
		'
		'Newplotdesc
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackColor = System.Drawing.SystemColors.Window
		Me.ClientSize = New System.Drawing.Size(1117, 509)
		Me.ControlBox = False
		Me.Controls.Add(Me.TextBox2)
		Me.Controls.Add(Me.Label7)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.ListBox3)
		Me.Controls.Add(Me.ListBox2)
		Me.Controls.Add(Me.ListBox1)
		Me.Controls.Add(Me.TextBox1)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me._Option1_3)
		Me.Controls.Add(Me._Option1_2)
		Me.Controls.Add(Me._Option1_1)
		Me.Controls.Add(Me._Option1_0)
		Me.Controls.Add(Me.vcombo1)
		Me.Controls.Add(Me.vcombo0)
		Me.Controls.Add(Me.Command1)
		Me.Controls.Add(Me.Command2)
		Me.Controls.Add(Me._Label1_1)
		Me.Controls.Add(Me._Label1_0)
		Me.Controls.Add(Me._labelm_5)
		Me.Controls.Add(Me._labelm_4)
		Me.Controls.Add(Me._labelm_3)
		Me.Controls.Add(Me._labelm_2)
		Me.Controls.Add(Me._labelm_1)
		Me.Controls.Add(Me._labelm_0)
		Me.Controls.Add(Me._label_2)
		Me.Controls.Add(Me._label_1)
		Me.Controls.Add(Me._label_0)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ForeColor = System.Drawing.SystemColors.WindowText
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(14, 94)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "Newplotdesc"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "PLOT DESCRIPTION"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents TextBox1 As System.Windows.Forms.TextBox
	Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
	Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
	Friend WithEvents ListBox3 As System.Windows.Forms.ListBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents TextBox2 As System.Windows.Forms.TextBox
#End Region 
End Class
