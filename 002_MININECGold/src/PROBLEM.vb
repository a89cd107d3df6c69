Option Strict Off
Option Explicit On
Partial Friend Class PROBLEM
    Inherits System.Windows.Forms.Form
    ' --- OK: MINISAVE writes the description to .DCO and DESCRIBE prints it ---
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ' Only OK copies the text into PROBLEMDESC; Cancel and Escape leave it unchanged.
        PROBLEMDESC = txtDESC.Text
        Me.Close()
    End Sub
    ' --- Cancel ---
    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        Me.Close()
    End Sub
    Private Sub PROBLEM_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Escape Then Me.Close()
    End Sub
    Private Sub PROBLEM_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ControlBox = False
        ' KeyPreview lets Escape close the form from any control, since ControlBox is off.
        KeyPreview = True
        Icon = New Icon(MINIICON)
        MERR = "PROBLEM DESCRIPTION"
        Me.Text = MERR
        txtDESC.Font = FS
        txtDESC.ForeColor = fnFore
        txtDESC.BackColor = fnBack
        txtDESC.BorderStyle = BorderStyle.FixedSingle
        Command1.Font = FSLarge
        Command4.Font = FS
        Command1.FlatStyle = FlatStyle.Flat
        Command4.FlatStyle = FlatStyle.Flat
        Command1.BackColor = LightBlue
        Command4.BackColor = LightBlue
        ' The editor opens on the current description.
        txtDESC.Text = PROBLEMDESC
        ' The caret goes after the text, so typing continues at its end.
        txtDESC.SelectionStart = Len(PROBLEMDESC)
    End Sub
End Class
