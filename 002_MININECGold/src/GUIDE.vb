Option Strict Off
Option Explicit On
Friend Class GUIDE
	Inherits System.Windows.Forms.Form
End Class
