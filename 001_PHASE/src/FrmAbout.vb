' Shows a small about box whose title, icon and fonts come from the shared values in
' GLOBAL_Renamed, so those must be set before the form loads. Closing the form releases the icon
' image, and clicking the picture shows a credits message.
Option Strict Off
Option Explicit On
Partial Friend Class FrmAbout
    Inherits System.Windows.Forms.Form

    Private Sub CmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

    Private Sub FrmAbout_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Font = FSLarge
        ' Both icons are read from the file named by MINIICON; the second is turned into a bitmap
        ' for the picture box.
        Me.Icon = New Icon(GLOBAL_Renamed.MINIICON)
        Me.picIcon.Image = New Icon(GLOBAL_Renamed.MINIICON).ToBitmap()
        Me.Text = "ABOUT " & GLOBAL_Renamed.MINITITLE
        lblTitle.Text = GLOBAL_Renamed.MINITITLE
        Me.lblTitle.Font = FSLarge
        Me.Label1.Text = "Version 1.1.1"
        Me.Label1.Font = FSLarge
        Me.Label2.Text = "May 2023"
        Me.Label2.Font = FSLarge
        Me.cmdOK.Font = FS
    End Sub

    Private Sub FrmAbout_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' The image is detached before it is disposed, so the picture box never holds a disposed
        ' bitmap.
        Dim img As Image = Me.picIcon.Image
        Me.picIcon.Image = Nothing
        If img IsNot Nothing Then img.Dispose()
    End Sub

    Private Sub PicIcon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picIcon.Click
        Dim S1 As String
        S1 = "This version of " & GLOBAL_Renamed.MINITITLE & Chr(13)
        S1 = S1 & "was created by Jane Q. Sample." & vbCr & "        May 2023."
        MessageBox.Show(S1, GLOBAL_Renamed.MINITITLE, MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub
End Class
