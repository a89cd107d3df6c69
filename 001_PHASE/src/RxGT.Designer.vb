<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RxGT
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
    Public WithEvents Combo1 As System.Windows.Forms.ComboBox
    Public WithEvents Label1 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents Text1 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    ''' <summary>
    ''' Label1(z) captions Text1(z) for z = 0 to 8 and Label1(9) captions Combo1, the lattice.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim Captions() As String = {"Frequency (GHz)", "Number of elements", "Element directivity (dB)", "Element efficiency (%)", "Mismatch loss (dB)", "Sky temperature (K)", "Receiver noise figure (dB)", "Antenna temperature (K)", "Scan angle (deg)", "Lattice type"}
        Dim z As Short
        Me.components = New System.ComponentModel.Container
        Me.Label1 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
        Me.Text1 = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(components)
        Me.Combo1 = New System.Windows.Forms.ComboBox
        Me.Command1 = New System.Windows.Forms.Button
        Me.Command4 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        For z = 0 To 9
            Dim L As New System.Windows.Forms.Label
            L.Location = New System.Drawing.Point(8, 11 + 28 * z)
            L.Size = New System.Drawing.Size(230, 20)
            L.Text = Captions(z)
            Me.Label1.SetIndex(L, z)
            Me.Controls.Add(L)
            If z < 9 Then
                Dim T As New System.Windows.Forms.TextBox
                T.Location = New System.Drawing.Point(240, 8 + 28 * z)
                T.Size = New System.Drawing.Size(113, 26)
                T.MaxLength = 11
                T.TabIndex = z
                Me.Text1.SetIndex(T, z)
                Me.Controls.Add(T)
            End If
        Next
        Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo1.Location = New System.Drawing.Point(240, 260)
        Me.Combo1.Size = New System.Drawing.Size(113, 26)
        Me.Combo1.TabIndex = 9
        Me.Command1.Location = New System.Drawing.Point(8, 300)
        Me.Command1.Size = New System.Drawing.Size(100, 28)
        Me.Command1.TabStop = False
        Me.Command1.Text = "Compute"
        Me.Command4.Location = New System.Drawing.Point(114, 300)
        Me.Command4.Size = New System.Drawing.Size(80, 28)
        Me.Command4.TabStop = False
        Me.Command4.Text = "&Cancel"
        Me.Controls.Add(Combo1)
        Me.Controls.Add(Command1)
        Me.Controls.Add(Command4)
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(365, 340)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "RxGT"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "RECEIVE PHASED ARRAY G/T"
        Me.ResumeLayout(False)
    End Sub
#End Region
End Class
