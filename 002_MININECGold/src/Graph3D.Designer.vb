<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Graph3D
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
        Me.Pe3do1 = New Gigasoft.ProEssentials.Pe3do()
        Me.SuspendLayout()
        '
        'Pe3do1
        '
        Me.Pe3do1.Location = New System.Drawing.Point(12, 12)
        Me.Pe3do1.Name = "Pe3do1"
        Me.Pe3do1.Size = New System.Drawing.Size(539, 462)
        Me.Pe3do1.TabIndex = 0
        Me.Pe3do1.Text = "Pe3do1"
        '
        'Graph3D
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(593, 501)
        Me.Controls.Add(Me.Pe3do1)
        Me.KeyPreview = True
        Me.Name = "Graph3D"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "3DGraph"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Pe3do1 As Gigasoft.ProEssentials.Pe3do
End Class
