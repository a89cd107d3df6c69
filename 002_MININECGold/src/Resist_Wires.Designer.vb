<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Resist_Wires
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        InitializeComponent()
        'This form is an MDI child.
        Me.MdiParent = My.Forms.PARENT_Renamed.FindForm()
        My.Forms.PARENT_Renamed.FindForm().Show()
    End Sub

    Public WithEvents _txtFIELD_0, _txtFIELD_1 As System.Windows.Forms.TextBox
    Public WithEvents Label1, Label3, Label4 As System.Windows.Forms.Label
    Public WithEvents List1 As System.Windows.Forms.ListBox
    Public WithEvents Command1, Command4 As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New Label With {.Text = "Wire    Resistivity     Inductance", .Location = New Point(8, 6), .Size = New Size(360, 18)}
        Me.List1 = New ListBox With {.Location = New Point(8, 26), .Size = New Size(360, 184), .TabIndex = 2}
        Me.Label3 = New Label With {.Text = "Resistivity (ohm-meter)", .Location = New Point(8, 220), .Size = New Size(220, 18)}
        Me._txtFIELD_0 = New TextBox With {.Location = New Point(234, 218), .Size = New Size(134, 22), .MaxLength = 11, .TabIndex = 0}
        Me.Label4 = New Label With {.Text = "Inductance (henries/meter)", .Location = New Point(8, 248), .Size = New Size(220, 18)}
        Me._txtFIELD_1 = New TextBox With {.Location = New Point(234, 246), .Size = New Size(134, 22), .MaxLength = 11, .TabIndex = 1}
        Me.Command1 = New Button With {.Text = "&OK", .Location = New Point(8, 282), .Size = New Size(70, 28), .TabIndex = 3, .UseVisualStyleBackColor = False}
        Me.Command4 = New Button With {.Text = "&Cancel", .Location = New Point(89, 282), .Size = New Size(80, 28), .TabIndex = 4, .UseVisualStyleBackColor = False}
        Me.SuspendLayout()
        Me.Controls.AddRange(New Control() {Label1, List1, Label3, _txtFIELD_0, Label4, _txtFIELD_1, Command1, Command4})
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(378, 320)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Resist_Wires"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "LOADING INDIVIDUAL WIRES"
        Me.ResumeLayout(False)
    End Sub
End Class
