<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PolarGraph
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PolarGraph))
        Me.Pepso1 = New Gigasoft.ProEssentials.Pepso()
        Me.SuspendLayout()
        '
        'Pepso1
        '
        Me.Pepso1.Location = New System.Drawing.Point(5, 5)
        Me.Pepso1.Name = "Pepso1"
        Me.Pepso1.Size = New System.Drawing.Size(772, 695)
        Me.Pepso1.TabIndex = 0
        Me.Pepso1.Text = "Pepso1"
        '
        'PolarGraph
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(780, 697)
        Me.Controls.Add(Me.Pepso1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "PolarGraph"
        Me.Text = "PolarGraph"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Pepso1 As Gigasoft.ProEssentials.Pepso
End Class
