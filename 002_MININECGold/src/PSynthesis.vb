Option Strict Off
Option Explicit On
Friend Class PSynthesis
	Inherits System.Windows.Forms.Form
End Class
