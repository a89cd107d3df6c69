Option Strict Off
Option Explicit On
Friend Class Catenary
	Inherits System.Windows.Forms.Form
End Class
