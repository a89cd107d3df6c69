<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PARENT_Renamed
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents mnuNew As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSaveAs As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuOpen As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents exit_Renamed As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuTxRxSys As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuenvdes As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuENV2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MarineEnvironment As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuParametric As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuCraneRainModel As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSA As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnulos As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSatellite As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSat As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSatDesc As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPPM As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuslcdownlink As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents SLCDownPAnal As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSLCUplink As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSLCUplinkPA As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSLC As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnu_GT As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEIRP As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuRx As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuRxArrayParametric As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuMulti As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuTx As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuTxArrayParametric As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuarray As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuAngleRange As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MNUCALC As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuParabolic As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuCLAC As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuCLIC As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuCLICQ As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuIntermod As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPolar_Mismatch As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuRadioHorizon As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuBER As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSNF As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuVSWR As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnumap As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnurun3 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuClear As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuWindows As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHABOUT As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuDocumentation As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHMENU As System.Windows.Forms.ToolStripMenuItem
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PARENT_Renamed))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.exit_Renamed = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnulos = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTxRxSys = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuenvdes = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuENV2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarineEnvironment = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuParametric = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCraneRainModel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSA = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSatDesc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSatellite = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSat = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSLC = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPPM = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuslcdownlink = New System.Windows.Forms.ToolStripMenuItem()
        Me.SLCDownPAnal = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSLCUplink = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSLCUplinkPA = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuarray = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_GT = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEIRP = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRx = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRxArrayParametric = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMulti = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTx = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTxArrayParametric = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnurun3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAngleRange = New System.Windows.Forms.ToolStripMenuItem()
        Me.MNUCALC = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuParabolic = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCLAC = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuCLIC = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuCLICQ = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIntermod = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPolar_Mismatch = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRadioHorizon = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBER = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSNF = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVSWR = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnumap = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWindows = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHMENU = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LaserSystemsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArrayEIRPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PhasedArrayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PhasedArrayParametricAnalysisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PhasedArraysToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArrayGTToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RxArrayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RxArrayParametricAnalysisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OtherAnalysisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MultipleFrequencyBandsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SystemNoiseFigureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScanCoverageMapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VSWRCalculationsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DocumentationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UninstallInstructionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNew, Me.mnuSave, Me.mnuSaveAs, Me.mnuOpen, Me.exit_Renamed})
        Me.mnuFile.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(50, 29)
        Me.mnuFile.Text = "&File"
        '
        'mnuNew
        '
        Me.mnuNew.Name = "mnuNew"
        Me.mnuNew.Size = New System.Drawing.Size(250, 34)
        Me.mnuNew.Text = "New"
        '
        'mnuSave
        '
        Me.mnuSave.Name = "mnuSave"
        Me.mnuSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuSave.Size = New System.Drawing.Size(250, 34)
        Me.mnuSave.Text = "Save"
        '
        'mnuSaveAs
        '
        Me.mnuSaveAs.Name = "mnuSaveAs"
        Me.mnuSaveAs.Size = New System.Drawing.Size(250, 34)
        Me.mnuSaveAs.Text = "Save As . . ."
        '
        'mnuOpen
        '
        Me.mnuOpen.Name = "mnuOpen"
        Me.mnuOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuOpen.Size = New System.Drawing.Size(250, 34)
        Me.mnuOpen.Text = "Open . . ."
        '
        'exit_Renamed
        '
        Me.exit_Renamed.Name = "exit_Renamed"
        Me.exit_Renamed.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.exit_Renamed.Size = New System.Drawing.Size(250, 34)
        Me.exit_Renamed.Text = "Exit"
        '
        'mnulos
        '
        Me.mnulos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTxRxSys, Me.mnuenvdes, Me.mnuENV2, Me.MarineEnvironment, Me.mnuParametric, Me.mnuCraneRainModel, Me.mnuSA})
        Me.mnulos.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnulos.Name = "mnulos"
        Me.mnulos.Size = New System.Drawing.Size(169, 29)
        Me.mnulos.Text = "&Terrestrial systems"
        '
        'mnuTxRxSys
        '
        Me.mnuTxRxSys.Name = "mnuTxRxSys"
        Me.mnuTxRxSys.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.mnuTxRxSys.Size = New System.Drawing.Size(522, 34)
        Me.mnuTxRxSys.Text = "Subsystem descriptions"
        '
        'mnuenvdes
        '
        Me.mnuenvdes.Name = "mnuenvdes"
        Me.mnuenvdes.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.mnuenvdes.Size = New System.Drawing.Size(522, 34)
        Me.mnuenvdes.Text = "Environmental description (EREPS, APM)"
        '
        'mnuENV2
        '
        Me.mnuENV2.Name = "mnuENV2"
        Me.mnuENV2.Size = New System.Drawing.Size(522, 34)
        Me.mnuENV2.Text = "Environmental description (Ground wave, Sky wave)"
        '
        'MarineEnvironment
        '
        Me.MarineEnvironment.Name = "MarineEnvironment"
        Me.MarineEnvironment.Size = New System.Drawing.Size(522, 34)
        Me.MarineEnvironment.Text = "Select APM duct profiles data file"
        '
        'mnuParametric
        '
        Me.mnuParametric.Name = "mnuParametric"
        Me.mnuParametric.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.mnuParametric.Size = New System.Drawing.Size(522, 34)
        Me.mnuParametric.Text = "Terrestrial system parametric analysis"
        '
        'mnuCraneRainModel
        '
        Me.mnuCraneRainModel.Name = "mnuCraneRainModel"
        Me.mnuCraneRainModel.Size = New System.Drawing.Size(522, 34)
        Me.mnuCraneRainModel.Text = "Crane rain model and Stutzman XPD model"
        '
        'mnuSA
        '
        Me.mnuSA.Name = "mnuSA"
        Me.mnuSA.Size = New System.Drawing.Size(522, 34)
        Me.mnuSA.Text = "Standard Atmosphere"
        '
        'mnuSatDesc
        '
        Me.mnuSatDesc.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSatellite, Me.mnuSat})
        Me.mnuSatDesc.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuSatDesc.Name = "mnuSatDesc"
        Me.mnuSatDesc.Size = New System.Drawing.Size(154, 29)
        Me.mnuSatDesc.Text = "&Satellite systems"
        '
        'mnuSatellite
        '
        Me.mnuSatellite.Name = "mnuSatellite"
        Me.mnuSatellite.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.mnuSatellite.Size = New System.Drawing.Size(363, 34)
        Me.mnuSatellite.Text = "Satellite link description"
        '
        'mnuSat
        '
        Me.mnuSat.Name = "mnuSat"
        Me.mnuSat.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.mnuSat.Size = New System.Drawing.Size(363, 34)
        Me.mnuSat.Text = "Parametric analysis"
        '
        'mnuSLC
        '
        Me.mnuSLC.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPPM, Me.mnuslcdownlink, Me.SLCDownPAnal, Me.mnuSLCUplink, Me.mnuSLCUplinkPA})
        Me.mnuSLC.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuSLC.Name = "mnuSLC"
        Me.mnuSLC.Size = New System.Drawing.Size(203, 29)
        Me.mnuSLC.Text = "&Laser Communications"
        '
        'mnuPPM
        '
        Me.mnuPPM.Name = "mnuPPM"
        Me.mnuPPM.Size = New System.Drawing.Size(374, 34)
        Me.mnuPPM.Text = "PPM message quality"
        '
        'mnuslcdownlink
        '
        Me.mnuslcdownlink.Name = "mnuslcdownlink"
        Me.mnuslcdownlink.Size = New System.Drawing.Size(374, 34)
        Me.mnuslcdownlink.Text = "SLC downlink"
        '
        'SLCDownPAnal
        '
        Me.SLCDownPAnal.Name = "SLCDownPAnal"
        Me.SLCDownPAnal.Size = New System.Drawing.Size(374, 34)
        Me.SLCDownPAnal.Text = "SLC downlink parametric analysis"
        '
        'mnuSLCUplink
        '
        Me.mnuSLCUplink.Name = "mnuSLCUplink"
        Me.mnuSLCUplink.Size = New System.Drawing.Size(374, 34)
        Me.mnuSLCUplink.Text = "SLC uplink"
        '
        'mnuSLCUplinkPA
        '
        Me.mnuSLCUplinkPA.Name = "mnuSLCUplinkPA"
        Me.mnuSLCUplinkPA.Size = New System.Drawing.Size(374, 34)
        Me.mnuSLCUplinkPA.Text = "SLC uplnk parametric analysis"
        '
        'mnuarray
        '
        Me.mnuarray.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_GT, Me.mnuEIRP, Me.mnuRx, Me.mnuRxArrayParametric, Me.mnuMulti, Me.mnuTx, Me.mnuTxArrayParametric})
        Me.mnuarray.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuarray.Name = "mnuarray"
        Me.mnuarray.Size = New System.Drawing.Size(133, 29)
        Me.mnuarray.Text = "&Phased arrays"
        '
        'mnu_GT
        '
        Me.mnu_GT.Name = "mnu_GT"
        Me.mnu_GT.Size = New System.Drawing.Size(493, 34)
        Me.mnu_GT.Text = "Array G/T"
        '
        'mnuEIRP
        '
        Me.mnuEIRP.Name = "mnuEIRP"
        Me.mnuEIRP.Size = New System.Drawing.Size(493, 34)
        Me.mnuEIRP.Text = "Array EIRP"
        '
        'mnuRx
        '
        Me.mnuRx.Name = "mnuRx"
        Me.mnuRx.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.K), System.Windows.Forms.Keys)
        Me.mnuRx.Size = New System.Drawing.Size(493, 34)
        Me.mnuRx.Text = "Receive phased array"
        '
        'mnuRxArrayParametric
        '
        Me.mnuRxArrayParametric.Name = "mnuRxArrayParametric"
        Me.mnuRxArrayParametric.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.mnuRxArrayParametric.Size = New System.Drawing.Size(493, 34)
        Me.mnuRxArrayParametric.Text = "Receive phased array parametric analysis"
        '
        'mnuMulti
        '
        Me.mnuMulti.Name = "mnuMulti"
        Me.mnuMulti.Size = New System.Drawing.Size(493, 34)
        Me.mnuMulti.Text = "Multiple receive phased arrays"
        '
        'mnuTx
        '
        Me.mnuTx.Name = "mnuTx"
        Me.mnuTx.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.mnuTx.Size = New System.Drawing.Size(493, 34)
        Me.mnuTx.Text = "Transmit phased array"
        '
        'mnuTxArrayParametric
        '
        Me.mnuTxArrayParametric.Name = "mnuTxArrayParametric"
        Me.mnuTxArrayParametric.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuTxArrayParametric.Size = New System.Drawing.Size(493, 34)
        Me.mnuTxArrayParametric.Text = "Transmit array parametric analysis"
        '
        'mnurun3
        '
        Me.mnurun3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAngleRange, Me.MNUCALC, Me.mnuParabolic, Me.mnuCLAC, Me.MnuCLIC, Me.MnuCLICQ, Me.mnuIntermod, Me.mnuPolar_Mismatch, Me.mnuRadioHorizon, Me.mnuBER, Me.mnuSNF, Me.mnuVSWR, Me.mnumap})
        Me.mnurun3.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnurun3.Name = "mnurun3"
        Me.mnurun3.Size = New System.Drawing.Size(135, 29)
        Me.mnurun3.Text = "&Other analysis"
        '
        'mnuAngleRange
        '
        Me.mnuAngleRange.Name = "mnuAngleRange"
        Me.mnuAngleRange.Size = New System.Drawing.Size(323, 34)
        Me.mnuAngleRange.Text = "Angle/range"
        '
        'MNUCALC
        '
        Me.MNUCALC.Name = "MNUCALC"
        Me.MNUCALC.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.MNUCALC.Size = New System.Drawing.Size(323, 34)
        Me.MNUCALC.Text = "Calculator"
        '
        'mnuParabolic
        '
        Me.mnuParabolic.Name = "mnuParabolic"
        Me.mnuParabolic.Size = New System.Drawing.Size(323, 34)
        Me.mnuParabolic.Text = "Circular parabolic reflector"
        '
        'mnuCLAC
        '
        Me.mnuCLAC.Name = "mnuCLAC"
        Me.mnuCLAC.Size = New System.Drawing.Size(323, 34)
        Me.mnuCLAC.Text = "CLAC analysis"
        '
        'MnuCLIC
        '
        Me.MnuCLIC.Name = "MnuCLIC"
        Me.MnuCLIC.Size = New System.Drawing.Size(323, 34)
        Me.MnuCLIC.Text = "CLIC analysis"
        '
        'MnuCLICQ
        '
        Me.MnuCLICQ.Name = "MnuCLICQ"
        Me.MnuCLICQ.Size = New System.Drawing.Size(323, 34)
        Me.MnuCLICQ.Text = "CLIC sub-band Q"
        '
        'mnuIntermod
        '
        Me.mnuIntermod.Name = "mnuIntermod"
        Me.mnuIntermod.Size = New System.Drawing.Size(323, 34)
        Me.mnuIntermod.Text = "In-band intermodulation"
        '
        'mnuPolar_Mismatch
        '
        Me.mnuPolar_Mismatch.Name = "mnuPolar_Mismatch"
        Me.mnuPolar_Mismatch.Size = New System.Drawing.Size(323, 34)
        Me.mnuPolar_Mismatch.Text = "Polarization mismatch loss"
        '
        'mnuRadioHorizon
        '
        Me.mnuRadioHorizon.Name = "mnuRadioHorizon"
        Me.mnuRadioHorizon.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.mnuRadioHorizon.Size = New System.Drawing.Size(323, 34)
        Me.mnuRadioHorizon.Text = "Radio horizon"
        '
        'mnuBER
        '
        Me.mnuBER.Name = "mnuBER"
        Me.mnuBER.Size = New System.Drawing.Size(323, 34)
        Me.mnuBER.Text = "Required Eb/No"
        '
        'mnuSNF
        '
        Me.mnuSNF.Name = "mnuSNF"
        Me.mnuSNF.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.mnuSNF.Size = New System.Drawing.Size(323, 34)
        Me.mnuSNF.Text = "System Noise Figure"
        '
        'mnuVSWR
        '
        Me.mnuVSWR.Name = "mnuVSWR"
        Me.mnuVSWR.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.mnuVSWR.Size = New System.Drawing.Size(323, 34)
        Me.mnuVSWR.Text = "VSWR analysis"
        '
        'mnumap
        '
        Me.mnumap.Name = "mnumap"
        Me.mnumap.Size = New System.Drawing.Size(323, 34)
        Me.mnumap.Text = "Scan coverage map"
        '
        'mnuWindows
        '
        Me.mnuWindows.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuWindows.Name = "mnuWindows"
        Me.mnuWindows.Size = New System.Drawing.Size(90, 29)
        Me.mnuWindows.Text = "&Window"
        '
        'mnuClear
        '
        Me.mnuClear.Name = "mnuClear"
        Me.mnuClear.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.mnuClear.Size = New System.Drawing.Size(208, 30)
        Me.mnuClear.Text = "Clear all"
        '
        'mnuHMENU
        '
        Me.mnuHMENU.Enabled = False
        Me.mnuHMENU.Name = "mnuHMENU"
        Me.mnuHMENU.Size = New System.Drawing.Size(261, 30)
        Me.mnuHMENU.Text = "Contents"
        Me.mnuHMENU.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.GripMargin = New System.Windows.Forms.Padding(2, 2, 0, 2)
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.LaserSystemsToolStripMenuItem, Me.PhasedArraysToolStripMenuItem, Me.OtherAnalysisToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1197, 33)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.OpenToolStripMenuItem, Me.UninstallInstructionsToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(59, 29)
        Me.FileToolStripMenuItem.Text = "FILE"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.ShortcutKeyDisplayString = "CTRL {N}"
        Me.NewToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(278, 34)
        Me.NewToolStripMenuItem.Text = "New"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.ShortcutKeyDisplayString = "ALT [F4]"
        Me.ExitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(278, 34)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.ShortcutKeyDisplayString = "CTRL [O]"
        Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(278, 34)
        Me.OpenToolStripMenuItem.Text = "Open"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.ShortcutKeyDisplayString = "CTRL [S]"
        Me.SaveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(278, 34)
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.ShortcutKeyDisplayString = "CTRL [A}"
        Me.SaveAsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(278, 34)
        Me.SaveAsToolStripMenuItem.Text = "Save As"
        Me.SaveAsToolStripMenuItem.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'LaserSystemsToolStripMenuItem
        '
        Me.LaserSystemsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArrayEIRPToolStripMenuItem, Me.PhasedArrayToolStripMenuItem, Me.PhasedArrayParametricAnalysisToolStripMenuItem})
        Me.LaserSystemsToolStripMenuItem.Name = "LaserSystemsToolStripMenuItem"
        Me.LaserSystemsToolStripMenuItem.Size = New System.Drawing.Size(255, 29)
        Me.LaserSystemsToolStripMenuItem.Text = "TRANSMIT PHASED ARRAYS"
        '
        'ArrayEIRPToolStripMenuItem
        '
        Me.ArrayEIRPToolStripMenuItem.Name = "ArrayEIRPToolStripMenuItem"
        Me.ArrayEIRPToolStripMenuItem.Size = New System.Drawing.Size(442, 34)
        Me.ArrayEIRPToolStripMenuItem.Text = "Transmit phased array EIRP"
        '
        'PhasedArrayToolStripMenuItem
        '
        Me.PhasedArrayToolStripMenuItem.Name = "PhasedArrayToolStripMenuItem"
        Me.PhasedArrayToolStripMenuItem.Size = New System.Drawing.Size(442, 34)
        Me.PhasedArrayToolStripMenuItem.Text = "Transmit phased array"
        '
        'PhasedArrayParametricAnalysisToolStripMenuItem
        '
        Me.PhasedArrayParametricAnalysisToolStripMenuItem.Name = "PhasedArrayParametricAnalysisToolStripMenuItem"
        Me.PhasedArrayParametricAnalysisToolStripMenuItem.Size = New System.Drawing.Size(442, 34)
        Me.PhasedArrayParametricAnalysisToolStripMenuItem.Text = "Transmit phased array parametric analysis"
        '
        'PhasedArraysToolStripMenuItem
        '
        Me.PhasedArraysToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArrayGTToolStripMenuItem, Me.RxArrayToolStripMenuItem, Me.RxArrayParametricAnalysisToolStripMenuItem})
        Me.PhasedArraysToolStripMenuItem.Name = "PhasedArraysToolStripMenuItem"
        Me.PhasedArraysToolStripMenuItem.Size = New System.Drawing.Size(235, 29)
        Me.PhasedArraysToolStripMenuItem.Text = "RECEIVE PHASED ARRAYS"
        '
        'ArrayGTToolStripMenuItem
        '
        Me.ArrayGTToolStripMenuItem.Name = "ArrayGTToolStripMenuItem"
        Me.ArrayGTToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.ArrayGTToolStripMenuItem.Size = New System.Drawing.Size(434, 34)
        Me.ArrayGTToolStripMenuItem.Text = "Receive phased array G/T"
        '
        'RxArrayToolStripMenuItem
        '
        Me.RxArrayToolStripMenuItem.Name = "RxArrayToolStripMenuItem"
        Me.RxArrayToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.RxArrayToolStripMenuItem.Size = New System.Drawing.Size(434, 34)
        Me.RxArrayToolStripMenuItem.Text = "Receive phased array"
        '
        'RxArrayParametricAnalysisToolStripMenuItem
        '
        Me.RxArrayParametricAnalysisToolStripMenuItem.Name = "RxArrayParametricAnalysisToolStripMenuItem"
        Me.RxArrayParametricAnalysisToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.RxArrayParametricAnalysisToolStripMenuItem.Size = New System.Drawing.Size(434, 34)
        Me.RxArrayParametricAnalysisToolStripMenuItem.Text = "Receive phased array parametric analysis"
        '
        'OtherAnalysisToolStripMenuItem
        '
        Me.OtherAnalysisToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MultipleFrequencyBandsToolStripMenuItem, Me.SystemNoiseFigureToolStripMenuItem, Me.ScanCoverageMapToolStripMenuItem, Me.VSWRCalculationsToolStripMenuItem})
        Me.OtherAnalysisToolStripMenuItem.Name = "OtherAnalysisToolStripMenuItem"
        Me.OtherAnalysisToolStripMenuItem.Size = New System.Drawing.Size(114, 29)
        Me.OtherAnalysisToolStripMenuItem.Text = "AUXILIARY"
        '
        'MultipleFrequencyBandsToolStripMenuItem
        '
        Me.MultipleFrequencyBandsToolStripMenuItem.Name = "MultipleFrequencyBandsToolStripMenuItem"
        Me.MultipleFrequencyBandsToolStripMenuItem.Size = New System.Drawing.Size(337, 34)
        Me.MultipleFrequencyBandsToolStripMenuItem.Text = "Multiple frequency bands"
        '
        'SystemNoiseFigureToolStripMenuItem
        '
        Me.SystemNoiseFigureToolStripMenuItem.Name = "SystemNoiseFigureToolStripMenuItem"
        Me.SystemNoiseFigureToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.SystemNoiseFigureToolStripMenuItem.Size = New System.Drawing.Size(337, 34)
        Me.SystemNoiseFigureToolStripMenuItem.Text = "Receive system Noise Figure"
        '
        'ScanCoverageMapToolStripMenuItem
        '
        Me.ScanCoverageMapToolStripMenuItem.Name = "ScanCoverageMapToolStripMenuItem"
        Me.ScanCoverageMapToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.ScanCoverageMapToolStripMenuItem.Size = New System.Drawing.Size(337, 34)
        Me.ScanCoverageMapToolStripMenuItem.Text = "Scan coverage map"
        '
        'VSWRCalculationsToolStripMenuItem
        '
        Me.VSWRCalculationsToolStripMenuItem.Name = "VSWRCalculationsToolStripMenuItem"
        Me.VSWRCalculationsToolStripMenuItem.Size = New System.Drawing.Size(337, 34)
        Me.VSWRCalculationsToolStripMenuItem.Text = "VSWR analysis"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem, Me.DocumentationToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(68, 29)
        Me.HelpToolStripMenuItem.Text = "HELP"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(316, 34)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'DocumentationToolStripMenuItem
        '
        Me.DocumentationToolStripMenuItem.Name = "DocumentationToolStripMenuItem"
        Me.DocumentationToolStripMenuItem.ShortcutKeyDisplayString = "CTRL [D}"
        Me.DocumentationToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.DocumentationToolStripMenuItem.Size = New System.Drawing.Size(316, 34)
        Me.DocumentationToolStripMenuItem.Text = "Documentation"
        '
        'UninstallInstructionsToolStripMenuItem
        '
        Me.UninstallInstructionsToolStripMenuItem.Name = "UninstallInstructionsToolStripMenuItem"
        Me.UninstallInstructionsToolStripMenuItem.Size = New System.Drawing.Size(278, 34)
        Me.UninstallInstructionsToolStripMenuItem.Text = "Uninstall Instructions"
        '
        'PARENT_Renamed
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1197, 328)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Location = New System.Drawing.Point(24, 118)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "PARENT_Renamed"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LaserSystemsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PhasedArraysToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArrayGTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RxArrayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RxArrayParametricAnalysisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OtherAnalysisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SystemNoiseFigureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScanCoverageMapToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DocumentationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArrayEIRPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PhasedArrayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PhasedArrayParametricAnalysisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VSWRCalculationsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MultipleFrequencyBandsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UninstallInstructionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
#End Region
End Class
