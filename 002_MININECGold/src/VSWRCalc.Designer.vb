<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VSWRCalc
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents _txtSYMMETRY_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtSYMMETRY_0 As System.Windows.Forms.TextBox
    Public WithEvents Command3 As System.Windows.Forms.Button
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents _txtSYMMETRY_2 As System.Windows.Forms.TextBox
    Public WithEvents _Label1_2 As System.Windows.Forms.Label
    Public WithEvents _Label1_1 As System.Windows.Forms.Label
    Public WithEvents _Label1_0 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VSWRCalc))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._txtSYMMETRY_1 = New System.Windows.Forms.TextBox
        Me._txtSYMMETRY_0 = New System.Windows.Forms.TextBox
        Me.Command3 = New System.Windows.Forms.Button
        Me.Command1 = New System.Windows.Forms.Button
        Me._txtSYMMETRY_2 = New System.Windows.Forms.TextBox
        Me._Label1_2 = New System.Windows.Forms.Label
        Me._Label1_1 = New System.Windows.Forms.Label
        Me._Label1_0 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        '_txtSYMMETRY_1
        '
        Me._txtSYMMETRY_1.AcceptsReturn = True
        Me._txtSYMMETRY_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtSYMMETRY_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSYMMETRY_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSYMMETRY_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtSYMMETRY_1.Location = New System.Drawing.Point(8, 72)
        Me._txtSYMMETRY_1.MaxLength = 11
        Me._txtSYMMETRY_1.Name = "_txtSYMMETRY_1"
        Me._txtSYMMETRY_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSYMMETRY_1.Size = New System.Drawing.Size(113, 26)
        Me._txtSYMMETRY_1.TabIndex = 2
        '
        '_txtSYMMETRY_0
        '
        Me._txtSYMMETRY_0.AcceptsReturn = True
        Me._txtSYMMETRY_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtSYMMETRY_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSYMMETRY_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSYMMETRY_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtSYMMETRY_0.Location = New System.Drawing.Point(8, 24)
        Me._txtSYMMETRY_0.MaxLength = 11
        Me._txtSYMMETRY_0.Name = "_txtSYMMETRY_0"
        Me._txtSYMMETRY_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSYMMETRY_0.Size = New System.Drawing.Size(113, 26)
        Me._txtSYMMETRY_0.TabIndex = 1
        '
        'Command3
        '
        Me.Command3.BackColor = System.Drawing.SystemColors.Control
        Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Command3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command3.Location = New System.Drawing.Point(96, 152)
        Me.Command3.Name = "Command3"
        Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command3.Size = New System.Drawing.Size(81, 25)
        Me.Command3.TabIndex = 2
        Me.Command3.TabStop = False
        Me.Command3.Text = "&Cancel"
        Me.Command3.UseVisualStyleBackColor = False
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Command1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(8, 152)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(81, 25)
        Me.Command1.TabIndex = 4
        Me.Command1.Text = "&OK"
        Me.Command1.UseVisualStyleBackColor = False
        '
        '_txtSYMMETRY_2
        '
        Me._txtSYMMETRY_2.AcceptsReturn = True
        Me._txtSYMMETRY_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtSYMMETRY_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSYMMETRY_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSYMMETRY_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtSYMMETRY_2.Location = New System.Drawing.Point(8, 120)
        Me._txtSYMMETRY_2.MaxLength = 5
        Me._txtSYMMETRY_2.Name = "_txtSYMMETRY_2"
        Me._txtSYMMETRY_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSYMMETRY_2.Size = New System.Drawing.Size(65, 26)
        Me._txtSYMMETRY_2.TabIndex = 3
        '
        '_Label1_2
        '
        Me._Label1_2.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_2.Location = New System.Drawing.Point(8, 104)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_2.Size = New System.Drawing.Size(133, 17)
        Me._Label1_2.TabIndex = 7
        Me._Label1_2.Text = "Number of Steps"
        '
        '_Label1_1
        '
        Me._Label1_1.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_1.Location = New System.Drawing.Point(8, 56)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(133, 17)
        Me._Label1_1.TabIndex = 6
        Me._Label1_1.Text = "VSWR Step Size"
        '
        '_Label1_0
        '
        Me._Label1_0.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_0.Location = New System.Drawing.Point(8, 8)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(113, 17)
        Me._Label1_0.TabIndex = 3
        Me._Label1_0.Text = "Initial VSWR"
        '
        'VSWRCalc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(232, 196)
        Me.Controls.Add(Me._txtSYMMETRY_1)
        Me.Controls.Add(Me._txtSYMMETRY_0)
        Me.Controls.Add(Me.Command3)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me._txtSYMMETRY_2)
        Me.Controls.Add(Me._Label1_2)
        Me.Controls.Add(Me._Label1_1)
        Me.Controls.Add(Me._Label1_0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(73, 135)
        Me.MaximizeBox = False
        Me.Name = "VSWRCalc"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "VSWR ANALYSIS"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
