<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTABDISPLAY
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		Me.MdiParent = PARENT_Renamed.FindForm()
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
	Public WithEvents List1 As System.Windows.Forms.ListBox
	Public WithEvents _txtFIELD_0 As System.Windows.Forms.TextBox
	Public WithEvents _txtFIELD_1 As System.Windows.Forms.TextBox
	Public WithEvents RMS As System.Windows.Forms.CheckBox
	Public WithEvents DIRECTIVE As System.Windows.Forms.CheckBox
	Public WithEvents MILLIVOLT As System.Windows.Forms.CheckBox
	Public WithEvents NEARPHASE As System.Windows.Forms.CheckBox
	Public WithEvents HEADERS As System.Windows.Forms.CheckBox
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Command3 As System.Windows.Forms.Button
	Public WithEvents Command2 As System.Windows.Forms.Button
	Public WithEvents _Label1_0 As System.Windows.Forms.Label
	Public WithEvents _Label1_1 As System.Windows.Forms.Label
	Public WithEvents _Label1_2 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.List1 = New System.Windows.Forms.ListBox()
		Me._txtFIELD_0 = New System.Windows.Forms.TextBox()
		Me._txtFIELD_1 = New System.Windows.Forms.TextBox()
		Me.RMS = New System.Windows.Forms.CheckBox()
		Me.DIRECTIVE = New System.Windows.Forms.CheckBox()
		Me.MILLIVOLT = New System.Windows.Forms.CheckBox()
		Me.NEARPHASE = New System.Windows.Forms.CheckBox()
		Me.HEADERS = New System.Windows.Forms.CheckBox()
		Me.Command1 = New System.Windows.Forms.Button()
		Me.Command3 = New System.Windows.Forms.Button()
		Me.Command2 = New System.Windows.Forms.Button()
		Me._Label1_0 = New System.Windows.Forms.Label()
		Me._Label1_1 = New System.Windows.Forms.Label()
		Me._Label1_2 = New System.Windows.Forms.Label()
		Me.SuspendLayout()
		'
		'_Label1_0
		'
		Me._Label1_0.Location = New System.Drawing.Point(8, 8)
		Me._Label1_0.Name = "_Label1_0"
		Me._Label1_0.Size = New System.Drawing.Size(190, 18)
		Me._Label1_0.Text = "Computed results"
		'
		'List1
		'
		Me.List1.Location = New System.Drawing.Point(8, 28)
		Me.List1.Name = "List1"
		Me.List1.Size = New System.Drawing.Size(190, 220)
		Me.List1.TabIndex = 0
		'
		'_Label1_1
		'
		Me._Label1_1.Location = New System.Drawing.Point(210, 8)
		Me._Label1_1.Name = "_Label1_1"
		Me._Label1_1.Size = New System.Drawing.Size(205, 18)
		Me._Label1_1.Text = "Input power (W), 0 = computed"
		'
		'_txtFIELD_0
		'
		Me._txtFIELD_0.Location = New System.Drawing.Point(415, 6)
		Me._txtFIELD_0.Name = "_txtFIELD_0"
		Me._txtFIELD_0.Size = New System.Drawing.Size(65, 22)
		Me._txtFIELD_0.TabIndex = 1
		'
		'_Label1_2
		'
		Me._Label1_2.Location = New System.Drawing.Point(210, 38)
		Me._Label1_2.Name = "_Label1_2"
		Me._Label1_2.Size = New System.Drawing.Size(205, 18)
		Me._Label1_2.Text = "Pattern distance (m), 0 = r*E"
		'
		'_txtFIELD_1
		'
		Me._txtFIELD_1.Location = New System.Drawing.Point(415, 36)
		Me._txtFIELD_1.Name = "_txtFIELD_1"
		Me._txtFIELD_1.Size = New System.Drawing.Size(65, 22)
		Me._txtFIELD_1.TabIndex = 2
		'
		'RMS
		'
		Me.RMS.Location = New System.Drawing.Point(210, 70)
		Me.RMS.Name = "RMS"
		Me.RMS.Size = New System.Drawing.Size(270, 22)
		Me.RMS.TabIndex = 3
		Me.RMS.Text = "RMS values (else peak)"
		'
		'DIRECTIVE
		'
		Me.DIRECTIVE.Location = New System.Drawing.Point(210, 96)
		Me.DIRECTIVE.Name = "DIRECTIVE"
		Me.DIRECTIVE.Size = New System.Drawing.Size(270, 22)
		Me.DIRECTIVE.TabIndex = 4
		Me.DIRECTIVE.Text = "Directive gain (else power gain)"
		'
		'MILLIVOLT
		'
		Me.MILLIVOLT.Location = New System.Drawing.Point(210, 122)
		Me.MILLIVOLT.Name = "MILLIVOLT"
		Me.MILLIVOLT.Size = New System.Drawing.Size(270, 22)
		Me.MILLIVOLT.TabIndex = 5
		Me.MILLIVOLT.Text = "Electric fields in mV/m (else V/m)"
		'
		'NEARPHASE
		'
		Me.NEARPHASE.Location = New System.Drawing.Point(210, 148)
		Me.NEARPHASE.Name = "NEARPHASE"
		Me.NEARPHASE.Size = New System.Drawing.Size(270, 22)
		Me.NEARPHASE.TabIndex = 6
		Me.NEARPHASE.Text = "Near-field phase (else magnitude)"
		'
		'HEADERS
		'
		Me.HEADERS.Location = New System.Drawing.Point(210, 174)
		Me.HEADERS.Name = "HEADERS"
		Me.HEADERS.Size = New System.Drawing.Size(270, 22)
		Me.HEADERS.TabIndex = 7
		Me.HEADERS.Text = "File name and date in reports"
		'
		'Command1
		'
		Me.Command1.Location = New System.Drawing.Point(210, 218)
		Me.Command1.Name = "Command1"
		Me.Command1.Size = New System.Drawing.Size(75, 30)
		Me.Command1.TabIndex = 8
		Me.Command1.Text = "&Table"
		'
		'Command3
		'
		Me.Command3.Location = New System.Drawing.Point(300, 218)
		Me.Command3.Name = "Command3"
		Me.Command3.Size = New System.Drawing.Size(75, 30)
		Me.Command3.TabIndex = 9
		Me.Command3.Text = "&Plot"
		'
		'Command2
		'
		Me.Command2.Location = New System.Drawing.Point(390, 218)
		Me.Command2.Name = "Command2"
		Me.Command2.Size = New System.Drawing.Size(75, 30)
		Me.Command2.TabIndex = 10
		Me.Command2.TabStop = False
		Me.Command2.Text = "&Cancel"
		'
		'frmTABDISPLAY
		'
		Me.BackColor = System.Drawing.SystemColors.Window
		Me.ClientSize = New System.Drawing.Size(500, 258)
		Me.Controls.Add(Me._Label1_0)
		Me.Controls.Add(Me.List1)
		Me.Controls.Add(Me._Label1_1)
		Me.Controls.Add(Me._txtFIELD_0)
		Me.Controls.Add(Me._Label1_2)
		Me.Controls.Add(Me._txtFIELD_1)
		Me.Controls.Add(Me.RMS)
		Me.Controls.Add(Me.DIRECTIVE)
		Me.Controls.Add(Me.MILLIVOLT)
		Me.Controls.Add(Me.NEARPHASE)
		Me.Controls.Add(Me.HEADERS)
		Me.Controls.Add(Me.Command1)
		Me.Controls.Add(Me.Command3)
		Me.Controls.Add(Me.Command2)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.Name = "frmTABDISPLAY"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "DISPLAY OPTIONS"
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region
End Class
