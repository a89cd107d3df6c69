<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LOADS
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
    Public WithEvents _txtINPUT_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtINPUT_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtINPUT_3 As System.Windows.Forms.TextBox
    Public WithEvents Command7 As System.Windows.Forms.Button
    Public WithEvents Command4 As System.Windows.Forms.Button
    Public WithEvents Command3 As System.Windows.Forms.Button
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents _txtINPUT_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtINPUT_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtINPUT_0 As System.Windows.Forms.TextBox
    Public WithEvents List1 As System.Windows.Forms.ListBox
    Public WithEvents _Label1_5 As System.Windows.Forms.Label
    Public WithEvents _Label1_4 As System.Windows.Forms.Label
    Public WithEvents _Label1_3 As System.Windows.Forms.Label
    Public WithEvents _Label1_2 As System.Windows.Forms.Label
    Public WithEvents _Label1_1 As System.Windows.Forms.Label
    Public WithEvents _Label1_0 As System.Windows.Forms.Label
    Public WithEvents NUMINDEX As System.Windows.Forms.Label
    Public WithEvents LabelList As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LOADS))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._txtINPUT_5 = New System.Windows.Forms.TextBox()
        Me._txtINPUT_4 = New System.Windows.Forms.TextBox()
        Me._txtINPUT_3 = New System.Windows.Forms.TextBox()
        Me.Command7 = New System.Windows.Forms.Button()
        Me.Command4 = New System.Windows.Forms.Button()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.Command1 = New System.Windows.Forms.Button()
        Me._txtINPUT_2 = New System.Windows.Forms.TextBox()
        Me._txtINPUT_1 = New System.Windows.Forms.TextBox()
        Me._txtINPUT_0 = New System.Windows.Forms.TextBox()
        Me.List1 = New System.Windows.Forms.ListBox()
        Me._Label1_5 = New System.Windows.Forms.Label()
        Me._Label1_4 = New System.Windows.Forms.Label()
        Me._Label1_3 = New System.Windows.Forms.Label()
        Me._Label1_2 = New System.Windows.Forms.Label()
        Me._Label1_1 = New System.Windows.Forms.Label()
        Me._Label1_0 = New System.Windows.Forms.Label()
        Me.NUMINDEX = New System.Windows.Forms.Label()
        Me.LabelList = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        '_txtINPUT_5
        '
        Me._txtINPUT_5.AcceptsReturn = True
        Me._txtINPUT_5.BackColor = System.Drawing.SystemColors.Window
        Me._txtINPUT_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtINPUT_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtINPUT_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtINPUT_5.Location = New System.Drawing.Point(288, 251)
        Me._txtINPUT_5.MaxLength = 5
        Me._txtINPUT_5.Name = "_txtINPUT_5"
        Me._txtINPUT_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtINPUT_5.Size = New System.Drawing.Size(65, 26)
        Me._txtINPUT_5.TabIndex = 5
        '
        '_txtINPUT_4
        '
        Me._txtINPUT_4.AcceptsReturn = True
        Me._txtINPUT_4.BackColor = System.Drawing.SystemColors.Window
        Me._txtINPUT_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtINPUT_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtINPUT_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtINPUT_4.Location = New System.Drawing.Point(144, 251)
        Me._txtINPUT_4.MaxLength = 11
        Me._txtINPUT_4.Name = "_txtINPUT_4"
        Me._txtINPUT_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtINPUT_4.Size = New System.Drawing.Size(113, 26)
        Me._txtINPUT_4.TabIndex = 4
        '
        '_txtINPUT_3
        '
        Me._txtINPUT_3.AcceptsReturn = True
        Me._txtINPUT_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtINPUT_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtINPUT_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtINPUT_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtINPUT_3.Location = New System.Drawing.Point(11, 251)
        Me._txtINPUT_3.MaxLength = 11
        Me._txtINPUT_3.Name = "_txtINPUT_3"
        Me._txtINPUT_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtINPUT_3.Size = New System.Drawing.Size(113, 26)
        Me._txtINPUT_3.TabIndex = 3
        '
        'Command7
        '
        Me.Command7.BackColor = System.Drawing.SystemColors.Control
        Me.Command7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Command7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command7.Location = New System.Drawing.Point(97, 283)
        Me.Command7.Name = "Command7"
        Me.Command7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command7.Size = New System.Drawing.Size(81, 25)
        Me.Command7.TabIndex = 10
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
        Me.Command4.Location = New System.Drawing.Point(11, 283)
        Me.Command4.Name = "Command4"
        Me.Command4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command4.Size = New System.Drawing.Size(81, 25)
        Me.Command4.TabIndex = 13
        Me.Command4.TabStop = False
        Me.Command4.Text = "&OK"
        Me.Command4.UseVisualStyleBackColor = False
        '
        'Command3
        '
        Me.Command3.BackColor = System.Drawing.SystemColors.Control
        Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Command3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command3.Location = New System.Drawing.Point(481, 254)
        Me.Command3.Name = "Command3"
        Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command3.Size = New System.Drawing.Size(81, 25)
        Me.Command3.TabIndex = 14
        Me.Command3.TabStop = False
        Me.Command3.Text = "&Delete"
        Me.Command3.UseVisualStyleBackColor = False
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.SystemColors.Control
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Command2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(481, 216)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(81, 25)
        Me.Command2.TabIndex = 15
        Me.Command2.TabStop = False
        Me.Command2.Text = "&Modify"
        Me.Command2.UseVisualStyleBackColor = False
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Command1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(481, 179)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(81, 25)
        Me.Command1.TabIndex = 6
        Me.Command1.TabStop = False
        Me.Command1.Text = "&Add"
        Me.Command1.UseVisualStyleBackColor = False
        '
        '_txtINPUT_2
        '
        Me._txtINPUT_2.AcceptsReturn = True
        Me._txtINPUT_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtINPUT_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtINPUT_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtINPUT_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtINPUT_2.Location = New System.Drawing.Point(288, 203)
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
        Me._txtINPUT_1.Location = New System.Drawing.Point(144, 203)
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
        Me._txtINPUT_0.Location = New System.Drawing.Point(11, 203)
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
        Me.List1.Location = New System.Drawing.Point(11, 48)
        Me.List1.Name = "List1"
        Me.List1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List1.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.List1.Size = New System.Drawing.Size(551, 124)
        Me.List1.TabIndex = 7
        Me.List1.TabStop = False
        '
        '_Label1_5
        '
        Me._Label1_5.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_5.Location = New System.Drawing.Point(288, 235)
        Me._Label1_5.Name = "_Label1_5"
        Me._Label1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_5.Size = New System.Drawing.Size(121, 17)
        Me._Label1_5.TabIndex = 21
        Me._Label1_5.Text = "Passive circuit #"
        '
        '_Label1_4
        '
        Me._Label1_4.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_4.Location = New System.Drawing.Point(144, 235)
        Me._Label1_4.Name = "_Label1_4"
        Me._Label1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_4.Size = New System.Drawing.Size(121, 17)
        Me._Label1_4.TabIndex = 20
        Me._Label1_4.Text = "Capacitance (uF)"
        '
        '_Label1_3
        '
        Me._Label1_3.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_3.Location = New System.Drawing.Point(11, 235)
        Me._Label1_3.Name = "_Label1_3"
        Me._Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_3.Size = New System.Drawing.Size(121, 17)
        Me._Label1_3.TabIndex = 19
        Me._Label1_3.Text = "Inductance (mH)"
        '
        '_Label1_2
        '
        Me._Label1_2.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_2.Location = New System.Drawing.Point(288, 187)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_2.Size = New System.Drawing.Size(129, 17)
        Me._Label1_2.TabIndex = 18
        Me._Label1_2.Text = "Reactance (ohms)"
        '
        '_Label1_1
        '
        Me._Label1_1.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_1.Location = New System.Drawing.Point(144, 187)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(121, 17)
        Me._Label1_1.TabIndex = 17
        Me._Label1_1.Text = "Resistance (ohms)"
        '
        '_Label1_0
        '
        Me._Label1_0.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_0.Location = New System.Drawing.Point(11, 187)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(121, 17)
        Me._Label1_0.TabIndex = 16
        Me._Label1_0.Text = "Load current port"
        '
        'NUMINDEX
        '
        Me.NUMINDEX.BackColor = System.Drawing.SystemColors.Window
        Me.NUMINDEX.Cursor = System.Windows.Forms.Cursors.Default
        Me.NUMINDEX.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUMINDEX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NUMINDEX.Location = New System.Drawing.Point(11, 8)
        Me.NUMINDEX.Name = "NUMINDEX"
        Me.NUMINDEX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NUMINDEX.Size = New System.Drawing.Size(185, 17)
        Me.NUMINDEX.TabIndex = 9
        '
        'LabelList
        '
        Me.LabelList.BackColor = System.Drawing.SystemColors.Window
        Me.LabelList.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelList.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LabelList.Location = New System.Drawing.Point(11, 32)
        Me.LabelList.Name = "LabelList"
        Me.LabelList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelList.Size = New System.Drawing.Size(545, 17)
        Me.LabelList.TabIndex = 8
        '
        'LOADS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(667, 370)
        Me.Controls.Add(Me._txtINPUT_5)
        Me.Controls.Add(Me._txtINPUT_4)
        Me.Controls.Add(Me._txtINPUT_3)
        Me.Controls.Add(Me.Command7)
        Me.Controls.Add(Me.Command4)
        Me.Controls.Add(Me.Command3)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me._txtINPUT_2)
        Me.Controls.Add(Me._txtINPUT_1)
        Me.Controls.Add(Me._txtINPUT_0)
        Me.Controls.Add(Me.List1)
        Me.Controls.Add(Me._Label1_5)
        Me.Controls.Add(Me._Label1_4)
        Me.Controls.Add(Me._Label1_3)
        Me.Controls.Add(Me._Label1_2)
        Me.Controls.Add(Me._Label1_1)
        Me.Controls.Add(Me._Label1_0)
        Me.Controls.Add(Me.NUMINDEX)
        Me.Controls.Add(Me.LabelList)
        Me.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(12, 114)
        Me.MaximizeBox = False
        Me.Name = "LOADS"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "PASSIVE LOADS"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
