<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MultiRxArray
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
        Me.MdiParent = My.Forms.PARENT_Renamed.FindForm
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
	Public WithEvents _txtFIELD_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtFIELD_1 As System.Windows.Forms.TextBox
	Public WithEvents Command4 As System.Windows.Forms.Button
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents _txtFIELD_0 As System.Windows.Forms.TextBox
	Public WithEvents _Label1_2 As System.Windows.Forms.Label
	Public WithEvents _Label1_1 As System.Windows.Forms.Label
	Public WithEvents _Label1_0 As System.Windows.Forms.Label
    Public WithEvents Label1 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents txtFIELD As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MultiRxArray))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._txtFIELD_2 = New System.Windows.Forms.TextBox()
        Me._txtFIELD_1 = New System.Windows.Forms.TextBox()
        Me.Command4 = New System.Windows.Forms.Button()
        Me.Command2 = New System.Windows.Forms.Button()
        Me._txtFIELD_0 = New System.Windows.Forms.TextBox()
        Me._Label1_2 = New System.Windows.Forms.Label()
        Me._Label1_1 = New System.Windows.Forms.Label()
        Me._Label1_0 = New System.Windows.Forms.Label()
        Me.Label1 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.txtFIELD = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFIELD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_txtFIELD_2
        '
        Me._txtFIELD_2.AcceptsReturn = True
        Me._txtFIELD_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtFIELD_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFIELD_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFIELD_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFIELD.SetIndex(Me._txtFIELD_2, CType(2, Short))
        Me._txtFIELD_2.Location = New System.Drawing.Point(156, 66)
        Me._txtFIELD_2.MaxLength = 11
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
        Me.txtFIELD.SetIndex(Me._txtFIELD_1, CType(1, Short))
        Me._txtFIELD_1.Location = New System.Drawing.Point(156, 37)
        Me._txtFIELD_1.MaxLength = 11
        Me._txtFIELD_1.Name = "_txtFIELD_1"
        Me._txtFIELD_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFIELD_1.Size = New System.Drawing.Size(113, 26)
        Me._txtFIELD_1.TabIndex = 1
        '
        'Command4
        '
        Me.Command4.BackColor = System.Drawing.Color.LightBlue
        Me.Command4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command4.Location = New System.Drawing.Point(156, 100)
        Me.Command4.Name = "Command4"
        Me.Command4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command4.Size = New System.Drawing.Size(65, 25)
        Me.Command4.TabIndex = 16
        Me.Command4.TabStop = False
        Me.Command4.Text = "Cancel"
        Me.Command4.UseVisualStyleBackColor = False
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.Color.LightBlue
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(13, 100)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(125, 25)
        Me.Command2.TabIndex = 14
        Me.Command2.TabStop = False
        Me.Command2.Text = "Compute"
        Me.Command2.UseVisualStyleBackColor = False
        '
        '_txtFIELD_0
        '
        Me._txtFIELD_0.AcceptsReturn = True
        Me._txtFIELD_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtFIELD_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFIELD_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFIELD_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFIELD.SetIndex(Me._txtFIELD_0, CType(0, Short))
        Me._txtFIELD_0.Location = New System.Drawing.Point(156, 8)
        Me._txtFIELD_0.MaxLength = 11
        Me._txtFIELD_0.Name = "_txtFIELD_0"
        Me._txtFIELD_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFIELD_0.Size = New System.Drawing.Size(113, 26)
        Me._txtFIELD_0.TabIndex = 0
        '
        '_Label1_2
        '
        Me._Label1_2.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.SetIndex(Me._Label1_2, CType(2, Short))
        Me._Label1_2.Location = New System.Drawing.Point(13, 68)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_2.Size = New System.Drawing.Size(143, 17)
        Me._Label1_2.TabIndex = 21
        Me._Label1_2.Text = "number of arrays"
        '
        '_Label1_1
        '
        Me._Label1_1.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.SetIndex(Me._Label1_1, CType(1, Short))
        Me._Label1_1.Location = New System.Drawing.Point(13, 41)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(150, 17)
        Me._Label1_1.TabIndex = 22
        Me._Label1_1.Text = "highest frequency (GHz)"
        '
        '_Label1_0
        '
        Me._Label1_0.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.SetIndex(Me._Label1_0, CType(0, Short))
        Me._Label1_0.Location = New System.Drawing.Point(13, 13)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(150, 17)
        Me._Label1_0.TabIndex = 17
        Me._Label1_0.Text = "lowest frequency (GHZ)"
        '
        'MultiRxArray
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(335, 160)
        Me.Controls.Add(Me._txtFIELD_2)
        Me.Controls.Add(Me._txtFIELD_1)
        Me.Controls.Add(Me.Command4)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me._txtFIELD_0)
        Me.Controls.Add(Me._Label1_2)
        Me.Controls.Add(Me._Label1_1)
        Me.Controls.Add(Me._Label1_0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(51, 130)
        Me.MaximizeBox = False
        Me.Name = "MultiRxArray"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "MULTIPLE Rx PHASED ARRAYS"
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFIELD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
