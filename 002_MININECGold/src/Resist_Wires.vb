Option Strict Off
Option Explicit On
Friend Class Resist_Wires
	Inherits System.Windows.Forms.Form
End Class
