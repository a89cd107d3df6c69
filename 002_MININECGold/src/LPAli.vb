Option Strict Off
Option Explicit On
Friend Class LPAli
	Inherits System.Windows.Forms.Form
End Class
