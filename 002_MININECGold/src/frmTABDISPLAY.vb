Option Strict Off
Option Explicit On
Friend Class frmTABDISPLAY
	Inherits System.Windows.Forms.Form
End Class
