<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FARRAY
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        InitializeComponent()
        'This form is an MDI child.
        Me.MdiParent = My.Forms.PARENT_Renamed.FindForm()
        My.Forms.PARENT_Renamed.FindForm().Show()
    End Sub

    Public WithEvents List1 As System.Windows.Forms.ListBox
    Public WithEvents _txtINPUT_0, _txtINPUT_1, _txtINPUT_2 As System.Windows.Forms.TextBox
    Public WithEvents _LABEL_0, _Label1_0, _Label1_1, _Label1_2, _Label1_3, NUMINDEX As System.Windows.Forms.Label
    Public WithEvents PEAKRMS, Command1, Command4, Command7 As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._LABEL_0 = New Label With {.Text = "Tower  Port   Wire   Magnitude   Phase", .Location = New Point(9, 6), .Size = New Size(420, 18)}
        Me.List1 = New ListBox With {.Location = New Point(9, 26), .Size = New Size(420, 110), .TabIndex = 0}
        Me.NUMINDEX = New Label With {.Location = New Point(9, 142), .Size = New Size(420, 18)}
        Me._Label1_0 = New Label With {.Text = "Field ratio magnitude", .Location = New Point(9, 170), .Size = New Size(290, 18)}
        Me._Label1_1 = New Label With {.Text = "Field ratio phase (degrees)", .Location = New Point(9, 198), .Size = New Size(290, 18)}
        Me._Label1_2 = New Label With {.Text = "Input power (watts, 0 = as computed)", .Location = New Point(9, 226), .Size = New Size(290, 18)}
        Me._Label1_3 = New Label With {.Text = "Voltages and currents", .Location = New Point(9, 254), .Size = New Size(290, 18)}
        Me._txtINPUT_0 = New TextBox With {.Location = New Point(309, 168), .Size = New Size(120, 22), .MaxLength = 11, .TabIndex = 1}
        Me._txtINPUT_1 = New TextBox With {.Location = New Point(309, 196), .Size = New Size(120, 22), .MaxLength = 11, .TabIndex = 2}
        Me._txtINPUT_2 = New TextBox With {.Location = New Point(309, 224), .Size = New Size(120, 22), .MaxLength = 11, .TabIndex = 3}
        Me.PEAKRMS = New Button With {.Location = New Point(309, 250), .Size = New Size(120, 26), .TabIndex = 4, .UseVisualStyleBackColor = False}
        Me.Command4 = New Button With {.Text = "&Compute", .Location = New Point(9, 290), .Size = New Size(100, 28), .TabIndex = 5, .UseVisualStyleBackColor = False}
        Me.Command1 = New Button With {.Text = "Current &moments", .Location = New Point(120, 290), .Size = New Size(160, 28), .TabIndex = 6, .UseVisualStyleBackColor = False}
        Me.Command7 = New Button With {.Text = "&Cancel", .Location = New Point(349, 290), .Size = New Size(80, 28), .TabIndex = 7, .UseVisualStyleBackColor = False}
        Me.SuspendLayout()
        Me.Controls.AddRange(New Control() {_LABEL_0, List1, NUMINDEX, _Label1_0, _Label1_1, _Label1_2, _Label1_3, _
            _txtINPUT_0, _txtINPUT_1, _txtINPUT_2, PEAKRMS, Command4, Command1, Command7})
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(440, 330)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FARRAY"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "MEDIUM WAVE ARRAY SYNTHESIS"
        Me.ResumeLayout(False)
    End Sub
End Class
