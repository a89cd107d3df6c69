<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PWAVE
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        InitializeComponent()
        'This form is an MDI child.
        Me.MdiParent = My.Forms.PARENT_Renamed.FindForm()
        My.Forms.PARENT_Renamed.FindForm().Show()
    End Sub

    Public WithEvents _txtFIELD_0, _txtFIELD_1, _txtFIELD_2, _txtFIELD_3, _txtFIELD_4, _txtFIELD_5, _txtFIELD_6, _txtFIELD_7 As System.Windows.Forms.TextBox
    Public WithEvents _Label1_0, _Label1_1, _Label1_2, _Label1_3, _Label1_4, _Label1_5, _Label1_6, _Label1_7 As System.Windows.Forms.Label
    Public WithEvents Command1, Command4 As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._Label1_0 = New Label With {.Text = "zenith angle (deg)", .Location = New Point(9, 10), .Size = New Size(230, 18)}
        Me._Label1_1 = New Label With {.Text = "   increment (deg)", .Location = New Point(9, 38), .Size = New Size(230, 18)}
        Me._Label1_2 = New Label With {.Text = "   number of angles", .Location = New Point(9, 66), .Size = New Size(230, 18)}
        Me._Label1_3 = New Label With {.Text = "azimuth angle (deg)", .Location = New Point(9, 94), .Size = New Size(230, 18)}
        Me._Label1_4 = New Label With {.Text = "   increment (deg)", .Location = New Point(9, 122), .Size = New Size(230, 18)}
        Me._Label1_5 = New Label With {.Text = "   number of angles", .Location = New Point(9, 150), .Size = New Size(230, 18)}
        Me._Label1_6 = New Label With {.Text = "polarization angle (deg)", .Location = New Point(9, 178), .Size = New Size(230, 18)}
        Me._Label1_7 = New Label With {.Text = "magnitude (volts/meter)", .Location = New Point(9, 206), .Size = New Size(230, 18)}
        Me._txtFIELD_0 = New TextBox With {.Location = New Point(245, 8), .Size = New Size(110, 22), .MaxLength = 11, .TabIndex = 0}
        Me._txtFIELD_1 = New TextBox With {.Location = New Point(245, 36), .Size = New Size(110, 22), .MaxLength = 11, .TabIndex = 1}
        Me._txtFIELD_2 = New TextBox With {.Location = New Point(245, 64), .Size = New Size(110, 22), .MaxLength = 5, .TabIndex = 2}
        Me._txtFIELD_3 = New TextBox With {.Location = New Point(245, 92), .Size = New Size(110, 22), .MaxLength = 11, .TabIndex = 3}
        Me._txtFIELD_4 = New TextBox With {.Location = New Point(245, 120), .Size = New Size(110, 22), .MaxLength = 11, .TabIndex = 4}
        Me._txtFIELD_5 = New TextBox With {.Location = New Point(245, 148), .Size = New Size(110, 22), .MaxLength = 5, .TabIndex = 5}
        Me._txtFIELD_6 = New TextBox With {.Location = New Point(245, 176), .Size = New Size(110, 22), .MaxLength = 11, .TabIndex = 6}
        Me._txtFIELD_7 = New TextBox With {.Location = New Point(245, 204), .Size = New Size(110, 22), .MaxLength = 11, .TabIndex = 7}
        Me.Command1 = New Button With {.Text = "&OK", .Location = New Point(9, 240), .Size = New Size(70, 28), .TabIndex = 8, .UseVisualStyleBackColor = False}
        Me.Command4 = New Button With {.Text = "&Cancel", .Location = New Point(90, 240), .Size = New Size(80, 28), .TabIndex = 9, .UseVisualStyleBackColor = False}
        Me.SuspendLayout()
        Me.Controls.AddRange(New Control() {_Label1_0, _Label1_1, _Label1_2, _Label1_3, _Label1_4, _Label1_5, _Label1_6, _Label1_7, _
            _txtFIELD_0, _txtFIELD_1, _txtFIELD_2, _txtFIELD_3, _txtFIELD_4, _txtFIELD_5, _txtFIELD_6, _txtFIELD_7, Command1, Command4})
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(368, 280)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PWAVE"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "PLANE WAVE SOURCE"
        Me.ResumeLayout(False)
    End Sub
End Class
