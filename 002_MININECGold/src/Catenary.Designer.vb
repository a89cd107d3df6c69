<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Catenary
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        InitializeComponent()
        'This form is an MDI child.
        Me.MdiParent = My.Forms.PARENT_Renamed.FindForm()
        My.Forms.PARENT_Renamed.FindForm().Show()
    End Sub

    Public WithEvents _txtFIELD_0, _txtFIELD_1, _txtFIELD_2, _txtFIELD_3, _txtFIELD_4, _txtFIELD_5, _txtFIELD_6, _txtFIELD_7, _txtFIELD_8 As System.Windows.Forms.TextBox
    Public WithEvents _Label1_0, _Label1_1, _Label1_2, _Label1_3, _Label1_4, _Label1_5, _Label1_6, _Label1_7, _Label1_8, Label2 As System.Windows.Forms.Label
    Public WithEvents Command2, Command4 As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._Label1_0 = New Label With {.Text = "end 1: X", .Location = New Point(9, 34), .Size = New Size(210, 18)}
        Me._Label1_1 = New Label With {.Text = "end 1: Y", .Location = New Point(9, 62), .Size = New Size(210, 18)}
        Me._Label1_2 = New Label With {.Text = "end 1: Z", .Location = New Point(9, 90), .Size = New Size(210, 18)}
        Me._Label1_3 = New Label With {.Text = "end 2: X", .Location = New Point(9, 118), .Size = New Size(210, 18)}
        Me._Label1_4 = New Label With {.Text = "end 2: Y", .Location = New Point(9, 146), .Size = New Size(210, 18)}
        Me._Label1_5 = New Label With {.Text = "end 2: Z", .Location = New Point(9, 174), .Size = New Size(210, 18)}
        Me._Label1_6 = New Label With {.Text = "Z of lowest point", .Location = New Point(9, 202), .Size = New Size(210, 18)}
        Me._Label1_7 = New Label With {.Text = "wire radius", .Location = New Point(9, 230), .Size = New Size(210, 18)}
        Me._Label1_8 = New Label With {.Text = "number of wires", .Location = New Point(9, 258), .Size = New Size(210, 18)}
        Me.Label2 = New Label With {.Location = New Point(9, 6), .Size = New Size(340, 18)}
        Me._txtFIELD_0 = New TextBox With {.Location = New Point(225, 32), .Size = New Size(120, 22), .MaxLength = 11, .TabIndex = 0}
        Me._txtFIELD_1 = New TextBox With {.Location = New Point(225, 60), .Size = New Size(120, 22), .MaxLength = 11, .TabIndex = 1}
        Me._txtFIELD_2 = New TextBox With {.Location = New Point(225, 88), .Size = New Size(120, 22), .MaxLength = 11, .TabIndex = 2}
        Me._txtFIELD_3 = New TextBox With {.Location = New Point(225, 116), .Size = New Size(120, 22), .MaxLength = 11, .TabIndex = 3}
        Me._txtFIELD_4 = New TextBox With {.Location = New Point(225, 144), .Size = New Size(120, 22), .MaxLength = 11, .TabIndex = 4}
        Me._txtFIELD_5 = New TextBox With {.Location = New Point(225, 172), .Size = New Size(120, 22), .MaxLength = 11, .TabIndex = 5}
        Me._txtFIELD_6 = New TextBox With {.Location = New Point(225, 200), .Size = New Size(120, 22), .MaxLength = 11, .TabIndex = 6}
        Me._txtFIELD_7 = New TextBox With {.Location = New Point(225, 228), .Size = New Size(120, 22), .MaxLength = 11, .TabIndex = 7}
        Me._txtFIELD_8 = New TextBox With {.Location = New Point(225, 256), .Size = New Size(120, 22), .MaxLength = 5, .TabIndex = 8}
        Me.Command2 = New Button With {.Text = "&OK", .Location = New Point(9, 292), .Size = New Size(70, 28), .TabIndex = 9, .UseVisualStyleBackColor = False}
        Me.Command4 = New Button With {.Text = "&Cancel", .Location = New Point(90, 292), .Size = New Size(80, 28), .TabIndex = 10, .UseVisualStyleBackColor = False}
        Me.SuspendLayout()
        Me.Controls.AddRange(New Control() {_Label1_0, _Label1_1, _Label1_2, _Label1_3, _Label1_4, _Label1_5, _Label1_6, _Label1_7, _Label1_8, Label2, _
            _txtFIELD_0, _txtFIELD_1, _txtFIELD_2, _txtFIELD_3, _txtFIELD_4, _txtFIELD_5, _txtFIELD_6, _txtFIELD_7, _txtFIELD_8, Command2, Command4})
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(360, 332)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Catenary"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "CATENARY"
        Me.ResumeLayout(False)
    End Sub
End Class
