<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FOOTING
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		'Add any initialization after the InitializeComponent() call
        MdiParent = PARENT_Renamed.FindForm
        PARENT_Renamed.FindForm.Show()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
            If Not components Is Nothing Then components.Dispose()
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents _txtFIELD_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtFIELD_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtFIELD_1 As System.Windows.Forms.TextBox
    Public WithEvents Command4 As System.Windows.Forms.Button
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents _txtFIELD_0 As System.Windows.Forms.TextBox
    Public WithEvents _Label1_0 As System.Windows.Forms.Label
    Public WithEvents _Label1_3 As System.Windows.Forms.Label
    Public WithEvents _Label1_2 As System.Windows.Forms.Label
    Public WithEvents _Label1_1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FOOTING))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._txtFIELD_3 = New System.Windows.Forms.TextBox
        Me._txtFIELD_2 = New System.Windows.Forms.TextBox
        Me._txtFIELD_1 = New System.Windows.Forms.TextBox
        Me.Command4 = New System.Windows.Forms.Button
        Me.Command2 = New System.Windows.Forms.Button
        Me._txtFIELD_0 = New System.Windows.Forms.TextBox
        Me._Label1_0 = New System.Windows.Forms.Label
        Me._Label1_3 = New System.Windows.Forms.Label
        Me._Label1_2 = New System.Windows.Forms.Label
        Me._Label1_1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        '_txtFIELD_3
        '
        Me._txtFIELD_3.AcceptsReturn = True
        Me._txtFIELD_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtFIELD_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFIELD_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFIELD_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtFIELD_3.Location = New System.Drawing.Point(216, 104)
        Me._txtFIELD_3.MaxLength = 11
        Me._txtFIELD_3.Name = "_txtFIELD_3"
        Me._txtFIELD_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFIELD_3.Size = New System.Drawing.Size(113, 26)
        Me._txtFIELD_3.TabIndex = 3
        '
        '_txtFIELD_2
        '
        Me._txtFIELD_2.AcceptsReturn = True
        Me._txtFIELD_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtFIELD_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFIELD_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFIELD_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtFIELD_2.Location = New System.Drawing.Point(216, 72)
        Me._txtFIELD_2.MaxLength = 11
        Me._txtFIELD_2.Name = "_txtFIELD_2"
        Me._txtFIELD_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFIELD_2.Size = New System.Drawing.Size(113, 26)
        Me._txtFIELD_2.TabIndex = 2
        '
        '_txtFIELD_1
        '
        Me._txtFIELD_1.AcceptsReturn = True
        Me._txtFIELD_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtFIELD_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFIELD_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFIELD_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtFIELD_1.Location = New System.Drawing.Point(216, 40)
        Me._txtFIELD_1.MaxLength = 11
        Me._txtFIELD_1.Name = "_txtFIELD_1"
        Me._txtFIELD_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFIELD_1.Size = New System.Drawing.Size(113, 26)
        Me._txtFIELD_1.TabIndex = 1
        '
        'Command4
        '
        Me.Command4.AutoSize = True
        Me.Command4.BackColor = System.Drawing.SystemColors.Control
        Me.Command4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command4.Location = New System.Drawing.Point(131, 136)
        Me.Command4.Name = "Command4"
        Me.Command4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command4.Size = New System.Drawing.Size(92, 36)
        Me.Command4.TabIndex = 6
        Me.Command4.Text = "&Cancel"
        Me.Command4.UseVisualStyleBackColor = False
        '
        'Command2
        '
        Me.Command2.AutoSize = True
        Me.Command2.BackColor = System.Drawing.SystemColors.Control
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(8, 136)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(115, 36)
        Me.Command2.TabIndex = 4
        Me.Command2.Text = "&COMPUTE"
        Me.Command2.UseVisualStyleBackColor = False
        '
        '_txtFIELD_0
        '
        Me._txtFIELD_0.AcceptsReturn = True
        Me._txtFIELD_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtFIELD_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFIELD_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFIELD_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtFIELD_0.Location = New System.Drawing.Point(216, 8)
        Me._txtFIELD_0.MaxLength = 11
        Me._txtFIELD_0.Name = "_txtFIELD_0"
        Me._txtFIELD_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFIELD_0.Size = New System.Drawing.Size(113, 26)
        Me._txtFIELD_0.TabIndex = 0
        '
        '_Label1_0
        '
        Me._Label1_0.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_0.Location = New System.Drawing.Point(8, 8)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(178, 17)
        Me._Label1_0.TabIndex = 7
        Me._Label1_0.Text = "conductivity (mmhos/m)"
        '
        '_Label1_3
        '
        Me._Label1_3.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_3.Location = New System.Drawing.Point(8, 104)
        Me._Label1_3.Name = "_Label1_3"
        Me._Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_3.Size = New System.Drawing.Size(201, 17)
        Me._Label1_3.TabIndex = 9
        Me._Label1_3.Text = "leg concrete radius (meters)"
        '
        '_Label1_2
        '
        Me._Label1_2.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_2.Location = New System.Drawing.Point(8, 72)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_2.Size = New System.Drawing.Size(145, 17)
        Me._Label1_2.TabIndex = 10
        Me._Label1_2.Text = "side length (meters)"
        '
        '_Label1_1
        '
        Me._Label1_1.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_1.Location = New System.Drawing.Point(8, 40)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(201, 17)
        Me._Label1_1.TabIndex = 8
        Me._Label1_1.Text = "relative dielectric constant"
        '
        'FOOTING
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(362, 193)
        Me.Controls.Add(Me._txtFIELD_3)
        Me.Controls.Add(Me._txtFIELD_2)
        Me.Controls.Add(Me._txtFIELD_1)
        Me.Controls.Add(Me.Command4)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me._txtFIELD_0)
        Me.Controls.Add(Me._Label1_0)
        Me.Controls.Add(Me._Label1_3)
        Me.Controls.Add(Me._Label1_2)
        Me.Controls.Add(Me._Label1_1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 119)
        Me.MaximizeBox = False
        Me.Name = "FOOTING"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "TOWER FOOTING IMPEDANCE"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
