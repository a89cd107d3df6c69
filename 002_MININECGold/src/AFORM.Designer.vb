<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AFORM
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'This form is an MDI child.
        Me.MdiParent = My.Forms.PARENT_Renamed.FindForm()
        My.Forms.PARENT_Renamed.FindForm().Show()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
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
    Public WithEvents _txtFIELD_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtFIELD_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtFIELD_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtFIELD_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtFIELD_1 As System.Windows.Forms.TextBox
    Public WithEvents Command4 As System.Windows.Forms.Button
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents _txtFIELD_0 As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents _Label1_5 As System.Windows.Forms.Label
    Public WithEvents _Label1_4 As System.Windows.Forms.Label
    Public WithEvents _Label1_3 As System.Windows.Forms.Label
    Public WithEvents _Label1_2 As System.Windows.Forms.Label
    Public WithEvents _Label1_1 As System.Windows.Forms.Label
    Public WithEvents _Label1_0 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AFORM))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._txtFIELD_3 = New System.Windows.Forms.TextBox()
        Me._txtFIELD_2 = New System.Windows.Forms.TextBox()
        Me._txtFIELD_5 = New System.Windows.Forms.TextBox()
        Me._txtFIELD_4 = New System.Windows.Forms.TextBox()
        Me._txtFIELD_1 = New System.Windows.Forms.TextBox()
        Me.Command4 = New System.Windows.Forms.Button()
        Me.Command2 = New System.Windows.Forms.Button()
        Me._txtFIELD_0 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me._Label1_5 = New System.Windows.Forms.Label()
        Me._Label1_4 = New System.Windows.Forms.Label()
        Me._Label1_3 = New System.Windows.Forms.Label()
        Me._Label1_2 = New System.Windows.Forms.Label()
        Me._Label1_1 = New System.Windows.Forms.Label()
        Me._Label1_0 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        '_txtFIELD_3
        '
        Me._txtFIELD_3.AcceptsReturn = True
        Me._txtFIELD_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtFIELD_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFIELD_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFIELD_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtFIELD_3.Location = New System.Drawing.Point(223, 123)
        Me._txtFIELD_3.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me._txtFIELD_3.MaxLength = 11
        Me._txtFIELD_3.Name = "_txtFIELD_3"
        Me._txtFIELD_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFIELD_3.Size = New System.Drawing.Size(112, 26)
        Me._txtFIELD_3.TabIndex = 3
        '
        '_txtFIELD_2
        '
        Me._txtFIELD_2.AcceptsReturn = True
        Me._txtFIELD_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtFIELD_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFIELD_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFIELD_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtFIELD_2.Location = New System.Drawing.Point(223, 91)
        Me._txtFIELD_2.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me._txtFIELD_2.MaxLength = 11
        Me._txtFIELD_2.Name = "_txtFIELD_2"
        Me._txtFIELD_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFIELD_2.Size = New System.Drawing.Size(112, 26)
        Me._txtFIELD_2.TabIndex = 2
        '
        '_txtFIELD_5
        '
        Me._txtFIELD_5.AcceptsReturn = True
        Me._txtFIELD_5.BackColor = System.Drawing.SystemColors.Window
        Me._txtFIELD_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFIELD_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFIELD_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtFIELD_5.Location = New System.Drawing.Point(268, 191)
        Me._txtFIELD_5.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me._txtFIELD_5.MaxLength = 5
        Me._txtFIELD_5.Name = "_txtFIELD_5"
        Me._txtFIELD_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFIELD_5.Size = New System.Drawing.Size(67, 26)
        Me._txtFIELD_5.TabIndex = 5
        '
        '_txtFIELD_4
        '
        Me._txtFIELD_4.AcceptsReturn = True
        Me._txtFIELD_4.BackColor = System.Drawing.SystemColors.Window
        Me._txtFIELD_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFIELD_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFIELD_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtFIELD_4.Location = New System.Drawing.Point(268, 155)
        Me._txtFIELD_4.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me._txtFIELD_4.MaxLength = 5
        Me._txtFIELD_4.Name = "_txtFIELD_4"
        Me._txtFIELD_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFIELD_4.Size = New System.Drawing.Size(67, 26)
        Me._txtFIELD_4.TabIndex = 4
        '
        '_txtFIELD_1
        '
        Me._txtFIELD_1.AcceptsReturn = True
        Me._txtFIELD_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtFIELD_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtFIELD_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtFIELD_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtFIELD_1.Location = New System.Drawing.Point(223, 59)
        Me._txtFIELD_1.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me._txtFIELD_1.MaxLength = 11
        Me._txtFIELD_1.Name = "_txtFIELD_1"
        Me._txtFIELD_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFIELD_1.Size = New System.Drawing.Size(112, 26)
        Me._txtFIELD_1.TabIndex = 1
        '
        'Command4
        '
        Me.Command4.BackColor = System.Drawing.SystemColors.Control
        Me.Command4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Command4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command4.Location = New System.Drawing.Point(85, 215)
        Me.Command4.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.Command4.Name = "Command4"
        Me.Command4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command4.Size = New System.Drawing.Size(63, 24)
        Me.Command4.TabIndex = 8
        Me.Command4.TabStop = False
        Me.Command4.Text = "&Cancel"
        Me.Command4.UseVisualStyleBackColor = False
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.SystemColors.Control
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Command2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(9, 215)
        Me.Command2.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(63, 24)
        Me.Command2.TabIndex = 7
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
        Me._txtFIELD_0.Location = New System.Drawing.Point(223, 27)
        Me._txtFIELD_0.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me._txtFIELD_0.MaxLength = 11
        Me._txtFIELD_0.Name = "_txtFIELD_0"
        Me._txtFIELD_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtFIELD_0.Size = New System.Drawing.Size(112, 26)
        Me._txtFIELD_0.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Window
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(9, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(233, 16)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Label2"
        '
        '_Label1_5
        '
        Me._Label1_5.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_5.Location = New System.Drawing.Point(9, 188)
        Me._Label1_5.Name = "_Label1_5"
        Me._Label1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_5.Size = New System.Drawing.Size(193, 16)
        Me._Label1_5.TabIndex = 10
        Me._Label1_5.Text = "number of segments/wire"
        '
        '_Label1_4
        '
        Me._Label1_4.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_4.Location = New System.Drawing.Point(9, 128)
        Me._Label1_4.Name = "_Label1_4"
        Me._Label1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_4.Size = New System.Drawing.Size(108, 16)
        Me._Label1_4.TabIndex = 11
        Me._Label1_4.Text = "wire radius"
        '
        '_Label1_3
        '
        Me._Label1_3.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_3.Location = New System.Drawing.Point(9, 98)
        Me._Label1_3.Name = "_Label1_3"
        Me._Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_3.Size = New System.Drawing.Size(108, 16)
        Me._Label1_3.TabIndex = 12
        Me._Label1_3.Text = "arc radius"
        '
        '_Label1_2
        '
        Me._Label1_2.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_2.Location = New System.Drawing.Point(9, 158)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_2.Size = New System.Drawing.Size(148, 16)
        Me._Label1_2.TabIndex = 13
        Me._Label1_2.Text = "number of wires"
        '
        '_Label1_1
        '
        Me._Label1_1.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_1.Location = New System.Drawing.Point(9, 68)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(183, 16)
        Me._Label1_1.TabIndex = 14
        Me._Label1_1.Text = "second end angle (deg)"
        '
        '_Label1_0
        '
        Me._Label1_0.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_0.Location = New System.Drawing.Point(9, 38)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(173, 16)
        Me._Label1_0.TabIndex = 9
        Me._Label1_0.Text = "first end angle (deg)"
        '
        'AFORM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(362, 249)
        Me.Controls.Add(Me._txtFIELD_3)
        Me.Controls.Add(Me._txtFIELD_2)
        Me.Controls.Add(Me._txtFIELD_5)
        Me.Controls.Add(Me._txtFIELD_4)
        Me.Controls.Add(Me._txtFIELD_1)
        Me.Controls.Add(Me.Command4)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me._txtFIELD_0)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me._Label1_5)
        Me.Controls.Add(Me._Label1_4)
        Me.Controls.Add(Me._Label1_3)
        Me.Controls.Add(Me._Label1_2)
        Me.Controls.Add(Me._Label1_1)
        Me.Controls.Add(Me._Label1_0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 89)
        Me.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AFORM"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "WIRE ARC"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
