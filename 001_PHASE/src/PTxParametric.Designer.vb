<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PTxParametric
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
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Command4 As System.Windows.Forms.Button
    Public WithEvents Combo1 As System.Windows.Forms.ComboBox
    Public WithEvents Combo2 As System.Windows.Forms.ComboBox
    Public WithEvents Combo3 As System.Windows.Forms.ComboBox
    Public WithEvents _Text1_0 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_1 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_2 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_3 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_4 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_5 As System.Windows.Forms.TextBox
    Public WithEvents _Label1_0 As System.Windows.Forms.Label
    Public WithEvents _Label1_1 As System.Windows.Forms.Label
    Public WithEvents _Label1_2 As System.Windows.Forms.Label
    Public WithEvents _Label1_3 As System.Windows.Forms.Label
    Public WithEvents _Label1_4 As System.Windows.Forms.Label
    Public WithEvents _Label1_5 As System.Windows.Forms.Label
    Public WithEvents _Label1_6 As System.Windows.Forms.Label
    Public WithEvents _Label1_7 As System.Windows.Forms.Label
    Public WithEvents _Label1_8 As System.Windows.Forms.Label
    Public WithEvents Label1 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents Text1 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.Command4 = New System.Windows.Forms.Button()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.Combo2 = New System.Windows.Forms.ComboBox()
        Me.Combo3 = New System.Windows.Forms.ComboBox()
        Me._Text1_0 = New System.Windows.Forms.TextBox()
        Me._Text1_1 = New System.Windows.Forms.TextBox()
        Me._Text1_2 = New System.Windows.Forms.TextBox()
        Me._Text1_3 = New System.Windows.Forms.TextBox()
        Me._Text1_4 = New System.Windows.Forms.TextBox()
        Me._Text1_5 = New System.Windows.Forms.TextBox()
        Me._Label1_0 = New System.Windows.Forms.Label()
        Me._Label1_1 = New System.Windows.Forms.Label()
        Me._Label1_2 = New System.Windows.Forms.Label()
        Me._Label1_3 = New System.Windows.Forms.Label()
        Me._Label1_4 = New System.Windows.Forms.Label()
        Me._Label1_5 = New System.Windows.Forms.Label()
        Me._Label1_6 = New System.Windows.Forms.Label()
        Me._Label1_7 = New System.Windows.Forms.Label()
        Me._Label1_8 = New System.Windows.Forms.Label()
        Me.Label1 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Text1 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Text1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Command1
        '
        Me.Command1.Location = New System.Drawing.Point(262, 230)
        Me.Command1.Size = New System.Drawing.Size(100, 25)
        Me.Command1.TabStop = False
        Me.Command1.Text = "Compute"
        '
        'Command4
        '
        Me.Command4.Location = New System.Drawing.Point(368, 230)
        Me.Command4.Size = New System.Drawing.Size(65, 25)
        Me.Command4.TabStop = False
        Me.Command4.Text = "&Cancel"
        '
        'Combo1
        '
        Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo1.Location = New System.Drawing.Point(184, 8)
        Me.Combo1.Size = New System.Drawing.Size(193, 26)
        Me.Combo1.TabStop = False
        '
        'Combo2
        '
        Me.Combo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo2.Location = New System.Drawing.Point(184, 40)
        Me.Combo2.Size = New System.Drawing.Size(193, 26)
        Me.Combo2.TabStop = False
        '
        'Combo3
        '
        Me.Combo3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo3.Location = New System.Drawing.Point(184, 152)
        Me.Combo3.Size = New System.Drawing.Size(193, 26)
        Me.Combo3.TabStop = False
        '
        '_Text1_0
        '
        Me.Text1.SetIndex(Me._Text1_0, CType(0, Short))
        Me._Text1_0.Location = New System.Drawing.Point(184, 72)
        Me._Text1_0.Size = New System.Drawing.Size(113, 26)
        Me._Text1_0.TabIndex = 0
        '
        '_Text1_1
        '
        Me.Text1.SetIndex(Me._Text1_1, CType(1, Short))
        Me._Text1_1.Location = New System.Drawing.Point(184, 96)
        Me._Text1_1.Size = New System.Drawing.Size(113, 26)
        Me._Text1_1.TabIndex = 1
        '
        '_Text1_2
        '
        Me.Text1.SetIndex(Me._Text1_2, CType(2, Short))
        Me._Text1_2.Location = New System.Drawing.Point(184, 120)
        Me._Text1_2.Size = New System.Drawing.Size(65, 26)
        Me._Text1_2.TabIndex = 2
        '
        '_Text1_3
        '
        Me.Text1.SetIndex(Me._Text1_3, CType(3, Short))
        Me._Text1_3.Location = New System.Drawing.Point(184, 184)
        Me._Text1_3.Size = New System.Drawing.Size(113, 26)
        Me._Text1_3.TabIndex = 3
        '
        '_Text1_4
        '
        Me.Text1.SetIndex(Me._Text1_4, CType(4, Short))
        Me._Text1_4.Location = New System.Drawing.Point(184, 208)
        Me._Text1_4.Size = New System.Drawing.Size(113, 26)
        Me._Text1_4.TabIndex = 4
        '
        '_Text1_5
        '
        Me.Text1.SetIndex(Me._Text1_5, CType(5, Short))
        Me._Text1_5.Location = New System.Drawing.Point(184, 232)
        Me._Text1_5.Size = New System.Drawing.Size(65, 26)
        Me._Text1_5.TabIndex = 5
        '
        '_Label1_0
        '
        Me.Label1.SetIndex(Me._Label1_0, CType(0, Short))
        Me._Label1_0.Location = New System.Drawing.Point(8, 8)
        Me._Label1_0.Size = New System.Drawing.Size(170, 20)
        Me._Label1_0.Text = "Dependent variable"
        '
        '_Label1_1
        '
        Me.Label1.SetIndex(Me._Label1_1, CType(1, Short))
        Me._Label1_1.Location = New System.Drawing.Point(8, 40)
        Me._Label1_1.Size = New System.Drawing.Size(170, 20)
        Me._Label1_1.Text = "Independent  variable #1"
        '
        '_Label1_2
        '
        Me.Label1.SetIndex(Me._Label1_2, CType(2, Short))
        Me._Label1_2.Location = New System.Drawing.Point(8, 72)
        Me._Label1_2.Size = New System.Drawing.Size(170, 20)
        Me._Label1_2.Text = "Initial value"
        '
        '_Label1_3
        '
        Me.Label1.SetIndex(Me._Label1_3, CType(3, Short))
        Me._Label1_3.Location = New System.Drawing.Point(8, 96)
        Me._Label1_3.Size = New System.Drawing.Size(170, 20)
        Me._Label1_3.Text = "Increment"
        '
        '_Label1_4
        '
        Me.Label1.SetIndex(Me._Label1_4, CType(4, Short))
        Me._Label1_4.Location = New System.Drawing.Point(8, 120)
        Me._Label1_4.Size = New System.Drawing.Size(170, 20)
        Me._Label1_4.Text = "Number of values"
        '
        '_Label1_5
        '
        Me.Label1.SetIndex(Me._Label1_5, CType(5, Short))
        Me._Label1_5.Location = New System.Drawing.Point(8, 152)
        Me._Label1_5.Size = New System.Drawing.Size(170, 20)
        Me._Label1_5.Text = "Independent  variable #2"
        '
        '_Label1_6
        '
        Me.Label1.SetIndex(Me._Label1_6, CType(6, Short))
        Me._Label1_6.Location = New System.Drawing.Point(8, 184)
        Me._Label1_6.Size = New System.Drawing.Size(170, 20)
        Me._Label1_6.Text = "Initial value"
        '
        '_Label1_7
        '
        Me.Label1.SetIndex(Me._Label1_7, CType(7, Short))
        Me._Label1_7.Location = New System.Drawing.Point(8, 208)
        Me._Label1_7.Size = New System.Drawing.Size(170, 20)
        Me._Label1_7.Text = "Increment"
        '
        '_Label1_8
        '
        Me.Label1.SetIndex(Me._Label1_8, CType(8, Short))
        Me._Label1_8.Location = New System.Drawing.Point(8, 232)
        Me._Label1_8.Size = New System.Drawing.Size(170, 20)
        Me._Label1_8.Text = "Number of values"
        '
        'PTxParametric
        '
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(447, 258)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.Command4)
        Me.Controls.Add(Me.Combo1)
        Me.Controls.Add(Me.Combo2)
        Me.Controls.Add(Me.Combo3)
        Me.Controls.Add(Me._Text1_0)
        Me.Controls.Add(Me._Text1_1)
        Me.Controls.Add(Me._Text1_2)
        Me.Controls.Add(Me._Text1_3)
        Me.Controls.Add(Me._Text1_4)
        Me.Controls.Add(Me._Text1_5)
        Me.Controls.Add(Me._Label1_0)
        Me.Controls.Add(Me._Label1_1)
        Me.Controls.Add(Me._Label1_2)
        Me.Controls.Add(Me._Label1_3)
        Me.Controls.Add(Me._Label1_4)
        Me.Controls.Add(Me._Label1_5)
        Me.Controls.Add(Me._Label1_6)
        Me.Controls.Add(Me._Label1_7)
        Me.Controls.Add(Me._Label1_8)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "PTxParametric"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "TRANSMIT PHASED ARRAY PARAMETRIC ANALYSIS"
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Text1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region
End Class
