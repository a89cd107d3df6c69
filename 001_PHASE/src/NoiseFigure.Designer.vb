<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NoiseFigure
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.MdiParent = PARENT_Renamed.FindForm
        PARENT_Renamed.FindForm().Show()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Command4 As System.Windows.Forms.Button
    Public WithEvents Label1 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents Text1 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public Text2 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    ''' <summary>
    ''' Text1(0) is the number of stages; stage z (0 to MAXNF) has its name in Text2(z), its gain in
    ''' Text1(2z + 1) and its noise figure in Text1(2z + 2), a row every 28 pixels under the
    ''' column captions Label1(1) to Label1(3).
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim Captions() As String = {"Number of stages", "Stage", "Gain (dB)", "Noise figure (dB)"}
        Dim z As Short
        Me.components = New System.ComponentModel.Container
        Me.Label1 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
        Me.Text1 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(components)
        Me.Text2 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(components)
        Me.Command1 = New System.Windows.Forms.Button
        Me.Command4 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        For z = 0 To 3
            Dim L As New System.Windows.Forms.Label
            L.Location = New System.Drawing.Point(If(z < 2, 8, 20 + 120 * (z - 1)), If(z = 0, 11, 44))
            L.Size = New System.Drawing.Size(If(z = 0, 150, 115), 20)
            L.Text = Captions(z)
            Me.Label1.SetIndex(L, z)
            Me.Controls.Add(L)
        Next
        For z = 0 To 2 * MAXNF + 2
            Dim T As New System.Windows.Forms.TextBox
            If z = 0 Then
                T.Location = New System.Drawing.Point(160, 8)
                T.Size = New System.Drawing.Size(50, 26)
            Else
                T.Location = New System.Drawing.Point(140 + 120 * ((z + 1) Mod 2), 40 + 28 * ((z + 1) \ 2))
                T.Size = New System.Drawing.Size(113, 26)
            End If
            T.MaxLength = 11
            T.TabIndex = z + (z + 1) \ 2
            Me.Text1.SetIndex(T, z)
            Me.Controls.Add(T)
        Next
        For z = 0 To MAXNF
            Dim T As New System.Windows.Forms.TextBox
            T.Location = New System.Drawing.Point(8, 68 + 28 * z)
            T.Size = New System.Drawing.Size(125, 26)
            T.MaxLength = 11
            T.TabIndex = 3 * z + 1
            Me.Text2.SetIndex(T, z)
            Me.Controls.Add(T)
        Next
        Me.Command1.Location = New System.Drawing.Point(220, 6)
        Me.Command1.Size = New System.Drawing.Size(100, 28)
        Me.Command1.TabStop = False
        Me.Command1.Text = "Compute"
        Me.Command4.Location = New System.Drawing.Point(326, 6)
        Me.Command4.Size = New System.Drawing.Size(80, 28)
        Me.Command4.TabStop = False
        Me.Command4.Text = "&Cancel"
        Me.Controls.Add(Command1)
        Me.Controls.Add(Command4)
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(415, 180)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "NoiseFigure"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "RECEIVE SYSTEM NOISE FIGURE"
        Me.ResumeLayout(False)
    End Sub
#End Region
End Class
