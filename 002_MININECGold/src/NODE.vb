Option Strict Off
Option Explicit On
Friend Class NODE
	Inherits System.Windows.Forms.Form
	Public Sub Command4_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs)
	End Sub
End Class
