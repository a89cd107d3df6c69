<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LPAli
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		Me.MdiParent = PARENT_Renamed.FindForm
		PARENT_Renamed.FindForm.Show()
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
	Public WithEvents LabelList As System.Windows.Forms.Label
	Public WithEvents List1 As System.Windows.Forms.ListBox
	Public WithEvents _Label1_0 As System.Windows.Forms.Label
	Public WithEvents _Label1_1 As System.Windows.Forms.Label
	Public WithEvents _Label1_2 As System.Windows.Forms.Label
	Public WithEvents _Label1_3 As System.Windows.Forms.Label
	Public WithEvents _txtINPUT_0 As System.Windows.Forms.TextBox
	Public WithEvents _txtINPUT_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtINPUT_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtINPUT_3 As System.Windows.Forms.TextBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents Command3 As System.Windows.Forms.Button
	Public WithEvents Command4 As System.Windows.Forms.Button
	Public WithEvents Command7 As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.LabelList = New System.Windows.Forms.Label()
		Me.List1 = New System.Windows.Forms.ListBox()
		Me._Label1_0 = New System.Windows.Forms.Label()
		Me._Label1_1 = New System.Windows.Forms.Label()
		Me._Label1_2 = New System.Windows.Forms.Label()
		Me._Label1_3 = New System.Windows.Forms.Label()
		Me._txtINPUT_0 = New System.Windows.Forms.TextBox()
		Me._txtINPUT_1 = New System.Windows.Forms.TextBox()
		Me._txtINPUT_2 = New System.Windows.Forms.TextBox()
		Me._txtINPUT_3 = New System.Windows.Forms.TextBox()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Command1 = New System.Windows.Forms.Button()
		Me.Command2 = New System.Windows.Forms.Button()
		Me.Command3 = New System.Windows.Forms.Button()
		Me.Command4 = New System.Windows.Forms.Button()
		Me.Command7 = New System.Windows.Forms.Button()
		Me.SuspendLayout()
		Me.LabelList.Location = New System.Drawing.Point(8, 8)
		Me.LabelList.Size = New System.Drawing.Size(340, 18)
		Me.LabelList.Text = "Type    Value          + node  - node"
		Me.List1.Location = New System.Drawing.Point(8, 28)
		Me.List1.Size = New System.Drawing.Size(340, 200)
		Me.List1.TabIndex = 10
		Me._Label1_0.Location = New System.Drawing.Point(8, 236)
		Me._Label1_0.Size = New System.Drawing.Size(60, 18)
		Me._Label1_0.Text = "Type"
		Me._Label1_1.Location = New System.Drawing.Point(76, 236)
		Me._Label1_1.Size = New System.Drawing.Size(120, 18)
		Me._Label1_1.Text = "Value"
		Me._Label1_2.Location = New System.Drawing.Point(204, 236)
		Me._Label1_2.Size = New System.Drawing.Size(64, 18)
		Me._Label1_2.Text = "+ node"
		Me._Label1_3.Location = New System.Drawing.Point(276, 236)
		Me._Label1_3.Size = New System.Drawing.Size(64, 18)
		Me._Label1_3.Text = "- node"
		Me._txtINPUT_0.Location = New System.Drawing.Point(8, 256)
		Me._txtINPUT_0.MaxLength = 1
		Me._txtINPUT_0.Size = New System.Drawing.Size(60, 24)
		Me._txtINPUT_0.TabIndex = 0
		Me._txtINPUT_1.Location = New System.Drawing.Point(76, 256)
		Me._txtINPUT_1.MaxLength = 11
		Me._txtINPUT_1.Size = New System.Drawing.Size(120, 24)
		Me._txtINPUT_1.TabIndex = 1
		Me._txtINPUT_2.Location = New System.Drawing.Point(204, 256)
		Me._txtINPUT_2.MaxLength = 1
		Me._txtINPUT_2.Size = New System.Drawing.Size(64, 24)
		Me._txtINPUT_2.TabIndex = 2
		Me._txtINPUT_3.Location = New System.Drawing.Point(276, 256)
		Me._txtINPUT_3.MaxLength = 1
		Me._txtINPUT_3.Size = New System.Drawing.Size(64, 24)
		Me._txtINPUT_3.TabIndex = 3
		Me.Label2.Location = New System.Drawing.Point(8, 288)
		Me.Label2.Size = New System.Drawing.Size(440, 36)
		Me.Label2.Text = "Type 1 resistor (ohms), 2 inductor (mH), 3 capacitor (uF). Nodes 0 to 6: the load port is node 1 to node 0."
		Me.Command1.Location = New System.Drawing.Point(360, 28)
		Me.Command1.Size = New System.Drawing.Size(88, 26)
		Me.Command1.TabIndex = 4
		Me.Command1.Text = "&Add"
		Me.Command2.Location = New System.Drawing.Point(360, 62)
		Me.Command2.Size = New System.Drawing.Size(88, 26)
		Me.Command2.TabIndex = 5
		Me.Command2.Text = "&Modify"
		Me.Command3.Location = New System.Drawing.Point(360, 96)
		Me.Command3.Size = New System.Drawing.Size(88, 26)
		Me.Command3.TabIndex = 6
		Me.Command3.Text = "&Delete"
		Me.Command4.Location = New System.Drawing.Point(8, 332)
		Me.Command4.Size = New System.Drawing.Size(88, 28)
		Me.Command4.TabIndex = 7
		Me.Command4.Text = "&OK"
		Me.Command7.Location = New System.Drawing.Point(104, 332)
		Me.Command7.Size = New System.Drawing.Size(88, 28)
		Me.Command7.TabIndex = 8
		Me.Command7.Text = "&Cancel"
		Me.ClientSize = New System.Drawing.Size(456, 368)
		Me.Controls.AddRange(New System.Windows.Forms.Control() {LabelList, List1, _Label1_0, _Label1_1, _Label1_2, _Label1_3, _txtINPUT_0, _txtINPUT_1, _txtINPUT_2, _txtINPUT_3, Label2, Command1, Command2, Command3, Command4, Command7})
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "LPAli"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.ResumeLayout(False)
	End Sub
#End Region
End Class
