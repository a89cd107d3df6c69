' Shows an About box with the program icon, MINITITLE and MINIVERSION, styled from the shared font
' and colour settings. The control box is hidden, so the OK button closes it. Clicking the icon
' shows a credit message. On close, the bitmap made from MINIICON is detached from picIcon and
' disposed.
Partial Friend Class frmAbout
	Inherits System.Windows.Forms.Form
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		Me.Close()
	End Sub
	
	Private Sub frmAbout_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		Me.ControlBox = False
		Me.cmdOK.Font = FSLarge
		Me.cmdOK.BackColor = LightBlue
		Label2.Font = FSLarge
		Label2.ForeColor = fnFore
		Label2.BackColor = fnBack
        ' ToBitmap creates a new Bitmap owned by this form, which FormClosed later disposes.
        picIcon.Image = New System.Drawing.Icon(MINIICON).ToBitmap()
        Me.lblTitle.Text = MINITITLE & " " & MINIVERSION
        Label2.Text = "May 2023"
	End Sub
    Private Sub frmAbout_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' The image is detached from the PictureBox before disposal so the control does not keep a
        ' disposed image.
        Dim img As System.Drawing.Image = picIcon.Image
        picIcon.Image = Nothing
        If img IsNot Nothing Then img.Dispose()
    End Sub
    Private Sub picIcon_Click(sender As Object, e As EventArgs) Handles picIcon.Click
        Dim MsgStr As String
        MsgStr = "This version of " & MININEC_Gold.MINITITLE & vbCrLf
        MsgStr = MsgStr & "was created by Jane Q. Author."
        MsgStr = MsgStr & vbCrLf & "      May 2023."
        System.Windows.Forms.MessageBox.Show(MsgStr,
                                           MININEC_Gold.MINITITLE,
                                           MessageBoxButtons.OK,
                                           MessageBoxIcon.Exclamation)
    End Sub
    
   
End Class
