<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class PARENT_Renamed
	Inherits System.Windows.Forms.Form
	
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	
	Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents mnuNew As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSaveAs As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuOpen As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuDelete As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnubatch As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents exit_Renamed As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFiLE As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPROBLEM As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnubox As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuCatenary As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuNODE As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuhelix As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuReflection As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuWire As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuStructureScale As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Transform As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnux As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuY As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuZ As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuspiral As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuGeometry As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFrequency As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuGround As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents loadwire As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuResist_wires As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuLoads As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents passive As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents PLMENU As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuNetwork As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuTxLines As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSource As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuElectrical As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuNearfield As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuRadiation As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuCoupling As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents towers As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSolution As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuDescription As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuNODES As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuGUIDE As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents DefEval As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuModel As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSUM As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuDiagnostics As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuRun As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnutime As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnurun3 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnudisplay As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuOut As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuMBPE As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuMultiPort As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPSynthesis As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuVSWR As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuAux As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuIntroduction As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuTutorial As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuManual As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHABOUT As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.mnuFiLE = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNew = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSaveAs = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteWorkingFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnubatch = New System.Windows.Forms.ToolStripMenuItem
        Me.ColorPaletteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUninstall = New System.Windows.Forms.ToolStripMenuItem
        Me.exit_Renamed = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDescription = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPROBLEM = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuGeometry = New System.Windows.Forms.ToolStripMenuItem
        Me.mnubox = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCatenary = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNODE = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuhelix = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuReflection = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuspiral = New System.Windows.Forms.ToolStripMenuItem
        Me.mnux = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuY = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuZ = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuWire = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuStructureScale = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCFORM = New System.Windows.Forms.ToolStripMenuItem
        Me.Transform = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuarc = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuElectrical = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFrequency = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuGround = New System.Windows.Forms.ToolStripMenuItem
        Me.loadwire = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuResist_wires = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoads = New System.Windows.Forms.ToolStripMenuItem
        Me.passive = New System.Windows.Forms.ToolStripMenuItem
        Me.PLMENU = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNetwork = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTxLines = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSource = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSolution = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNearfield = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRadiation = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCoupling = New System.Windows.Forms.ToolStripMenuItem
        Me.towers = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDiagnostics = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNODES = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuGUIDE = New System.Windows.Forms.ToolStripMenuItem
        Me.DefEval = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuModel = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSUM = New System.Windows.Forms.ToolStripMenuItem
        Me.mnurun3 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRun = New System.Windows.Forms.ToolStripMenuItem
        Me.mnutime = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOut = New System.Windows.Forms.ToolStripMenuItem
        Me.mnudisplay = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAux = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMBPE = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMultiPort = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPSynthesis = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuZFOOT = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuVSWR = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuIntroduction = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTutorial = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTheory = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuManual = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPerformance = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuReferences = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuHABOUT = New System.Windows.Forms.ToolStripMenuItem
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFiLE, Me.mnuDescription, Me.mnuDiagnostics, Me.mnurun3, Me.mnuOut, Me.mnuAux, Me.mnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(1070, 33)
        Me.MainMenu1.TabIndex = 1
        '
        'mnuFiLE
        '
        Me.mnuFiLE.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNew, Me.mnuSave, Me.mnuSaveAs, Me.mnuOpen, Me.mnuDelete, Me.DeleteWorkingFilesToolStripMenuItem, Me.mnubatch, Me.ColorPaletteToolStripMenuItem, Me.mnuUninstall, Me.exit_Renamed})
        Me.mnuFiLE.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuFiLE.Name = "mnuFiLE"
        Me.mnuFiLE.Size = New System.Drawing.Size(59, 29)
        Me.mnuFiLE.Text = "FILE"
        '
        'mnuNew
        '
        Me.mnuNew.Name = "mnuNew"
        Me.mnuNew.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuNew.Size = New System.Drawing.Size(455, 34)
        Me.mnuNew.Text = "New"
        '
        'mnuSave
        '
        Me.mnuSave.Name = "mnuSave"
        Me.mnuSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuSave.Size = New System.Drawing.Size(455, 34)
        Me.mnuSave.Text = "Save"
        '
        'mnuSaveAs
        '
        Me.mnuSaveAs.Name = "mnuSaveAs"
        Me.mnuSaveAs.Size = New System.Drawing.Size(455, 34)
        Me.mnuSaveAs.Text = "Save As . . ."
        '
        'mnuOpen
        '
        Me.mnuOpen.Name = "mnuOpen"
        Me.mnuOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuOpen.Size = New System.Drawing.Size(455, 34)
        Me.mnuOpen.Text = "Open . . ."
        '
        'mnuDelete
        '
        Me.mnuDelete.Name = "mnuDelete"
        Me.mnuDelete.Size = New System.Drawing.Size(455, 34)
        Me.mnuDelete.Text = "Delete all files of selected problems (*.DGE)"
        '
        'DeleteWorkingFilesToolStripMenuItem
        '
        Me.DeleteWorkingFilesToolStripMenuItem.Name = "DeleteWorkingFilesToolStripMenuItem"
        Me.DeleteWorkingFilesToolStripMenuItem.Size = New System.Drawing.Size(455, 34)
        Me.DeleteWorkingFilesToolStripMenuItem.Text = "Delete all working files"
        '
        'mnubatch
        '
        Me.mnubatch.Name = "mnubatch"
        Me.mnubatch.Size = New System.Drawing.Size(455, 34)
        Me.mnubatch.Text = "Batch Run"
        '
        'ColorPaletteToolStripMenuItem
        '
        Me.ColorPaletteToolStripMenuItem.Name = "ColorPaletteToolStripMenuItem"
        Me.ColorPaletteToolStripMenuItem.Size = New System.Drawing.Size(455, 34)
        Me.ColorPaletteToolStripMenuItem.Text = "Color Palette"
        '
        'mnuUninstall
        '
        Me.mnuUninstall.Name = "mnuUninstall"
        Me.mnuUninstall.Size = New System.Drawing.Size(455, 34)
        Me.mnuUninstall.Text = "Uninstall Instructions"
        '
        'exit_Renamed
        '
        Me.exit_Renamed.Name = "exit_Renamed"
        Me.exit_Renamed.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.exit_Renamed.Size = New System.Drawing.Size(455, 34)
        Me.exit_Renamed.Text = "Exit"
        '
        'mnuDescription
        '
        Me.mnuDescription.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPROBLEM, Me.mnuGeometry, Me.mnuElectrical, Me.mnuSolution})
        Me.mnuDescription.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuDescription.Name = "mnuDescription"
        Me.mnuDescription.ShortcutKeyDisplayString = "ALT [S]"
        Me.mnuDescription.Size = New System.Drawing.Size(206, 29)
        Me.mnuDescription.Text = "PROBLEM DEFINITION"
        '
        'mnuPROBLEM
        '
        Me.mnuPROBLEM.Name = "mnuPROBLEM"
        Me.mnuPROBLEM.Size = New System.Drawing.Size(322, 34)
        Me.mnuPROBLEM.Text = "Problem Description"
        '
        'mnuGeometry
        '
        Me.mnuGeometry.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnubox, Me.mnuCatenary, Me.mnuNODE, Me.mnuhelix, Me.mnuReflection, Me.mnuspiral, Me.mnuWire, Me.mnuStructureScale, Me.mnuCFORM, Me.Transform, Me.mnuarc})
        Me.mnuGeometry.Name = "mnuGeometry"
        Me.mnuGeometry.Size = New System.Drawing.Size(322, 34)
        Me.mnuGeometry.Text = "GEOMETRY DESCRIPTION"
        '
        'mnubox
        '
        Me.mnubox.Name = "mnubox"
        Me.mnubox.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.mnubox.Size = New System.Drawing.Size(378, 34)
        Me.mnubox.Text = "Canonical structure  mesh"
        '
        'mnuCatenary
        '
        Me.mnuCatenary.Name = "mnuCatenary"
        Me.mnuCatenary.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuCatenary.Size = New System.Drawing.Size(378, 34)
        Me.mnuCatenary.Text = "Catenary"
        '
        'mnuNODE
        '
        Me.mnuNODE.Name = "mnuNODE"
        Me.mnuNODE.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.mnuNODE.Size = New System.Drawing.Size(378, 34)
        Me.mnuNODE.Text = "Geometry points"
        '
        'mnuhelix
        '
        Me.mnuhelix.Name = "mnuhelix"
        Me.mnuhelix.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.mnuhelix.Size = New System.Drawing.Size(378, 34)
        Me.mnuhelix.Text = "Helix/spiral"
        '
        'mnuReflection
        '
        Me.mnuReflection.Name = "mnuReflection"
        Me.mnuReflection.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.mnuReflection.Size = New System.Drawing.Size(378, 34)
        Me.mnuReflection.Text = "Reflection"
        '
        'mnuspiral
        '
        Me.mnuspiral.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnux, Me.mnuY, Me.mnuZ})
        Me.mnuspiral.Name = "mnuspiral"
        Me.mnuspiral.Size = New System.Drawing.Size(378, 34)
        Me.mnuspiral.Text = "Spiraling of wires"
        '
        'mnux
        '
        Me.mnux.Name = "mnux"
        Me.mnux.Size = New System.Drawing.Size(214, 34)
        Me.mnux.Text = "Along X-axis"
        '
        'mnuY
        '
        Me.mnuY.Name = "mnuY"
        Me.mnuY.Size = New System.Drawing.Size(214, 34)
        Me.mnuY.Text = "Along Y-axis"
        '
        'mnuZ
        '
        Me.mnuZ.Name = "mnuZ"
        Me.mnuZ.Size = New System.Drawing.Size(214, 34)
        Me.mnuZ.Text = "Along Z-axis"
        '
        'mnuWire
        '
        Me.mnuWire.Name = "mnuWire"
        Me.mnuWire.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.mnuWire.Size = New System.Drawing.Size(378, 34)
        Me.mnuWire.Text = "Straight wires"
        '
        'mnuStructureScale
        '
        Me.mnuStructureScale.Name = "mnuStructureScale"
        Me.mnuStructureScale.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.mnuStructureScale.Size = New System.Drawing.Size(378, 34)
        Me.mnuStructureScale.Text = "Structure scaling"
        '
        'mnuCFORM
        '
        Me.mnuCFORM.Name = "mnuCFORM"
        Me.mnuCFORM.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.mnuCFORM.Size = New System.Drawing.Size(378, 34)
        Me.mnuCFORM.Text = "Tapered wire"
        '
        'Transform
        '
        Me.Transform.Name = "Transform"
        Me.Transform.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.Transform.Size = New System.Drawing.Size(378, 34)
        Me.Transform.Text = "Transformations"
        '
        'mnuarc
        '
        Me.mnuarc.Name = "mnuarc"
        Me.mnuarc.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.mnuarc.Size = New System.Drawing.Size(378, 34)
        Me.mnuarc.Text = "Wire arc"
        '
        'mnuElectrical
        '
        Me.mnuElectrical.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.mnuElectrical.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFrequency, Me.mnuGround, Me.loadwire, Me.mnuResist_wires, Me.mnuLoads, Me.passive, Me.PLMENU, Me.mnuNetwork, Me.mnuTxLines, Me.mnuSource})
        Me.mnuElectrical.Name = "mnuElectrical"
        Me.mnuElectrical.Size = New System.Drawing.Size(322, 34)
        Me.mnuElectrical.Text = "ELECTRICAL DESCRIPTION"
        '
        'mnuFrequency
        '
        Me.mnuFrequency.Name = "mnuFrequency"
        Me.mnuFrequency.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.mnuFrequency.Size = New System.Drawing.Size(389, 34)
        Me.mnuFrequency.Text = "Frequency"
        '
        'mnuGround
        '
        Me.mnuGround.Name = "mnuGround"
        Me.mnuGround.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.mnuGround.Size = New System.Drawing.Size(389, 34)
        Me.mnuGround.Text = "Ground"
        '
        'loadwire
        '
        Me.loadwire.Name = "loadwire"
        Me.loadwire.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.loadwire.Size = New System.Drawing.Size(389, 34)
        Me.loadwire.Text = "Loading all wires"
        '
        'mnuResist_wires
        '
        Me.mnuResist_wires.Name = "mnuResist_wires"
        Me.mnuResist_wires.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.mnuResist_wires.Size = New System.Drawing.Size(389, 34)
        Me.mnuResist_wires.Text = "Loading individual wires"
        '
        'mnuLoads
        '
        Me.mnuLoads.Name = "mnuLoads"
        Me.mnuLoads.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.mnuLoads.Size = New System.Drawing.Size(389, 34)
        Me.mnuLoads.Text = "Passive loads"
        '
        'passive
        '
        Me.passive.Name = "passive"
        Me.passive.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.passive.Size = New System.Drawing.Size(389, 34)
        Me.passive.Text = "Passive circuits"
        '
        'PLMENU
        '
        Me.PLMENU.Name = "PLMENU"
        Me.PLMENU.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.PLMENU.Size = New System.Drawing.Size(389, 34)
        Me.PLMENU.Text = "Plane wave source"
        '
        'mnuNetwork
        '
        Me.mnuNetwork.Name = "mnuNetwork"
        Me.mnuNetwork.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.mnuNetwork.Size = New System.Drawing.Size(389, 34)
        Me.mnuNetwork.Text = "Two-port networks"
        '
        'mnuTxLines
        '
        Me.mnuTxLines.Name = "mnuTxLines"
        Me.mnuTxLines.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.mnuTxLines.Size = New System.Drawing.Size(389, 34)
        Me.mnuTxLines.Text = "Two-port transmission lines"
        '
        'mnuSource
        '
        Me.mnuSource.Name = "mnuSource"
        Me.mnuSource.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuSource.Size = New System.Drawing.Size(389, 34)
        Me.mnuSource.Text = "Voltage or current sources"
        '
        'mnuSolution
        '
        Me.mnuSolution.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNearfield, Me.mnuRadiation, Me.mnuCoupling, Me.towers})
        Me.mnuSolution.Name = "mnuSolution"
        Me.mnuSolution.Size = New System.Drawing.Size(322, 34)
        Me.mnuSolution.Text = "SOLUTION DESCRIPTION"
        '
        'mnuNearfield
        '
        Me.mnuNearfield.Name = "mnuNearfield"
        Me.mnuNearfield.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuNearfield.Size = New System.Drawing.Size(346, 34)
        Me.mnuNearfield.Text = "Near field"
        '
        'mnuRadiation
        '
        Me.mnuRadiation.Name = "mnuRadiation"
        Me.mnuRadiation.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuRadiation.Size = New System.Drawing.Size(346, 34)
        Me.mnuRadiation.Text = "Radiation pattern"
        '
        'mnuCoupling
        '
        Me.mnuCoupling.Name = "mnuCoupling"
        Me.mnuCoupling.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuCoupling.Size = New System.Drawing.Size(346, 34)
        Me.mnuCoupling.Text = "Two-port coupling"
        '
        'towers
        '
        Me.towers.Name = "towers"
        Me.towers.Size = New System.Drawing.Size(346, 34)
        Me.towers.Text = "Medium wave array synthesis"
        '
        'mnuDiagnostics
        '
        Me.mnuDiagnostics.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNODES, Me.mnuGUIDE, Me.DefEval, Me.mnuModel, Me.mnuSUM})
        Me.mnuDiagnostics.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuDiagnostics.Name = "mnuDiagnostics"
        Me.mnuDiagnostics.Size = New System.Drawing.Size(142, 29)
        Me.mnuDiagnostics.Text = "DIAGNOSTICS"
        '
        'mnuNODES
        '
        Me.mnuNODES.Name = "mnuNODES"
        Me.mnuNODES.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.mnuNODES.Size = New System.Drawing.Size(318, 34)
        Me.mnuNODES.Text = "Current port locations"
        '
        'mnuGUIDE
        '
        Me.mnuGUIDE.Name = "mnuGUIDE"
        Me.mnuGUIDE.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.mnuGUIDE.Size = New System.Drawing.Size(318, 34)
        Me.mnuGUIDE.Text = "Geometry guidelines"
        '
        'DefEval
        '
        Me.DefEval.Name = "DefEval"
        Me.DefEval.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.DefEval.Size = New System.Drawing.Size(318, 34)
        Me.DefEval.Text = "Definition evaluation"
        '
        'mnuModel
        '
        Me.mnuModel.Name = "mnuModel"
        Me.mnuModel.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.mnuModel.Size = New System.Drawing.Size(318, 34)
        Me.mnuModel.Text = "Geometry display"
        '
        'mnuSUM
        '
        Me.mnuSUM.Name = "mnuSUM"
        Me.mnuSUM.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.mnuSUM.Size = New System.Drawing.Size(318, 34)
        Me.mnuSUM.Text = "Definition summary"
        '
        'mnurun3
        '
        Me.mnurun3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRun, Me.mnutime})
        Me.mnurun3.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnurun3.Name = "mnurun3"
        Me.mnurun3.Size = New System.Drawing.Size(151, 29)
        Me.mnurun3.Text = "COMPUTATION"
        '
        'mnuRun
        '
        Me.mnuRun.Name = "mnuRun"
        Me.mnuRun.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.mnuRun.Size = New System.Drawing.Size(316, 34)
        Me.mnuRun.Text = "Computation options"
        '
        'mnutime
        '
        Me.mnutime.Name = "mnutime"
        Me.mnutime.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.mnutime.Size = New System.Drawing.Size(316, 34)
        Me.mnutime.Text = "Computation time"
        '
        'mnuOut
        '
        Me.mnuOut.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnudisplay})
        Me.mnuOut.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuOut.Name = "mnuOut"
        Me.mnuOut.Size = New System.Drawing.Size(96, 29)
        Me.mnuOut.Text = "RESULTS"
        '
        'mnudisplay
        '
        Me.mnudisplay.Name = "mnudisplay"
        Me.mnudisplay.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.mnudisplay.Size = New System.Drawing.Size(269, 34)
        Me.mnudisplay.Text = "Display options"
        '
        'mnuAux
        '
        Me.mnuAux.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMBPE, Me.mnuMultiPort, Me.mnuPSynthesis, Me.mnuZFOOT, Me.mnuVSWR})
        Me.mnuAux.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuAux.Name = "mnuAux"
        Me.mnuAux.Size = New System.Drawing.Size(114, 29)
        Me.mnuAux.Text = "AUXILIARY"
        '
        'mnuMBPE
        '
        Me.mnuMBPE.Name = "mnuMBPE"
        Me.mnuMBPE.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D1), System.Windows.Forms.Keys)
        Me.mnuMBPE.Size = New System.Drawing.Size(377, 34)
        Me.mnuMBPE.Text = "Impedance interpolation"
        '
        'mnuMultiPort
        '
        Me.mnuMultiPort.Name = "mnuMultiPort"
        Me.mnuMultiPort.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D2), System.Windows.Forms.Keys)
        Me.mnuMultiPort.Size = New System.Drawing.Size(377, 34)
        Me.mnuMultiPort.Text = "Multi-port admittance"
        '
        'mnuPSynthesis
        '
        Me.mnuPSynthesis.Name = "mnuPSynthesis"
        Me.mnuPSynthesis.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D3), System.Windows.Forms.Keys)
        Me.mnuPSynthesis.Size = New System.Drawing.Size(377, 34)
        Me.mnuPSynthesis.Text = "Pattern synthesis"
        '
        'mnuZFOOT
        '
        Me.mnuZFOOT.Name = "mnuZFOOT"
        Me.mnuZFOOT.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D4), System.Windows.Forms.Keys)
        Me.mnuZFOOT.Size = New System.Drawing.Size(377, 34)
        Me.mnuZFOOT.Text = "Tower footing impedance"
        '
        'mnuVSWR
        '
        Me.mnuVSWR.Name = "mnuVSWR"
        Me.mnuVSWR.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D5), System.Windows.Forms.Keys)
        Me.mnuVSWR.Size = New System.Drawing.Size(377, 34)
        Me.mnuVSWR.Text = "VSWR analysis"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuIntroduction, Me.mnuTutorial, Me.mnuTheory, Me.mnuManual, Me.mnuPerformance, Me.mnuReferences, Me.ToolStripSeparator3, Me.mnuHABOUT})
        Me.mnuHelp.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(68, 29)
        Me.mnuHelp.Text = "HELP"
        '
        'mnuIntroduction
        '
        Me.mnuIntroduction.Name = "mnuIntroduction"
        Me.mnuIntroduction.Size = New System.Drawing.Size(213, 34)
        Me.mnuIntroduction.Text = "Introduction"
        '
        'mnuTutorial
        '
        Me.mnuTutorial.Name = "mnuTutorial"
        Me.mnuTutorial.Size = New System.Drawing.Size(213, 34)
        Me.mnuTutorial.Text = "Tutorial"
        '
        'mnuTheory
        '
        Me.mnuTheory.Name = "mnuTheory"
        Me.mnuTheory.Size = New System.Drawing.Size(213, 34)
        Me.mnuTheory.Text = "Theory"
        '
        'mnuManual
        '
        Me.mnuManual.Name = "mnuManual"
        Me.mnuManual.Size = New System.Drawing.Size(213, 34)
        Me.mnuManual.Text = "User manual"
        '
        'mnuPerformance
        '
        Me.mnuPerformance.Name = "mnuPerformance"
        Me.mnuPerformance.Size = New System.Drawing.Size(213, 34)
        Me.mnuPerformance.Text = "Performance"
        '
        'mnuReferences
        '
        Me.mnuReferences.Name = "mnuReferences"
        Me.mnuReferences.Size = New System.Drawing.Size(213, 34)
        Me.mnuReferences.Text = "References"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(210, 6)
        '
        'mnuHABOUT
        '
        Me.mnuHABOUT.Name = "mnuHABOUT"
        Me.mnuHABOUT.Size = New System.Drawing.Size(213, 34)
        Me.mnuHABOUT.Text = "About"
        '
        'PARENT_Renamed
        '
        Me.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.ClientSize = New System.Drawing.Size(1070, 453)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.IsMdiContainer = True
        Me.Location = New System.Drawing.Point(4, 50)
        Me.Name = "PARENT_Renamed"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents mnuarc As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuZFOOT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteWorkingFilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTheory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPerformance As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReferences As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ColorPaletteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuCFORM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUninstall As System.Windows.Forms.ToolStripMenuItem
End Class
