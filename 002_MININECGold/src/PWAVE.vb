Option Strict Off
Option Explicit On
Friend Class PWAVE
	Inherits System.Windows.Forms.Form
End Class
