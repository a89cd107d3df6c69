<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PRxParametric
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
        Me.MdiParent = PARENT_Renamed.FindForm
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
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents _Text1_5 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_4 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_3 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_2 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_1 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_0 As System.Windows.Forms.TextBox
    Public WithEvents Combo3 As System.Windows.Forms.ComboBox
    Public WithEvents Combo2 As System.Windows.Forms.ComboBox
    Public WithEvents Combo1 As System.Windows.Forms.ComboBox
    Public WithEvents Command4 As System.Windows.Forms.Button
    Public WithEvents _Label1_8 As System.Windows.Forms.Label
    Public WithEvents _Label1_7 As System.Windows.Forms.Label
    Public WithEvents _Label1_6 As System.Windows.Forms.Label
    Public WithEvents _Label1_5 As System.Windows.Forms.Label
    Public WithEvents _Label1_4 As System.Windows.Forms.Label
    Public WithEvents _Label1_3 As System.Windows.Forms.Label
    Public WithEvents _Label1_2 As System.Windows.Forms.Label
    Public WithEvents _Label1_1 As System.Windows.Forms.Label
    Public WithEvents _Label1_0 As System.Windows.Forms.Label
    Public WithEvents Label1 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents Text1 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough(), Obsolete()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PRxParametric))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Command1 = New System.Windows.Forms.Button
		Me._Text1_5 = New System.Windows.Forms.TextBox
		Me._Text1_4 = New System.Windows.Forms.TextBox
		Me._Text1_3 = New System.Windows.Forms.TextBox
		Me._Text1_2 = New System.Windows.Forms.TextBox
		Me._Text1_1 = New System.Windows.Forms.TextBox
		Me._Text1_0 = New System.Windows.Forms.TextBox
		Me.Combo3 = New System.Windows.Forms.ComboBox
		Me.Combo2 = New System.Windows.Forms.ComboBox
		Me.Combo1 = New System.Windows.Forms.ComboBox
		Me.Command4 = New System.Windows.Forms.Button
		Me._Label1_8 = New System.Windows.Forms.Label
		Me._Label1_7 = New System.Windows.Forms.Label
		Me._Label1_6 = New System.Windows.Forms.Label
		Me._Label1_5 = New System.Windows.Forms.Label
		Me._Label1_4 = New System.Windows.Forms.Label
		Me._Label1_3 = New System.Windows.Forms.Label
		Me._Label1_2 = New System.Windows.Forms.Label
		Me._Label1_1 = New System.Windows.Forms.Label
		Me._Label1_0 = New System.Windows.Forms.Label
		Me.Label1 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		Me.Text1 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(components)
		CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Text1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me.Command1.BackColor = System.Drawing.SystemColors.Control
		Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command1.Location = New System.Drawing.Point(8, 263)
		Me.Command1.Name = "Command1"
		Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command1.Size = New System.Drawing.Size(100, 25)
		Me.Command1.TabIndex = 10
		Me.Command1.TabStop = False
		Me.Command1.Text = "Compute"
		Me.Command1.UseVisualStyleBackColor = False
		Me._Text1_5.AcceptsReturn = True
		Me._Text1_5.BackColor = System.Drawing.SystemColors.Window
		Me._Text1_5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Text1_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(_Text1_5, CType(5, Short))
		Me._Text1_5.Location = New System.Drawing.Point(184, 232)
		Me._Text1_5.MaxLength = 5
		Me._Text1_5.Name = "_Text1_5"
		Me._Text1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_5.Size = New System.Drawing.Size(65, 26)
		Me._Text1_5.TabIndex = 5
		Me._Text1_5.Text = "Text1"
		Me._Text1_4.AcceptsReturn = True
		Me._Text1_4.BackColor = System.Drawing.SystemColors.Window
		Me._Text1_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Text1_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(_Text1_4, CType(4, Short))
		Me._Text1_4.Location = New System.Drawing.Point(184, 208)
		Me._Text1_4.MaxLength = 11
		Me._Text1_4.Name = "_Text1_4"
		Me._Text1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_4.Size = New System.Drawing.Size(113, 26)
		Me._Text1_4.TabIndex = 4
		Me._Text1_4.Text = "Text1"
		Me._Text1_3.AcceptsReturn = True
		Me._Text1_3.BackColor = System.Drawing.SystemColors.Window
		Me._Text1_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Text1_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(_Text1_3, CType(3, Short))
		Me._Text1_3.Location = New System.Drawing.Point(184, 184)
		Me._Text1_3.MaxLength = 11
		Me._Text1_3.Name = "_Text1_3"
		Me._Text1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_3.Size = New System.Drawing.Size(113, 26)
		Me._Text1_3.TabIndex = 3
		Me._Text1_3.Text = "Text1"
		Me._Text1_2.AcceptsReturn = True
		Me._Text1_2.BackColor = System.Drawing.SystemColors.Window
		Me._Text1_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Text1_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(_Text1_2, CType(2, Short))
		Me._Text1_2.Location = New System.Drawing.Point(184, 120)
		Me._Text1_2.MaxLength = 5
		Me._Text1_2.Name = "_Text1_2"
		Me._Text1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_2.Size = New System.Drawing.Size(65, 26)
		Me._Text1_2.TabIndex = 2
		Me._Text1_2.Text = "Text1"
		Me._Text1_1.AcceptsReturn = True
		Me._Text1_1.BackColor = System.Drawing.SystemColors.Window
		Me._Text1_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Text1_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(_Text1_1, CType(1, Short))
		Me._Text1_1.Location = New System.Drawing.Point(184, 96)
		Me._Text1_1.MaxLength = 11
		Me._Text1_1.Name = "_Text1_1"
		Me._Text1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_1.Size = New System.Drawing.Size(113, 26)
		Me._Text1_1.TabIndex = 1
		Me._Text1_1.Text = "Text1"
		Me._Text1_0.AcceptsReturn = True
		Me._Text1_0.BackColor = System.Drawing.SystemColors.Window
		Me._Text1_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._Text1_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Text1_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.SetIndex(_Text1_0, CType(0, Short))
		Me._Text1_0.Location = New System.Drawing.Point(184, 72)
		Me._Text1_0.MaxLength = 11
		Me._Text1_0.Name = "_Text1_0"
		Me._Text1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Text1_0.Size = New System.Drawing.Size(113, 26)
		Me._Text1_0.TabIndex = 0
		Me._Text1_0.Text = "Text1"
		Me.Combo3.BackColor = System.Drawing.SystemColors.Window
		Me.Combo3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Combo3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo3.Location = New System.Drawing.Point(184, 152)
		Me.Combo3.Name = "Combo3"
		Me.Combo3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo3.Size = New System.Drawing.Size(193, 26)
		Me.Combo3.TabIndex = 5
		Me.Combo3.TabStop = False
		Me.Combo2.BackColor = System.Drawing.SystemColors.Window
		Me.Combo2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Combo2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo2.Location = New System.Drawing.Point(184, 40)
		Me.Combo2.Name = "Combo2"
		Me.Combo2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo2.Size = New System.Drawing.Size(193, 26)
		Me.Combo2.TabIndex = 1
		Me.Combo2.TabStop = False
		Me.Combo1.BackColor = System.Drawing.SystemColors.Window
		Me.Combo1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combo1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Combo1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo1.Location = New System.Drawing.Point(184, 8)
		Me.Combo1.Name = "Combo1"
		Me.Combo1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Combo1.Size = New System.Drawing.Size(193, 26)
		Me.Combo1.TabIndex = 0
		Me.Combo1.TabStop = False
		Me.Command4.BackColor = System.Drawing.SystemColors.Control
		Me.Command4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Command4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Command4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Command4.Location = New System.Drawing.Point(114, 263)
		Me.Command4.Name = "Command4"
		Me.Command4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Command4.Size = New System.Drawing.Size(65, 25)
		Me.Command4.TabIndex = 12
		Me.Command4.TabStop = False
		Me.Command4.Text = "&Cancel"
		Me.Command4.UseVisualStyleBackColor = False
		Me._Label1_8.BackColor = System.Drawing.SystemColors.Window
		Me._Label1_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_8.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label1.SetIndex(_Label1_8, CType(8, Short))
		Me._Label1_8.Location = New System.Drawing.Point(8, 232)
		Me._Label1_8.Name = "_Label1_8"
		Me._Label1_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_8.Size = New System.Drawing.Size(145, 17)
		Me._Label1_8.TabIndex = 21
		Me._Label1_8.Text = "Number of values"
		Me._Label1_7.BackColor = System.Drawing.SystemColors.Window
		Me._Label1_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_7.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_7.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label1.SetIndex(_Label1_7, CType(7, Short))
		Me._Label1_7.Location = New System.Drawing.Point(8, 208)
		Me._Label1_7.Name = "_Label1_7"
		Me._Label1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_7.Size = New System.Drawing.Size(145, 17)
		Me._Label1_7.TabIndex = 20
		Me._Label1_7.Text = "Increment"
		Me._Label1_6.BackColor = System.Drawing.SystemColors.Window
		Me._Label1_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_6.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label1.SetIndex(_Label1_6, CType(6, Short))
		Me._Label1_6.Location = New System.Drawing.Point(8, 184)
		Me._Label1_6.Name = "_Label1_6"
		Me._Label1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_6.Size = New System.Drawing.Size(145, 17)
		Me._Label1_6.TabIndex = 19
		Me._Label1_6.Text = "Initial value"
		Me._Label1_5.BackColor = System.Drawing.SystemColors.Window
		Me._Label1_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label1.SetIndex(_Label1_5, CType(5, Short))
		Me._Label1_5.Location = New System.Drawing.Point(8, 152)
		Me._Label1_5.Name = "_Label1_5"
		Me._Label1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_5.Size = New System.Drawing.Size(145, 17)
		Me._Label1_5.TabIndex = 18
		Me._Label1_5.Text = "Independent  variable #2"
		Me._Label1_4.BackColor = System.Drawing.SystemColors.Window
		Me._Label1_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label1.SetIndex(_Label1_4, CType(4, Short))
		Me._Label1_4.Location = New System.Drawing.Point(8, 120)
		Me._Label1_4.Name = "_Label1_4"
		Me._Label1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_4.Size = New System.Drawing.Size(145, 17)
		Me._Label1_4.TabIndex = 17
		Me._Label1_4.Text = "Number of values"
		Me._Label1_3.BackColor = System.Drawing.SystemColors.Window
		Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label1.SetIndex(_Label1_3, CType(3, Short))
		Me._Label1_3.Location = New System.Drawing.Point(8, 96)
		Me._Label1_3.Name = "_Label1_3"
		Me._Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_3.Size = New System.Drawing.Size(145, 17)
		Me._Label1_3.TabIndex = 16
		Me._Label1_3.Text = "Increment"
		Me._Label1_2.BackColor = System.Drawing.SystemColors.Window
		Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label1.SetIndex(_Label1_2, CType(2, Short))
		Me._Label1_2.Location = New System.Drawing.Point(8, 72)
		Me._Label1_2.Name = "_Label1_2"
		Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_2.Size = New System.Drawing.Size(145, 17)
		Me._Label1_2.TabIndex = 15
		Me._Label1_2.Text = "Initial value"
		Me._Label1_1.BackColor = System.Drawing.SystemColors.Window
		Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label1.SetIndex(_Label1_1, CType(1, Short))
		Me._Label1_1.Location = New System.Drawing.Point(8, 40)
		Me._Label1_1.Name = "_Label1_1"
		Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_1.Size = New System.Drawing.Size(145, 17)
		Me._Label1_1.TabIndex = 14
		Me._Label1_1.Text = "Independent  variable #1"
		Me._Label1_0.BackColor = System.Drawing.SystemColors.Window
		Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._Label1_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label1.SetIndex(_Label1_0, CType(0, Short))
		Me._Label1_0.Location = New System.Drawing.Point(8, 8)
		Me._Label1_0.Name = "_Label1_0"
		Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_0.Size = New System.Drawing.Size(121, 17)
		Me._Label1_0.TabIndex = 13
		Me._Label1_0.Text = "Dependent variable"
		Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 19.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackColor = System.Drawing.SystemColors.Window
		Me.ClientSize = New System.Drawing.Size(447, 340)
		Me.Controls.Add(Command1)
		Me.Controls.Add(_Text1_5)
		Me.Controls.Add(_Text1_4)
		Me.Controls.Add(_Text1_3)
		Me.Controls.Add(_Text1_2)
		Me.Controls.Add(_Text1_1)
		Me.Controls.Add(_Text1_0)
		Me.Controls.Add(Combo3)
		Me.Controls.Add(Combo2)
		Me.Controls.Add(Combo1)
		Me.Controls.Add(Command4)
		Me.Controls.Add(_Label1_8)
		Me.Controls.Add(_Label1_7)
		Me.Controls.Add(_Label1_6)
		Me.Controls.Add(_Label1_5)
		Me.Controls.Add(_Label1_4)
		Me.Controls.Add(_Label1_3)
		Me.Controls.Add(_Label1_2)
		Me.Controls.Add(_Label1_1)
		Me.Controls.Add(_Label1_0)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ForeColor = System.Drawing.SystemColors.WindowText
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(51, 130)
		Me.MaximizeBox = False
		Me.Name = "PRxParametric"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "RECEIVE PHASED ARRAY PARAMETRIC ANALYSIS"
		CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Text1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region
End Class
