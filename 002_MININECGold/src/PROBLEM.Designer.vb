<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PROBLEM
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        InitializeComponent()
        'This form is an MDI child.
        Me.MdiParent = My.Forms.PARENT_Renamed.FindForm()
        My.Forms.PARENT_Renamed.FindForm().Show()
    End Sub

    Public WithEvents txtDESC As System.Windows.Forms.TextBox
    Public WithEvents Command1, Command4 As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtDESC = New TextBox With {.Multiline = True, .AcceptsReturn = True, .ScrollBars = ScrollBars.Vertical, .Location = New Point(8, 8), .Size = New Size(460, 200), .TabIndex = 0}
        Me.Command1 = New Button With {.Text = "&OK", .Location = New Point(8, 218), .Size = New Size(70, 28), .TabIndex = 1, .UseVisualStyleBackColor = False}
        Me.Command4 = New Button With {.Text = "&Cancel", .Location = New Point(89, 218), .Size = New Size(80, 28), .TabIndex = 2, .UseVisualStyleBackColor = False}
        Me.SuspendLayout()
        Me.Controls.AddRange(New Control() {txtDESC, Command1, Command4})
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(476, 256)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PROBLEM"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "PROBLEM DESCRIPTION"
        Me.ResumeLayout(False)
    End Sub
End Class
