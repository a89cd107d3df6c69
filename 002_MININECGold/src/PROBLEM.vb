Option Strict Off
Option Explicit On
Friend Class PROBLEM
	Inherits System.Windows.Forms.Form
End Class
