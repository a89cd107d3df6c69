<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GUIDE
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        InitializeComponent()
        'This form is an MDI child.
        Me.MdiParent = My.Forms.PARENT_Renamed.FindForm()
        My.Forms.PARENT_Renamed.FindForm().Show()
    End Sub

    Public WithEvents _txtFIELD_0, _txtFIELD_1, _txtFIELD_2, _txtFIELD_3, _txtFIELD_4, _txtFIELD_5, _txtFIELD_6, _txtFIELD_7, _txtFIELD_8, _txtFIELD_9, _txtFIELD_10 As System.Windows.Forms.TextBox
    Public WithEvents _Label1_0, _Label1_1, _Label1_2, _Label1_3, _Label1_4, _Label1_5, _Label1_6, _Label1_7 As System.Windows.Forms.Label
    Public WithEvents Command1, Command4 As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._Label1_6 = New Label With {.Text = "warning", .Location = New Point(300, 6), .Size = New Size(90, 18)}
        Me._Label1_7 = New Label With {.Text = "error", .Location = New Point(400, 6), .Size = New Size(90, 18)}
        Me._Label1_0 = New Label With {.Text = "maximum segment length / wavelength", .Location = New Point(9, 30), .Size = New Size(285, 18)}
        Me._Label1_1 = New Label With {.Text = "minimum segment length / radius", .Location = New Point(9, 58), .Size = New Size(285, 18)}
        Me._Label1_2 = New Label With {.Text = "maximum radius / wavelength", .Location = New Point(9, 86), .Size = New Size(285, 18)}
        Me._Label1_3 = New Label With {.Text = "maximum junction segment length ratio", .Location = New Point(9, 114), .Size = New Size(285, 18)}
        Me._Label1_4 = New Label With {.Text = "maximum junction radius ratio", .Location = New Point(9, 142), .Size = New Size(285, 18)}
        Me._Label1_5 = New Label With {.Text = "wire placement: radii multiplier (0 off)", .Location = New Point(9, 170), .Size = New Size(285, 18)}
        Me._txtFIELD_0 = New TextBox With {.Location = New Point(300, 28), .Size = New Size(90, 22), .MaxLength = 11, .TabIndex = 0}
        Me._txtFIELD_1 = New TextBox With {.Location = New Point(400, 28), .Size = New Size(90, 22), .MaxLength = 11, .TabIndex = 1}
        Me._txtFIELD_2 = New TextBox With {.Location = New Point(300, 56), .Size = New Size(90, 22), .MaxLength = 11, .TabIndex = 2}
        Me._txtFIELD_3 = New TextBox With {.Location = New Point(400, 56), .Size = New Size(90, 22), .MaxLength = 11, .TabIndex = 3}
        Me._txtFIELD_4 = New TextBox With {.Location = New Point(300, 84), .Size = New Size(90, 22), .MaxLength = 11, .TabIndex = 4}
        Me._txtFIELD_5 = New TextBox With {.Location = New Point(400, 84), .Size = New Size(90, 22), .MaxLength = 11, .TabIndex = 5}
        Me._txtFIELD_6 = New TextBox With {.Location = New Point(300, 112), .Size = New Size(90, 22), .MaxLength = 11, .TabIndex = 6}
        Me._txtFIELD_7 = New TextBox With {.Location = New Point(400, 112), .Size = New Size(90, 22), .MaxLength = 11, .TabIndex = 7}
        Me._txtFIELD_8 = New TextBox With {.Location = New Point(300, 140), .Size = New Size(90, 22), .MaxLength = 11, .TabIndex = 8}
        Me._txtFIELD_9 = New TextBox With {.Location = New Point(400, 140), .Size = New Size(90, 22), .MaxLength = 11, .TabIndex = 9}
        Me._txtFIELD_10 = New TextBox With {.Location = New Point(400, 168), .Size = New Size(90, 22), .MaxLength = 11, .TabIndex = 10}
        Me.Command1 = New Button With {.Text = "&OK", .Location = New Point(9, 204), .Size = New Size(70, 28), .TabIndex = 11, .UseVisualStyleBackColor = False}
        Me.Command4 = New Button With {.Text = "&Cancel", .Location = New Point(90, 204), .Size = New Size(80, 28), .TabIndex = 12, .UseVisualStyleBackColor = False}
        Me.SuspendLayout()
        Me.Controls.AddRange(New Control() {_Label1_0, _Label1_1, _Label1_2, _Label1_3, _Label1_4, _Label1_5, _Label1_6, _Label1_7, _
            _txtFIELD_0, _txtFIELD_1, _txtFIELD_2, _txtFIELD_3, _txtFIELD_4, _txtFIELD_5, _txtFIELD_6, _txtFIELD_7, _txtFIELD_8, _txtFIELD_9, _txtFIELD_10, Command1, Command4})
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(500, 242)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "GUIDE"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "GEOMETRY GUIDELINES"
        Me.ResumeLayout(False)
    End Sub
End Class
