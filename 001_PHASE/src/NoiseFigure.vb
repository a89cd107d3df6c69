Friend Class NoiseFigure
    Inherits System.Windows.Forms.Form
End Class
