<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CFORM
	Inherits System.Windows.Forms.Form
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
	Public WithEvents _txtFIELD_5 As System.Windows.Forms.TextBox
	Public WithEvents _txtFIELD_4 As System.Windows.Forms.TextBox
	Public WithEvents _txtFIELD_3 As System.Windows.Forms.TextBox
	Public WithEvents _txtFIELD_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtFIELD_1 As System.Windows.Forms.TextBox
	Public WithEvents Command4 As System.Windows.Forms.Button
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents _txtFIELD_0 As System.Windows.Forms.TextBox
	Public WithEvents _Label1_5 As System.Windows.Forms.Label
	Public WithEvents _Label1_3 As System.Windows.Forms.Label
	Public WithEvents _Label1_4 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents _Label1_2 As System.Windows.Forms.Label
	Public WithEvents _Label1_1 As System.Windows.Forms.Label
	Public WithEvents _Label1_0 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CFORM))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._txtFIELD_5 = New System.Windows.Forms.TextBox()
        Me._txtFIELD_4 = New System.Windows.Forms.TextBox()
        Me._txtFIELD_3 = New System.Windows.Forms.TextBox()
        Me._txtFIELD_2 = New System.Windows.Forms.TextBox()
        Me._txtFIELD_1 = New System.Windows.Forms.TextBox()
        Me.Command4 = New System.Windows.Forms.Button()
        Me.Command2 = New System.Windows.Forms.Button()
        Me._txtFIELD_0 = New System.Windows.Forms.TextBox()
        Me._Label1_5 = New System.Windows.Forms.Label()
        Me._Label1_3 = New System.Windows.Forms.Label()
        Me._Label1_4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me._Label1_2 = New System.Windows.Forms.Label()
        Me._Label1_1 = New System.Windows.Forms.Label()
        Me._Label1_0 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        '_txtFIELD_5
        '
        Me._txtFIELD_5.AcceptsReturn = True
        Me._txtFIELD_5.BackColor = System.Drawing.SystemColors.Window
        Me._txtFIELD_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFIELD_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFIELD_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtFIELD_5.Location = New System.Drawing.Point(277, 29)
        Me._txtFIELD_5.MaxLength = 5
        Me._txtFIELD_5.Name = "_txtFIELD_5"
        Me._txtFIELD_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFIELD_5.Size = New System.Drawing.Size(73, 26)
        Me._txtFIELD_5.TabIndex = 0
        '
        '_txtFIELD_4
        '
        Me._txtFIELD_4.AcceptsReturn = True
        Me._txtFIELD_4.BackColor = System.Drawing.SystemColors.Window
        Me._txtFIELD_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFIELD_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFIELD_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtFIELD_4.Location = New System.Drawing.Point(236, 93)
        Me._txtFIELD_4.MaxLength = 11
        Me._txtFIELD_4.Name = "_txtFIELD_4"
        Me._txtFIELD_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFIELD_4.Size = New System.Drawing.Size(114, 26)
        Me._txtFIELD_4.TabIndex = 2
        '
        '_txtFIELD_3
        '
        Me._txtFIELD_3.AcceptsReturn = True
        Me._txtFIELD_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtFIELD_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFIELD_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFIELD_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtFIELD_3.Location = New System.Drawing.Point(236, 61)
        Me._txtFIELD_3.MaxLength = 11
        Me._txtFIELD_3.Name = "_txtFIELD_3"
        Me._txtFIELD_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFIELD_3.Size = New System.Drawing.Size(114, 26)
        Me._txtFIELD_3.TabIndex = 1
        '
        '_txtFIELD_2
        '
        Me._txtFIELD_2.AcceptsReturn = True
        Me._txtFIELD_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtFIELD_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFIELD_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFIELD_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtFIELD_2.Location = New System.Drawing.Point(237, 138)
        Me._txtFIELD_2.MaxLength = 5
        Me._txtFIELD_2.Name = "_txtFIELD_2"
        Me._txtFIELD_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFIELD_2.Size = New System.Drawing.Size(113, 26)
        Me._txtFIELD_2.TabIndex = 3
        '
        '_txtFIELD_1
        '
        Me._txtFIELD_1.AcceptsReturn = True
        Me._txtFIELD_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtFIELD_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFIELD_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFIELD_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtFIELD_1.Location = New System.Drawing.Point(277, 201)
        Me._txtFIELD_1.MaxLength = 5
        Me._txtFIELD_1.Name = "_txtFIELD_1"
        Me._txtFIELD_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFIELD_1.Size = New System.Drawing.Size(73, 26)
        Me._txtFIELD_1.TabIndex = 5
        '
        'Command4
        '
        Me.Command4.BackColor = System.Drawing.SystemColors.Control
        Me.Command4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command4.Location = New System.Drawing.Point(95, 239)
        Me.Command4.Name = "Command4"
        Me.Command4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command4.Size = New System.Drawing.Size(65, 25)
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
        Me.Command2.Location = New System.Drawing.Point(10, 239)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(65, 25)
        Me.Command2.TabIndex = 6
        Me.Command2.Text = "&OK"
        Me.Command2.UseVisualStyleBackColor = False
        '
        '_txtFIELD_0
        '
        Me._txtFIELD_0.AcceptsReturn = True
        Me._txtFIELD_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtFIELD_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFIELD_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFIELD_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtFIELD_0.Location = New System.Drawing.Point(277, 169)
        Me._txtFIELD_0.MaxLength = 5
        Me._txtFIELD_0.Name = "_txtFIELD_0"
        Me._txtFIELD_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFIELD_0.Size = New System.Drawing.Size(73, 26)
        Me._txtFIELD_0.TabIndex = 4
        '
        '_Label1_5
        '
        Me._Label1_5.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_5.Location = New System.Drawing.Point(7, 34)
        Me._Label1_5.Name = "_Label1_5"
        Me._Label1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_5.Size = New System.Drawing.Size(225, 17)
        Me._Label1_5.TabIndex = 23
        Me._Label1_5.Text = "number of wires"
        '
        '_Label1_3
        '
        Me._Label1_3.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_3.Location = New System.Drawing.Point(7, 98)
        Me._Label1_3.Name = "_Label1_3"
        Me._Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_3.Size = New System.Drawing.Size(225, 17)
        Me._Label1_3.TabIndex = 22
        Me._Label1_3.Text = "last wire radius"
        '
        '_Label1_4
        '
        Me._Label1_4.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_4.Location = New System.Drawing.Point(7, 66)
        Me._Label1_4.Name = "_Label1_4"
        Me._Label1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_4.Size = New System.Drawing.Size(225, 17)
        Me._Label1_4.TabIndex = 21
        Me._Label1_4.Text = "first wire radius"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Window
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(7, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(258, 18)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Label2"
        '
        '_Label1_2
        '
        Me._Label1_2.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_2.Location = New System.Drawing.Point(7, 138)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_2.Size = New System.Drawing.Size(181, 26)
        Me._Label1_2.TabIndex = 19
        Me._Label1_2.Text = "ratio of wire lengths"
        '
        '_Label1_1
        '
        Me._Label1_1.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_1.Location = New System.Drawing.Point(7, 206)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(225, 17)
        Me._Label1_1.TabIndex = 18
        Me._Label1_1.Text = "last  geometry point"
        '
        '_Label1_0
        '
        Me._Label1_0.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_0.Location = New System.Drawing.Point(7, 174)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(225, 17)
        Me._Label1_0.TabIndex = 13
        Me._Label1_0.Text = "first geometry point"
        '
        'CFORM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(370, 277)
        Me.Controls.Add(Me._txtFIELD_5)
        Me.Controls.Add(Me._txtFIELD_4)
        Me.Controls.Add(Me._txtFIELD_3)
        Me.Controls.Add(Me._txtFIELD_2)
        Me.Controls.Add(Me._txtFIELD_1)
        Me.Controls.Add(Me.Command4)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me._txtFIELD_0)
        Me.Controls.Add(Me._Label1_5)
        Me.Controls.Add(Me._Label1_3)
        Me.Controls.Add(Me._Label1_4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me._Label1_2)
        Me.Controls.Add(Me._Label1_1)
        Me.Controls.Add(Me._Label1_0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(84, 100)
        Me.MaximizeBox = False
        Me.Name = "CFORM"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "TAPERED WIRE"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
