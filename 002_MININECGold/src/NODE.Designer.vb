<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NODE
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        InitializeComponent()
        'This form is an MDI child.
        Me.MdiParent = My.Forms.PARENT_Renamed.FindForm()
        My.Forms.PARENT_Renamed.FindForm().Show()
    End Sub

    Public WithEvents _txtINPUT_0, _txtINPUT_1, _txtINPUT_2 As System.Windows.Forms.TextBox
    Public WithEvents _LABEL_0, _LABEL_1, _LABEL_2, _LABEL_3, _LABEL_4, _LABEL_5, _LABEL_6, NUMINDEX As System.Windows.Forms.Label
    Public WithEvents cmdUNIT, cmdCOOR, cmdENV As System.Windows.Forms.ComboBox
    Public WithEvents List1 As System.Windows.Forms.ListBox
    Public WithEvents Command1, Command2, Command3, Command4, Command7 As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._LABEL_0 = New Label With {.Location = New Point(8, 6), .Size = New Size(470, 18)}
        Me.List1 = New ListBox With {.Location = New Point(8, 26), .Size = New Size(470, 170), .TabIndex = 11}
        Me.NUMINDEX = New Label With {.Location = New Point(8, 202), .Size = New Size(200, 18)}
        Me._LABEL_1 = New Label With {.Location = New Point(8, 224), .Size = New Size(115, 18)}
        Me._LABEL_2 = New Label With {.Location = New Point(128, 224), .Size = New Size(115, 18)}
        Me._LABEL_3 = New Label With {.Location = New Point(248, 224), .Size = New Size(115, 18)}
        Me._txtINPUT_0 = New TextBox With {.Text = "0.0", .Location = New Point(8, 244), .Size = New Size(110, 22), .MaxLength = 11, .TabIndex = 0}
        Me._txtINPUT_1 = New TextBox With {.Text = "0.0", .Location = New Point(128, 244), .Size = New Size(110, 22), .MaxLength = 11, .TabIndex = 1}
        Me._txtINPUT_2 = New TextBox With {.Text = "0.0", .Location = New Point(248, 244), .Size = New Size(110, 22), .MaxLength = 11, .TabIndex = 2}
        Me._LABEL_4 = New Label With {.Text = "Units", .Location = New Point(8, 276), .Size = New Size(115, 18)}
        Me._LABEL_5 = New Label With {.Text = "Coordinates", .Location = New Point(128, 276), .Size = New Size(115, 18)}
        Me._LABEL_6 = New Label With {.Text = "Environment", .Location = New Point(248, 276), .Size = New Size(130, 18)}
        Me.cmdUNIT = New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(8, 296), .Size = New Size(115, 24), .TabIndex = 6}
        Me.cmdCOOR = New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(128, 296), .Size = New Size(115, 24), .TabIndex = 7}
        Me.cmdENV = New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(248, 296), .Size = New Size(130, 24), .TabIndex = 8}
        Me.Command1 = New Button With {.Text = "&Add", .Location = New Point(392, 220), .Size = New Size(86, 26), .TabIndex = 3, .UseVisualStyleBackColor = False}
        Me.Command2 = New Button With {.Text = "&Modify", .Location = New Point(392, 250), .Size = New Size(86, 26), .TabIndex = 4, .UseVisualStyleBackColor = False}
        Me.Command3 = New Button With {.Text = "&Delete", .Location = New Point(392, 280), .Size = New Size(86, 26), .TabIndex = 5, .UseVisualStyleBackColor = False}
        Me.Command4 = New Button With {.Text = "&OK", .Location = New Point(8, 334), .Size = New Size(70, 28), .TabIndex = 9, .UseVisualStyleBackColor = False}
        Me.Command7 = New Button With {.Text = "&Cancel", .Location = New Point(89, 334), .Size = New Size(80, 28), .TabIndex = 10, .UseVisualStyleBackColor = False}
        Me.SuspendLayout()
        Me.Controls.AddRange(New Control() {_LABEL_0, List1, NUMINDEX, _LABEL_1, _LABEL_2, _LABEL_3, _txtINPUT_0, _txtINPUT_1, _txtINPUT_2, _
            _LABEL_4, _LABEL_5, _LABEL_6, cmdUNIT, cmdCOOR, cmdENV, Command1, Command2, Command3, Command4, Command7})
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(488, 372)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "NODE"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "GEOMETRY POINTS"
        Me.ResumeLayout(False)
    End Sub
End Class
