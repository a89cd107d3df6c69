<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PSynthesis
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        InitializeComponent()
        'This form is an MDI child.
        Me.MdiParent = My.Forms.PARENT_Renamed.FindForm()
        My.Forms.PARENT_Renamed.FindForm().Show()
    End Sub

    Public WithEvents List1 As System.Windows.Forms.ListBox
    Public WithEvents _txtINPUT_0, _txtINPUT_1, _txtINPUT_2, _txtINPUT_3 As System.Windows.Forms.TextBox
    Public WithEvents _LABEL_0, _Label1_0, _Label1_1, _Label1_2, _Label1_3, _Label1_4, NUMINDEX As System.Windows.Forms.Label
    Public WithEvents COMPONENT, Command4, Command7 As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._LABEL_0 = New Label With {.Text = "Source Port   Zenith Azimuth Magnitude Phase", .Location = New Point(9, 6), .Size = New Size(460, 18)}
        Me.List1 = New ListBox With {.Location = New Point(9, 26), .Size = New Size(460, 110), .TabIndex = 0}
        Me.NUMINDEX = New Label With {.Location = New Point(9, 142), .Size = New Size(460, 18)}
        Me._Label1_0 = New Label With {.Text = "Direction: zenith (degrees)", .Location = New Point(9, 170), .Size = New Size(330, 18)}
        Me._Label1_1 = New Label With {.Text = "Direction: azimuth (degrees)", .Location = New Point(9, 198), .Size = New Size(330, 18)}
        Me._Label1_2 = New Label With {.Text = "Wanted field: magnitude (r x E, volts)", .Location = New Point(9, 226), .Size = New Size(330, 18)}
        Me._Label1_3 = New Label With {.Text = "Wanted field: phase (degrees)", .Location = New Point(9, 254), .Size = New Size(330, 18)}
        Me._Label1_4 = New Label With {.Text = "Field component", .Location = New Point(9, 282), .Size = New Size(330, 18)}
        Me._txtINPUT_0 = New TextBox With {.Location = New Point(349, 168), .Size = New Size(120, 22), .MaxLength = 3, .TabIndex = 1}
        Me._txtINPUT_1 = New TextBox With {.Location = New Point(349, 196), .Size = New Size(120, 22), .MaxLength = 3, .TabIndex = 2}
        Me._txtINPUT_2 = New TextBox With {.Location = New Point(349, 224), .Size = New Size(120, 22), .MaxLength = 11, .TabIndex = 3}
        Me._txtINPUT_3 = New TextBox With {.Location = New Point(349, 252), .Size = New Size(120, 22), .MaxLength = 11, .TabIndex = 4}
        Me.COMPONENT = New Button With {.Location = New Point(349, 278), .Size = New Size(120, 26), .TabIndex = 5, .UseVisualStyleBackColor = False}
        Me.Command4 = New Button With {.Text = "&Compute", .Location = New Point(9, 318), .Size = New Size(100, 28), .TabIndex = 6, .UseVisualStyleBackColor = False}
        Me.Command7 = New Button With {.Text = "&Cancel", .Location = New Point(389, 318), .Size = New Size(80, 28), .TabIndex = 7, .UseVisualStyleBackColor = False}
        Me.SuspendLayout()
        Me.Controls.AddRange(New Control() {_LABEL_0, List1, NUMINDEX, _Label1_0, _Label1_1, _Label1_2, _Label1_3, _Label1_4, _
            _txtINPUT_0, _txtINPUT_1, _txtINPUT_2, _txtINPUT_3, COMPONENT, Command4, Command7})
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(480, 358)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PSynthesis"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "PATTERN SYNTHESIS"
        Me.ResumeLayout(False)
    End Sub
End Class
