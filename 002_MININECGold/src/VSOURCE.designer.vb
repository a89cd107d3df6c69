<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VSOURCE
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Public ToolTip1 As System.Windows.Forms.ToolTip
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.MdiParent = PARENT_Renamed.FindForm()
        PARENT_Renamed.FindForm.Show()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Public WithEvents SOURCETYPE As System.Windows.Forms.Button
    Public WithEvents Command7 As System.Windows.Forms.Button
    Public WithEvents Command4 As System.Windows.Forms.Button
    Public WithEvents Command3 As System.Windows.Forms.Button
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents _txtINPUT_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtINPUT_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtINPUT_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtINPUT_0 As System.Windows.Forms.TextBox
    Public WithEvents List1 As System.Windows.Forms.ListBox
    Public WithEvents TYPELabel As System.Windows.Forms.Label
    Public WithEvents _Label1_3 As System.Windows.Forms.Label
    Public WithEvents _Label1_2 As System.Windows.Forms.Label
    Public WithEvents _Label1_1 As System.Windows.Forms.Label
    Public WithEvents _Label1_0 As System.Windows.Forms.Label
    Public WithEvents NUMINDEX As System.Windows.Forms.Label
    Public WithEvents _LABEL_0 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VSOURCE))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SOURCETYPE = New System.Windows.Forms.Button
        Me.Command7 = New System.Windows.Forms.Button
        Me.Command4 = New System.Windows.Forms.Button
        Me.Command3 = New System.Windows.Forms.Button
        Me.Command2 = New System.Windows.Forms.Button
        Me.Command1 = New System.Windows.Forms.Button
        Me._txtINPUT_3 = New System.Windows.Forms.TextBox
        Me._txtINPUT_2 = New System.Windows.Forms.TextBox
        Me._txtINPUT_1 = New System.Windows.Forms.TextBox
        Me._txtINPUT_0 = New System.Windows.Forms.TextBox
        Me.List1 = New System.Windows.Forms.ListBox
        Me.TYPELabel = New System.Windows.Forms.Label
        Me._Label1_3 = New System.Windows.Forms.Label
        Me._Label1_2 = New System.Windows.Forms.Label
        Me._Label1_1 = New System.Windows.Forms.Label
        Me._Label1_0 = New System.Windows.Forms.Label
        Me.NUMINDEX = New System.Windows.Forms.Label
        Me._LABEL_0 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'SOURCETYPE
        '
        Me.SOURCETYPE.BackColor = System.Drawing.SystemColors.Window
        Me.SOURCETYPE.Cursor = System.Windows.Forms.Cursors.Default
        Me.SOURCETYPE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SOURCETYPE.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SOURCETYPE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SOURCETYPE.Location = New System.Drawing.Point(93, 155)
        Me.SOURCETYPE.Name = "SOURCETYPE"
        Me.SOURCETYPE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SOURCETYPE.Size = New System.Drawing.Size(102, 25)
        Me.SOURCETYPE.TabIndex = 2
        Me.SOURCETYPE.UseVisualStyleBackColor = False
        '
        'Command7
        '
        Me.Command7.BackColor = System.Drawing.SystemColors.Control
        Me.Command7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Command7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command7.Location = New System.Drawing.Point(93, 234)
        Me.Command7.Name = "Command7"
        Me.Command7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command7.Size = New System.Drawing.Size(73, 25)
        Me.Command7.TabIndex = 9
        Me.Command7.TabStop = False
        Me.Command7.Text = "&Cancel"
        Me.Command7.UseVisualStyleBackColor = False
        '
        'Command4
        '
        Me.Command4.BackColor = System.Drawing.SystemColors.Control
        Me.Command4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Command4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command4.Location = New System.Drawing.Point(8, 234)
        Me.Command4.Name = "Command4"
        Me.Command4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command4.Size = New System.Drawing.Size(73, 25)
        Me.Command4.TabIndex = 12
        Me.Command4.TabStop = False
        Me.Command4.Text = "&OK"
        Me.Command4.UseVisualStyleBackColor = False
        '
        'Command3
        '
        Me.Command3.BackColor = System.Drawing.SystemColors.Control
        Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Command3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command3.Location = New System.Drawing.Point(286, 233)
        Me.Command3.Name = "Command3"
        Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command3.Size = New System.Drawing.Size(73, 25)
        Me.Command3.TabIndex = 13
        Me.Command3.TabStop = False
        Me.Command3.Text = "&Delete"
        Me.Command3.UseVisualStyleBackColor = False
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.SystemColors.Control
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Command2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(286, 193)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(73, 25)
        Me.Command2.TabIndex = 14
        Me.Command2.TabStop = False
        Me.Command2.Text = "&Modify"
        Me.Command2.UseVisualStyleBackColor = False
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Command1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(286, 156)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(73, 25)
        Me.Command1.TabIndex = 5
        Me.Command1.TabStop = False
        Me.Command1.Text = "&Add"
        Me.Command1.UseVisualStyleBackColor = False
        '
        '_txtINPUT_3
        '
        Me._txtINPUT_3.AcceptsReturn = True
        Me._txtINPUT_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtINPUT_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtINPUT_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtINPUT_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtINPUT_3.Location = New System.Drawing.Point(156, 206)
        Me._txtINPUT_3.MaxLength = 11
        Me._txtINPUT_3.Name = "_txtINPUT_3"
        Me._txtINPUT_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtINPUT_3.Size = New System.Drawing.Size(113, 26)
        Me._txtINPUT_3.TabIndex = 4
        '
        '_txtINPUT_2
        '
        Me._txtINPUT_2.AcceptsReturn = True
        Me._txtINPUT_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtINPUT_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtINPUT_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtINPUT_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtINPUT_2.Location = New System.Drawing.Point(8, 202)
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
        Me._txtINPUT_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtINPUT_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtINPUT_1.Location = New System.Drawing.Point(8, 350)
        Me._txtINPUT_1.MaxLength = 5
        Me._txtINPUT_1.Name = "_txtINPUT_1"
        Me._txtINPUT_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtINPUT_1.Size = New System.Drawing.Size(65, 26)
        Me._txtINPUT_1.TabIndex = 1
        '
        '_txtINPUT_0
        '
        Me._txtINPUT_0.AcceptsReturn = True
        Me._txtINPUT_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtINPUT_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtINPUT_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtINPUT_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtINPUT_0.Location = New System.Drawing.Point(8, 155)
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
        Me.List1.Location = New System.Drawing.Point(10, 50)
        Me.List1.Name = "List1"
        Me.List1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List1.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.List1.Size = New System.Drawing.Size(349, 76)
        Me.List1.TabIndex = 6
        Me.List1.TabStop = False
        '
        'TYPELabel
        '
        Me.TYPELabel.BackColor = System.Drawing.SystemColors.Window
        Me.TYPELabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.TYPELabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TYPELabel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TYPELabel.Location = New System.Drawing.Point(93, 136)
        Me.TYPELabel.Name = "TYPELabel"
        Me.TYPELabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TYPELabel.Size = New System.Drawing.Size(114, 17)
        Me.TYPELabel.TabIndex = 19
        Me.TYPELabel.Text = "Source type"
        '
        '_Label1_3
        '
        Me._Label1_3.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_3.Location = New System.Drawing.Point(156, 186)
        Me._Label1_3.Name = "_Label1_3"
        Me._Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_3.Size = New System.Drawing.Size(113, 17)
        Me._Label1_3.TabIndex = 18
        Me._Label1_3.Text = "Phase (degrees)"
        '
        '_Label1_2
        '
        Me._Label1_2.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_2.Location = New System.Drawing.Point(8, 186)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_2.Size = New System.Drawing.Size(145, 17)
        Me._Label1_2.TabIndex = 17
        Me._Label1_2.Text = "Magnitude (volts)"
        '
        '_Label1_1
        '
        Me._Label1_1.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_1.Location = New System.Drawing.Point(8, 332)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(84, 17)
        Me._Label1_1.TabIndex = 16
        Me._Label1_1.Text = "Sector"
        '
        '_Label1_0
        '
        Me._Label1_0.BackColor = System.Drawing.SystemColors.Window
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_0.Location = New System.Drawing.Point(11, 137)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(64, 17)
        Me._Label1_0.TabIndex = 15
        Me._Label1_0.Text = "Port"
        '
        'NUMINDEX
        '
        Me.NUMINDEX.BackColor = System.Drawing.SystemColors.Window
        Me.NUMINDEX.Cursor = System.Windows.Forms.Cursors.Default
        Me.NUMINDEX.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUMINDEX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NUMINDEX.Location = New System.Drawing.Point(8, 10)
        Me.NUMINDEX.Name = "NUMINDEX"
        Me.NUMINDEX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NUMINDEX.Size = New System.Drawing.Size(185, 17)
        Me.NUMINDEX.TabIndex = 8
        '
        '_LABEL_0
        '
        Me._LABEL_0.BackColor = System.Drawing.SystemColors.Window
        Me._LABEL_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LABEL_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LABEL_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._LABEL_0.Location = New System.Drawing.Point(8, 31)
        Me._LABEL_0.Name = "_LABEL_0"
        Me._LABEL_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LABEL_0.Size = New System.Drawing.Size(359, 17)
        Me._LABEL_0.TabIndex = 7
        Me._LABEL_0.Text = " label(0)"
        '
        'VSOURCE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(436, 323)
        Me.Controls.Add(Me.SOURCETYPE)
        Me.Controls.Add(Me.Command7)
        Me.Controls.Add(Me.Command4)
        Me.Controls.Add(Me.Command3)
        Me.Controls.Add(Me.Command2)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me._txtINPUT_3)
        Me.Controls.Add(Me._txtINPUT_2)
        Me.Controls.Add(Me._txtINPUT_1)
        Me.Controls.Add(Me._txtINPUT_0)
        Me.Controls.Add(Me.List1)
        Me.Controls.Add(Me.TYPELabel)
        Me.Controls.Add(Me._Label1_3)
        Me.Controls.Add(Me._Label1_2)
        Me.Controls.Add(Me._Label1_1)
        Me.Controls.Add(Me._Label1_0)
        Me.Controls.Add(Me.NUMINDEX)
        Me.Controls.Add(Me._LABEL_0)
        Me.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(80, 109)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "VSOURCE"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "VOLTAGE/CURRENT SOURCES"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
