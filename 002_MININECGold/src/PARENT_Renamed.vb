''' <summary>
''' Acts as the program's main MDI window. Main starts it, its Load handler runs STARTUP, and each
''' menu handler opens one tool form or tabular view. Nearly every handler first calls
''' ClearAllToolStripMenuItem_Click to close the other open forms. It then checks shared
''' module-level state such as NW, NN, NSOURCE, PLMAG, DIRTY and stype, and either shows an error
''' box or shows the target form moved to position 0,0. The handlers work with the rest of the
''' program only through these shared variables, the caption string MERR, and calls into SAVELOAD
''' and MINDISPL.
''' </summary>
Friend Class PARENT_Renamed
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' STAThread is required for Windows Forms. Application.Run on the My.Forms default instance
	''' keeps the process running until that form closes or Application.Exit is called.
	''' </summary>
	<STAThread()> _
	Public Shared Sub Main()
		Application.Run(My.Forms.PARENT_Renamed)
	End Sub
	
	Public Sub exit_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles exit_Renamed.Click
		MERR = "MININEC GOLD EXIT"
		' Any DIRTY value above 0, not only 1, offers the save dialog before shutdown.
		If DIRTY > 0 Then SAVELOAD.SaveFileDialog()
		' End follows Application.Exit so the process stops at once instead of returning into the
		' message loop.
		Application.Exit()
		End
	End Sub
	
	Public Sub loadwire_Click() Handles loadwire.Click
		
		' Unlike most handlers, this one does not close open forms before its checks. When DIRTY
		' is 1 it first runs the tabular view in mode 3, the same view Definition Evaluation
		' opens.
		If DIRTY = 1 Then
			TABULARTYPE = 3
			MINDISPL.VIEW()
		End If
		
		If NW = 0 Then
			Msg = "Problem is insufficiently defined (i.e. no wires)!"
			MessageBox.Show(Msg, MINITITLE, MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		
		' All-wire loading and per-wire loading are kept exclusive. With WLoad above 0 the user
		' must answer Yes (DialogResult value 6) before RESIST opens. mnuResist_wires_Click
		' applies the mirror rule by zeroing Resistivity and Inductance.
		If WLoad > 0 Then
			Msg = "Remove loading of individual wires and load all wires!"
			Response = MessageBox.Show(Msg, MERR, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
			If Response = 6 Then
				ClearAllToolStripMenuItem_Click()
				RESIST.Show()
				' With BoundsSpecified.Location only X and Y are applied, so the form moves to 0,0
				' and keeps its size; every Show in this class is followed by the same call.
				RESIST.SetBounds(0, 0, 0, 0, Windows.Forms.BoundsSpecified.Location)
			Else
				Exit Sub
			End If
		Else
			ClearAllToolStripMenuItem_Click()
			RESIST.Show()
			RESIST.SetBounds(0, 0, 0, 0, Windows.Forms.BoundsSpecified.Location)
		End If
		
	End Sub
	
	Private Sub PARENT_MdiChildActivate(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.MdiChildActivate
		' Mono raises no Activated on an MDI child: run the active child's own handler, which takes the pick from the side lists.
		If Not ActiveMdiChild Is Nothing Then GetType(System.Windows.Forms.Form).GetMethod("OnActivated", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance).Invoke(ActiveMdiChild, New Object() {eventArgs})
	End Sub
	
	Private Sub PARENT_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Me.Text = MINITITLE
		' KeyPreview makes this form receive key events before the focused control does.
		Me.KeyPreview = True
		' STARTFLAG is cleared here and set back to 1 as the first assignment in STARTUP.
		STARTFLAG = 0
		
		STARTUP()
	End Sub
	
	Public Sub mnuarc_Click() Handles mnuarc.Click
		ClearAllToolStripMenuItem_Click()
		AFORM.Show()
		AFORM.SetBounds(0, 0, 0, 0, Windows.Forms.BoundsSpecified.Location)
	End Sub
	
	Public Sub mnubatch_Click() Handles mnubatch.Click
		ClearAllToolStripMenuItem_Click()
		SAVELOAD.BatchRunDialog()
	End Sub
	
	Public Sub mnubox_Click() Handles mnubox.Click
		ClearAllToolStripMenuItem_Click()
		BOX.Show()
		BOX.SetBounds(0, 0, 0, 0, Windows.Forms.BoundsSpecified.Location)
	End Sub
	
	Public Sub mnuCatenary_Click() Handles mnuCatenary.Click
		ClearAllToolStripMenuItem_Click()
		Catenary.Show()
		Catenary.SetBounds(0, 0, 0, 0, Windows.Forms.BoundsSpecified.Location)
	End Sub
	
	Public Sub mnuCFORM_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCFORM.Click
		
		ClearAllToolStripMenuItem_Click()
		
		' At least two NN entries are required; with 0 or 1 the handler stops before any form
		' opens.
		If NN < 2 Then
			Msg = "For a Tapered Wire at least two geometry nodes must be specified!"
			MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
			Exit Sub
		End If
		
		' Unlike the check above, this one only shows the message, and CFORM opens either way.
		If CoorType > 0 Then
			Msg = "The coordinates for Tapered Wire must be Cartesian!"
			MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End If
		
		CFORM.Show()
		CFORM.SetBounds(0, 0, 0, 0, Windows.Forms.BoundsSpecified.Location)
		
	End Sub
	
	Public Sub mnuCoupling_Click() Handles mnuCoupling.Click
		ClearAllToolStripMenuItem_Click()
		' A nonzero PLMAG rules out this analysis, and the near-field and medium wave array
		' handlers apply the same test.
		If PLMAG <> 0 Then
			Msg = "A plane wave source has been defined." & vbCrLf
			Msg = Msg & "Two-port coupling cannot be calculated!"
			MessageBox.Show(Msg, "TWO-PORT COUPLING", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		
		If NW = 0 Then
			Msg = "Problem is insufficiently defined (i.e. no wires)!"
			MessageBox.Show(Msg, "TWO-PORT COUPLING", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		Else
			COUPLE.Show()
			COUPLE.SetBounds(0, 0, 0, 0, Windows.Forms.BoundsSpecified.Location)
		End If
	End Sub
	
	Public Sub mnuDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDelete.Click
		ClearAllToolStripMenuItem_Click()
		SAVELOAD.MultiFileSelectDialog()
	End Sub
	
	Public Sub mnuDisplay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnudisplay.Click
		ClearAllToolStripMenuItem_Click()
		If NW = 0 Then
			Msg = "Problem insufficiently defined (i.e. no wires)!"
			MessageBox.Show(Msg, "DISPLAY OPTIONS", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		
		frmTABDISPLAY.Show()
		frmTABDISPLAY.SetBounds(0, 0, 0, 0, Windows.Forms.BoundsSpecified.Location)
	End Sub
	
	Public Sub DefEval_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DefEval.Click
		ClearAllToolStripMenuItem_Click()
		MERR = "DEFINITION EVALUATION"
		If NW = 0 Then
			Msg = "Problem insufficiently defined (i.e.,no wires)."
			MessageBox.Show(Msg, "DISPLAY OPTIONS", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		
		' TABULARTYPE selects the MINDISPL.VIEW mode: 3 here, 2 in mnuSUM_Click and 1 in
		' mnuNODES_Click.
		TABULARTYPE = 3
		
		MINDISPL.VIEW()
	End Sub
	
	Public Sub mnuFrequency_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFrequency.Click
		
		ClearAllToolStripMenuItem_Click()
		
		If DIRTY = 1 Then
			TABULARTYPE = 3
			MINDISPL.VIEW()
		End If
		
		FREQUENCY.Show()
		FREQUENCY.SetBounds(0, 0, 0, 0, Windows.Forms.BoundsSpecified.Location)
		
	End Sub
	
	Public Sub mnuGround_Click() Handles mnuGround.Click
		ClearAllToolStripMenuItem_Click()
		' EnvType 0 refuses the form and also zeroes NM. EnvType 1 only shows an information box
		' and goes on, and any other value opens GROUND without a message.
		If EnvType = 0 Then
			NM = 0
			Msg = "Environment is free space in GEOMETRY POINTS." & vbCrLf
			Msg = Msg & "Ground cannot be added!"
			MessageBox.Show(Msg, "GROUND", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		
		If EnvType = 1 Then
			Msg = "Environment is perfect ground in GEOMETRY POINTS." & vbCrLf
			Msg = Msg & "Ground is used to compute radiation pattern."
			MessageBox.Show(Msg, "GROUND", MessageBoxButtons.OK, MessageBoxIcon.Information)
		End If
		
		' GDiel changes sign on every open, so opening the form twice without other changes
		' returns it to its starting sign.
		GDiel = -GDiel
		GROUND.Show()
		GROUND.SetBounds(0, 0, 0, 0, Windows.Forms.BoundsSpecified.Location)
	End Sub
	
	Public Sub mnuGUIDE_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGUIDE.Click
		ClearAllToolStripMenuItem_Click()
		GUIDE.Show()
		GUIDE.SetBounds(0, 0, 0, 0, Windows.Forms.BoundsSpecified.Location)
	End Sub
	
	Public Sub mnuHABOUT_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHABOUT.Click
		ClearAllToolStripMenuItem_Click()
		frmAbout.Show()
		frmAbout.SetBounds(0, 0, 0, 0, Windows.Forms.BoundsSpecified.Location)
	End Sub
	
	Public Sub mnuhelix_Click() Handles mnuhelix.Click
		ClearAllToolStripMenuItem_Click()
		HFORM.Show()
		HFORM.SetBounds(0, 0, 0, 0, Windows.Forms.BoundsSpecified.Location)
	End Sub
	
	Public Sub mnuLoads_Click() Handles mnuLoads.Click
		ClearAllToolStripMenuItem_Click()
		If NW = 0 Then
			Msg = "PASSIVE LOADS cannot be defined (i.e., no wires)!"
			MessageBox.Show(Msg, "PASSIVE LOADS", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		
		If DIRTY = 1 Then
			TABULARTYPE = 3
			MINDISPL.VIEW()
		End If
		
		LOADS.Show()
		LOADS.SetBounds(0, 0, 0, 0, Windows.Forms.BoundsSpecified.Location)
	End Sub
	
	Public Sub mnuMBPE_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMBPE.Click
		ClearAllToolStripMenuItem_Click()
		MERR = "IMPEDANCE INTERPOLATION"
		' Zero or one source is accepted. A No answer (DialogResult value 7) to the prompt below
		' exits before the file dialog appears.
		If NSOURCE > 1 Then
			Msg = "More than one source cannot be used!"
			MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		Msg = "An impedance file must be loaded!" & vbCrLf
		Msg = Msg & "     Load *.zz file?"
		Response = MessageBox.Show(Msg, MERR, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
		If Response = 7 Then Exit Sub
		SAVELOAD.OpenImpedanceFileDialog()
		' mbpe opens only when Zname is non-empty after the impedance dialog returns.
		If Zname = "" Then Exit Sub
		mbpe.Show()
		mbpe.SetBounds(0, 0, 0, 0, Windows.Forms.BoundsSpecified.Location)
	End Sub
	
	Public Sub mnuModel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuModel.Click
        ' Any runtime error in this handler, including one raised while Graph3D is shown, goes to
        ' the "graph option not available" message.
        On Error GoTo L0
        ClearAllToolStripMenuItem_Click()

        If NW = 0 Then
            Msg = "Problem is insufficiently defined (i.e. no wires)!"
            MessageBox.Show(Msg, "DISPLAY OPTIONS", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Graph3D opens with WI and WSEC reset to 0.
        WI = 0
        WSEC = 0
        nChart = 650
        Graph3D.Show()
        Exit Sub

L0:
        Msg = "Graph option is not available on this computer!"
        MessageBox.Show(Msg, MINITITLE, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub
	
	Public Sub mnuMultiPort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMultiPort.Click
		ClearAllToolStripMenuItem_Click()
		MERR = "MULTI-PORT ADMITTANCE"
		' Error_Renamed records whether the loop found a source with stype above 0. With NSOURCE 0
		' the loop body never runs and MPORT opens.
		Dim Error_Renamed As Short = 0
		
		Dim ISORCE As Short
		For ISORCE = 1 To NSOURCE
			If stype(ISORCE) > 0 Then
				Msg = "Only voltage sources can be used in Multi-port Admittance!"
				MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
				Error_Renamed = 1
				Exit For
			End If
		Next ISORCE
		
		If Error_Renamed = 0 Then
			MPORT.Show()
			MPORT.SetBounds(0, 0, 0, 0, Windows.Forms.BoundsSpecified.Location)
		End If
	End Sub
	
	Public Sub mnuNearfield_Click() Handles mnuNearfield.Click
		ClearAllToolStripMenuItem_Click()
		If PLMAG <> 0 Then
			Msg = "A plane wave source has been defined. Near Fields cannot be calculated!"
			MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		NEARFIELD.Show()
		NEARFIELD.SetBounds(0, 0, 0, 0, Windows.Forms.BoundsSpecified.Location)
	End Sub
	
	Public Sub mnuNetwork_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNetwork.Click
		
		ClearAllToolStripMenuItem_Click()
		
		If DIRTY = 1 Then
			TABULARTYPE = 3
			MINDISPL.VIEW()
		End If
		
		MERR = "TWO-PORT NETWORKS"
		
		Dim ISOURCE, I As Short
		' The prompt appears at the first source whose stype is nonzero. Yes sets every stype to
		' 0, so later iterations see 0 and do not prompt again. Example: stype 0, 1, 2 gives one
		' prompt at source 2, and source 3 then passes.
		For ISOURCE = 1 To NSOURCE
			If stype(ISOURCE) <> 0 Then
				Msg = "Two-port devices can only have voltage sources!" & vbCrLf
				Msg = Msg & "Change all sources to voltage sources?"
				Response = MessageBox.Show(Msg, MERR, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
				If Response = 6 Then
					For I = 1 To NSOURCE
						stype(I) = 0
					Next I
				Else
					Msg = "Two-port networks lines are not defined!"
					MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
					Exit Sub
				End If
			End If
		Next ISOURCE
		
		NETWORKS.Show()
		NETWORKS.SetBounds(0, 0, 0, 0, Windows.Forms.BoundsSpecified.Location)
		
	End Sub
	
	Public Sub mnuNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNew.Click
		ClearAllToolStripMenuItem_Click()
		' The title and FILENAME are reset before SAVELOAD.INITIALIZE. A later Save therefore goes
		' through mnuSaveAs_Click, because FILENAME is empty.
		Me.Text = MINITITLE & " [NO FILE LOADED]"
		FILENAME = ""
		SAVELOAD.INITIALIZE()
	End Sub
	
	Public Sub mnuNode_Click() Handles mnuNODE.Click
		ClearAllToolStripMenuItem_Click()
		NODE.Show()
		NODE.SetBounds(0, 0, 0, 0, Windows.Forms.BoundsSpecified.Location)
	End Sub
	
	Public Sub mnuNODES_Click() Handles mnuNODES.Click
		ClearAllToolStripMenuItem_Click()
		
		If NW = 0 Then
			Msg = "Problem is insufficiently defined (i.e. no wires)!"
			MessageBox.Show(Msg, "CURRENT PORTS", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		
		' A DIRTY problem gets the mode 3 view first and then the mode 1 view, so VIEW can run
		' twice in one click.
		If DIRTY = 1 Then
			TABULARTYPE = 3
			MINDISPL.VIEW()
		End If
		
		TABULARTYPE = 1
		MINDISPL.VIEW()
	End Sub
	
	Public Sub mnuOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpen.Click
		' The open dialog runs before the other forms are closed, the reverse of the order used by
		' most handlers.
		SAVELOAD.OpenFileDialog()
		ClearAllToolStripMenuItem_Click()
	End Sub
	
	Public Sub mnuPROBLEM_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPROBLEM.Click
		ClearAllToolStripMenuItem_Click()
		PROBLEM.Show()
		PROBLEM.SetBounds(0, 0, 0, 0, Windows.Forms.BoundsSpecified.Location)
	End Sub
	
	Public Sub mnuPSynthesis_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPSynthesis.Click
		ClearAllToolStripMenuItem_Click()
		MERR = "PATTERN SYNTHESIS"
		
		' Pattern synthesis accepts 2 to 50 sources: 51 is rejected by this check and 0 or 1 by
		' the next.
		If NSOURCE > 50 Then
			Msg = "The number of sources cannot exceed 50!"
			MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		
		If NSOURCE <= 1 Then
			Msg = "There must be more than one source!"
			MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		Else
			ClearAllToolStripMenuItem_Click()
			PSynthesis.Show()
			PSynthesis.SetBounds(0, 0, 0, 0, Windows.Forms.BoundsSpecified.Location)
		End If
		
	End Sub
	
	Public Sub mnuRadiation_Click() Handles mnuRadiation.Click
		ClearAllToolStripMenuItem_Click()
		PATTERN.Show()
		PATTERN.SetBounds(0, 0, 0, 0, Windows.Forms.BoundsSpecified.Location)
	End Sub
	
	Public Sub mnuReflection_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReflection.Click
		ClearAllToolStripMenuItem_Click()
		If NW = 0 Then
			Msg = "Problem is insufficiently defined (i.e. no wires)!"
			MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		
		MERR = "REFLECTION"
		Reflection.Show()
		Reflection.SetBounds(0, 0, 0, 0, Windows.Forms.BoundsSpecified.Location)
		
	End Sub
	
	Public Sub mnuResist_wires_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuResist_wires.Click
		' This handler closes open forms only after the user's choice is known. Both paths that
		' open Resist_Wires first zero Resistivity and Inductance.
		MERR = "LOADING INDIVIDUAL WIRES"
		
		If DIRTY = 1 Then
			TABULARTYPE = 3
			MINDISPL.VIEW()
		End If
		
		If NW = 0 Then
			Msg = "Problem is insufficiently defined (i.e. no wires)!"
			MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		
		If Resistivity > 0 Or Inductance > 0 Then
			If DIRTY = 1 Then
				TABULARTYPE = 3
				MINDISPL.VIEW()
			End If
			
			Msg = "Remove loading of all wires and load individual wires!"
			Response = MessageBox.Show(Msg, MERR, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
			If Response = 6 Then
				Resistivity = 0
				Inductance = 0
				ClearAllToolStripMenuItem_Click()
				Resist_Wires.Show()
				Resist_Wires.SetBounds(0, 0, 0, 0, Windows.Forms.BoundsSpecified.Location)
			Else
				Exit Sub
			End If
		Else
			Resistivity = 0
			Inductance = 0
			ClearAllToolStripMenuItem_Click()
			Resist_Wires.Show()
			Resist_Wires.SetBounds(0, 0, 0, 0, Windows.Forms.BoundsSpecified.Location)
		End If
	End Sub
	
	Public Sub mnuRun_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRun.Click
		ClearAllToolStripMenuItem_Click()
		If NW = 0 Then
			Msg = "Problem is insufficiently defined (i.e. no wires)!"
			MessageBox.Show(Msg, "COMPUTATION OPTIONS", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		frmRUN.Show()
		frmRUN.SetBounds(0, 0, 0, 0, Windows.Forms.BoundsSpecified.Location)
	End Sub
	
	Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
		ClearAllToolStripMenuItem_Click()
		' Nothing is written while DIRTY is 1; the mode 3 view is shown instead. Otherwise an
		' empty FILENAME sends the call to mnuSaveAs_Click, which closes forms again and opens the
		' save dialog, and a set name goes straight to MINISAVE.
		If DIRTY = 1 Then
			TABULARTYPE = 3
			MINDISPL.VIEW()
		Else
			If FILENAME = "" Then
				mnuSaveAs_Click(mnuSaveAs, New System.EventArgs())
			Else
				MINISAVE()
			End If
		End If
	End Sub
	
	Public Sub mnuSaveAs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveAs.Click
		ClearAllToolStripMenuItem_Click()
		If DIRTY = 1 Then
			TABULARTYPE = 3
			MINDISPL.VIEW()
		Else
			SAVELOAD.SaveFileDialog()
		End If
	End Sub
	
	Public Sub mnuSource_Click() Handles mnuSource.Click
		ClearAllToolStripMenuItem_Click()
		If DIRTY = 1 Then
			TABULARTYPE = 3
			MINDISPL.VIEW()
		End If
		
		MERR = "VOLTAGE/CURRENT SOURCES"
		' Sources and a plane wave are kept exclusive. No (7) leaves everything unchanged, and Yes
		' zeroes PLMAG. PLMENU_Click does the reverse by zeroing NSOURCE.
		If PLMAG <> 0 Then
			Msg = "Cancel plane wave source?"
			Response = MessageBox.Show(Msg, MERR, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
			If Response = 7 Then Exit Sub
			PLMAG = 0
		End If
		
		If NW = 0 Then
			Msg = "Problem is insufficiently defined (i.e. no wires)!"
			MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
		Else
			VOLT3D = 1
			VSOURCE.Show()
			VSOURCE.SetBounds(0, 0, 0, 0, Windows.Forms.BoundsSpecified.Location)
		End If
	End Sub
	
	Public Sub mnuStructureScale_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuStructureScale.Click
		ClearAllToolStripMenuItem_Click()
		If NN = 0 Then
			Msg = "There are no geometry points to scale!"
			MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		Else
			Structure_Scale.Show()
			Structure_Scale.SetBounds(0, 0, 0, 0, Windows.Forms.BoundsSpecified.Location)
		End If
	End Sub
	
	Public Sub mnuSUM_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSUM.Click
		ClearAllToolStripMenuItem_Click()
		MERR = "DEFINITION SUMMARY"
		If NW = 0 Then
			Msg = "Problem is insufficiently defined (i.e. no wires)!"
			MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		
		TABULARTYPE = 2
		MINDISPL.VIEW()
	End Sub
	
	Public Sub mnutime_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnutime.Click
		ClearAllToolStripMenuItem_Click()
		Dim TIMEFILE As String
		' The path is FILENAME with .TIM appended, and the viewer is started only when that file
		' exists.
		TIMEFILE = FILENAME & ".TIM"
		If SAVELOAD.FILEEXISTS(TIMEFILE) <> 0 Then
			' Resume Next lets a failed Shell reach the Err check, which hands over to
			' SAVELOAD.ApplicationChange(1). Chr(34) wraps the path in quotes so a name with
			' spaces reaches the viewer as one argument. A successful start is followed by a
			' one-second sleep.
			On Error Resume Next
			IDProg = Shell(WWordPad & " " & Chr(34) & TIMEFILE & Chr(34), vbMaximizedFocus)
			If Err.Number > 0 Then
				Err.Clear()
				SAVELOAD.ApplicationChange(1)
			Else
				System.Threading.Thread.Sleep(1000)
			End If
		Else
			Msg = "Current is not computed.  Check problem definition!"
			MessageBox.Show(Msg, "Computation Time", MessageBoxButtons.OK, MessageBoxIcon.Error)
		End If
	End Sub
	
	Public Sub mnuTutorial_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuTutorial.Click
        ' Errors raised anywhere in the handler, including from Help.ShowHelp, jump to L0. A
        ' missing PDF is caught separately by the existence check.
        On Error GoTo L0
        ClearAllToolStripMenuItem_Click()

        Dim X As String
        X = DIRNAME & "Help\Tutorial.pdf"
        If SAVELOAD.FILEEXISTS(X) <> 0 Then
            System.Windows.Forms.Help.ShowHelp(Me, X)
        Else
            Msg = X & " does not exist!"
            MessageBox.Show(Msg, MINITITLE, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Exit Sub
L0:
        Msg = "In order to access " & X & ", Adobe Reader is required on the compter."
        MessageBox.Show(Msg, MINITITLE, MessageBoxButtons.OK, MessageBoxIcon.Information)
	End Sub
	
	Public Sub mnuTxLines_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuTxLines.Click
		ClearAllToolStripMenuItem_Click()
		If DIRTY = 1 Then
			TABULARTYPE = 3
			MINDISPL.VIEW()
		End If
		
		MERR = "TWO-PORT TRANSMISSION LINES"
		
		Dim ISOURCE, I As Short
		' Same single-prompt source check as mnuNetwork_Click: Yes converts every source to stype
		' 0, and No stops before Txlines opens.
		For ISOURCE = 1 To NSOURCE
			If stype(ISOURCE) <> 0 Then
				Msg = "Two-port devices can only have voltage sources!" & vbCrLf
				Msg = Msg & "Change all sources to voltage sources?"
				Response = MessageBox.Show(Msg, MERR, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
				If Response = 6 Then
					For I = 1 To NSOURCE
						stype(I) = 0
					Next I
				Else
					Msg = "Two-port transmission lines are not defined!"
					MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
					Exit Sub
				End If
			End If
		Next ISOURCE
		
		
		Txlines.Show()
		Txlines.SetBounds(0, 0, 0, 0, Windows.Forms.BoundsSpecified.Location)
	End Sub
	
	Public Sub mnuVSWR_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuVSWR.Click
		ClearAllToolStripMenuItem_Click()
		VSWRCalc.Show()
		VSWRCalc.SetBounds(0, 0, 0, 0, Windows.Forms.BoundsSpecified.Location)
	End Sub
	
	Public Sub mnuWire_Click() Handles mnuWire.Click
		ClearAllToolStripMenuItem_Click()
		MERR = "STRAIGHT WIRES"
		If NN < 2 Then
			Msg = "Insufficient geometry points are defined!"
			MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		
		Wire.Show()
		Wire.SetBounds(0, 0, 0, 0, Windows.Forms.BoundsSpecified.Location)
	End Sub
	
	Public Sub mnux_Click() Handles mnux.Click
		ClearAllToolStripMenuItem_Click()
		Cursor.Current = Cursors.WaitCursor
		' SPIRAL needs NW of at least 2. The three sibling handlers differ only in the argument 1,
		' 2 or 3 they pass to MINDISPL.SPIRAL.
		If NW < 2 Then
			MERR = "SPIRAL"
			Msg = "Problem is insufficiently defined (i.e. no wires)!"
			MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		MINDISPL.SPIRAL(1)
		Cursor.Current = Cursors.Default
	End Sub
	
	Public Sub mnuy_Click() Handles mnuY.Click
		ClearAllToolStripMenuItem_Click()
		Cursor.Current = Cursors.WaitCursor
		If NW < 2 Then
			MERR = "SPIRAL"
			Msg = "Problem is insufficiently defined (i.e. no wires)!"
			MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		
		MINDISPL.SPIRAL(2)
		Cursor.Current = Cursors.Default
	End Sub
	
	Public Sub mnuz_Click() Handles mnuZ.Click
		ClearAllToolStripMenuItem_Click()
		Cursor.Current = Cursors.WaitCursor
		If NW < 2 Then
			MERR = "SPIRAL"
			Msg = "Problem is insufficiently defined (i.e. no wires)!"
			MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		MINDISPL.SPIRAL(3)
		Cursor.Current = Cursors.Default
	End Sub
	
	Public Sub passive_Click() Handles passive.Click
		ClearAllToolStripMenuItem_Click()
		' Adding stops once CirTotal equals 15. ICIR is reset to 0 before NumCir opens, and here
		' the DIRTY view runs after the form is shown rather than before.
		If CirTotal = 15 Then
			Msg = "Number of passive circuits cannot exceed the maximum number of 15!"
			MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
			Exit Sub
		End If
		
		ICIR = 0
		NumCir.Show()
		NumCir.SetBounds(0, 0, 0, 0, Windows.Forms.BoundsSpecified.Location)
		If DIRTY = 1 Then
			TABULARTYPE = 3
			MINDISPL.VIEW()
		End If
	End Sub
	
	Public Sub PLMENU_Click() Handles PLMENU.Click
		ClearAllToolStripMenuItem_Click()
		If DIRTY = 1 Then
			TABULARTYPE = 3
			MINDISPL.VIEW()
		End If
		
		' No (7) keeps the sources and cancels the plane wave form. Yes only sets NSOURCE to 0.
		If NSOURCE <> 0 Then
			Msg = "Cancel voltage and current sources?"
			Response = MessageBox.Show(Msg, MERR, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
			If Response = 7 Then Exit Sub
			NSOURCE = 0
		End If
		
		PWAVE.Show()
		PWAVE.SetBounds(0, 0, 0, 0, Windows.Forms.BoundsSpecified.Location)
	End Sub
	
	Private Sub STARTUP()
		' Every error in STARTUP is skipped and execution moves on to the next statement, so a
		' failed icon load or INI read leaves the affected values as they were.
		On Error Resume Next
		' FileClose with no arguments closes every file opened through the Visual Basic file
		' functions, which frees channel 11 for the INI file below.
		FileClose()
		Dim NI As Short
		Dim LFIL As String
		
		STARTFLAG = 1
		DIRNAME = System.Windows.Forms.Application.StartupPath & "\"
		
		PgmCurrent = "current.exe"
		PgmNearfld = "NearFld.exe"
		PgmPattern = "pattern.exe"
		
		LFIL = DIRNAME & PgmCurrent
		
		' This first test uses the bare executable name, resolved against the current directory.
		' When it fails, DIRNAME and the current directory switch to a fixed install folder, and
		' the checks below then use DIRNAME.
		If SAVELOAD.FILEEXISTS(PgmCurrent) = 0 Then
			DIRNAME = "C:\MININEC_GOLD_Code\MININEC GOLD 2023\"
			ChDir(DIRNAME)
		End If
		
		MINITITLE = "MININEC GOLD"
		MINIVERSION = "1.1.1"
		MININEW = "MININEC GOLD.INI"
		MINIICON = DIRNAME & "MGOLD.ICO"
		
		fnFore = System.Drawing.Color.Black
		fnBack = System.Drawing.Color.White
		fnReverse = System.Drawing.Color.White
		
		' Each of the three executables must exist in DIRNAME. Application.Exit only asks the
		' application to stop, so this method keeps running after the message box.
		If SAVELOAD.FILEEXISTS(DIRNAME & PgmCurrent) = 0 Then
			Msg = PgmCurrent & " must be in directory: " & DIRNAME
			MessageBox.Show(Msg, MINITITLE, MessageBoxButtons.OK, MessageBoxIcon.Error)
			Application.Exit()
		End If
		
		If SAVELOAD.FILEEXISTS(DIRNAME & PgmNearfld) = 0 Then
			Msg = PgmNearfld & " must be in directory: " & DIRNAME
			MessageBox.Show(Msg, MINITITLE, MessageBoxButtons.OK, MessageBoxIcon.Error)
			Application.Exit()
		End If
		
		If SAVELOAD.FILEEXISTS(DIRNAME & PgmPattern) = 0 Then
			Msg = PgmPattern & " must be in directory: " & DIRNAME
			MessageBox.Show(Msg, MINITITLE, MessageBoxButtons.OK, MessageBoxIcon.Error)
			Application.Exit()
		End If
		
		' The icon comes from DIRNAME; if it cannot be loaded, Resume Next skips the assignment.
		Me.Icon = New System.Drawing.Icon(MINIICON)
		
		UserDir = DIRNAME
		
		LFIL = UserDir & MININEW
		FDESIG = ".DGE"
		' The read order must match what the else branch writes: FILENAME, five GEOWARN/GEOERROR
		' pairs, GEOERROR(6), then the text viewer command WWordPad. Input splits on commas, so
		' each WriteLine pair comes back as two values in the same order.
		If SAVELOAD.FILEEXISTS(LFIL) Then
			FileOpen(11, LFIL, OpenMode.Input)
			Input(11, FILENAME)
			For NI = 1 To 5
				Input(11, GEOWARN(NI))
				Input(11, GEOERROR(NI))
			Next NI
			Input(11, GEOERROR(6))
			Input(11, WWordPad)
			FileClose(11)
			' FILENAME is stored without the .DGE extension. MINILOAD runs only when that .DGE
			' file exists; otherwise the program starts with an empty problem.
			If SAVELOAD.FILEEXISTS(FILENAME & FDESIG) Then
				SAVELOAD.MINILOAD()
			Else
				FILENAME = ""
				Me.Text = MINITITLE & " [NO FILE LOADED]"
				SAVELOAD.INITIALIZE()
			End If
		Else
			' Without an INI file, defaults are set and written to it, so the next start takes the
			' reading branch above.
			WWordPad = "notepad.exe"
			Msg = WWordPad & " is the default text application!" & vbCrLf
			Msg = Msg & "To change text application edit last line of" & vbCrLf
			Msg = Msg & LFIL
			MessageBox.Show(Msg, "TEXT APPLICATION", MessageBoxButtons.OK, MessageBoxIcon.Information)
			
			SAVELOAD.INITIALIZE()
			
			FILENAME = ""
			GEOWARN(1) = 0.05
			GEOWARN(2) = 8
			GEOWARN(3) = 0.01
			GEOWARN(4) = 2
			GEOWARN(5) = 10
			GEOERROR(1) = 0.2
			GEOERROR(2) = 2
			GEOERROR(3) = 0.03
			GEOERROR(4) = 5
			GEOERROR(5) = 100
			GEOERROR(6) = 1
			
			Me.Text = MINITITLE & " [NO FILE LOADED]"
			' PrintLine writes the file name and viewer command as plain lines, while WriteLine
			' writes each numeric pair comma-separated, matching the Input calls that read them
			' back.
			FileOpen(11, LFIL, OpenMode.Output)
			PrintLine(11, FILENAME)
			For NI = 1 To 5
				WriteLine(11, GEOWARN(NI), GEOERROR(NI))
			Next NI
			WriteLine(11, GEOERROR(6))
			PrintLine(11, WWordPad)
			FileClose(11)
			frmAbout.Show()
		End If
	End Sub
	
	Public Sub towers_Click() Handles towers.Click
		ClearAllToolStripMenuItem_Click()
		MERR = "MEDIUM WAVE ARRAY SYNTHESIS"
		
		If PLMAG <> 0 Then
			Msg = "A plane wave source has been defined." & vbCrLf
			Msg = Msg & "Medium wave array analysis cannot proceed!"
			MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		
		If NSOURCE < 2 Then
			Msg = "At least two or more voltage sources need to be defined." & vbCrLf
			Msg = Msg & "Medium wave array analysis cannot proceed!"
			MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		
		Dim ISOURCE, IPORT, IWIRE As Short
		For ISOURCE = 1 To NSOURCE
			IPORT = VPORT(ISOURCE)
			' Each source's port must have C(IPORT, 1) equal to -C(IPORT, 2). The first source
			' that fails shows its number and stops the handler.
			If C(IPORT, 1) <> -C(IPORT, 2) Then
				Msg = "Voltage source " & Str(ISOURCE) & " is not connected to ground." & vbCrLf
				Msg = Msg & "Medium wave array analysis cannot proceed!"
				MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
				Exit Sub
			End If
		Next ISOURCE
		
		' Tower tables are filled only when NTOWERS is 0, so values set earlier are kept. Each
		' source becomes one tower with magnitude 1 and phase 0. Example: NSOURCE 3 gives NTOWERS
		' 3, FPORT(i) = VPORT(i) and TowerNum(i) = W(VPORT(i)) for i = 1 to 3.
		If NTOWERS = 0 Then
			For ISOURCE = 1 To NSOURCE
				IPORT = VPORT(ISOURCE)
				IWIRE = W(IPORT)
				TowerNum(ISOURCE) = IWIRE
				FPORT(ISOURCE) = IPORT
				FLDMAG(ISOURCE) = 1
				FLDPHAS(ISOURCE) = 0
			Next ISOURCE
			NTOWERS = NSOURCE
		End If
		
		FARRAY.Show()
		FARRAY.SetBounds(0, 0, 0, 0, Windows.Forms.BoundsSpecified.Location)
	End Sub
	
	Public Sub Transform_Click() Handles Transform.Click
		ClearAllToolStripMenuItem_Click()
		MERR = "TRANSFORMATIONS"
		If NW = 0 Then
			Msg = "Problem is insufficiently defined (i.e., no wires)!"
			MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End If
		
		TFORM.Show()
		TFORM.SetBounds(0, 0, 0, 0, Windows.Forms.BoundsSpecified.Location)
	End Sub
	
	''' <summary>
	''' Walks OpenForms from the highest index down to 1, because each Close removes a form and
	''' shifts the entries above it. Index 0, the first opened form, is skipped and stays open.
	''' Example: with 4 open forms, indices 3, 2 and 1 are closed.
	''' </summary>
	Public Sub ClearAllToolStripMenuItem_Click()
		Dim FRM As System.Windows.Forms.Form
		Dim N, I As Short
		N = System.Windows.Forms.Application.OpenForms.Count

		For I = N - 1 To 1 Step -1
			FRM = System.Windows.Forms.Application.OpenForms.Item(I)
			FRM.Close()
		Next I
	End Sub
	
	Public Sub mnuZFOOT_Click() Handles mnuZFOOT.Click
		
		ClearAllToolStripMenuItem_Click()
		MERR = "TOWER FOOTING IMPEDANCE"
		' Both checks only inform, and FOOTING is shown in every case. With NFREQ 0,
		' SAVELOAD.ClearAllToolStripMenuItem runs and FREQUENCY opens alongside FOOTING.
		If EnvType = 0 Then
			Msg = "A ground plane is assumed to exist for this analysis!"
			MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Information)
		End If
		If NFREQ = 0 Then
			Msg = "Frequencies must be defined for this analysis!"
			MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Information)
			SAVELOAD.ClearAllToolStripMenuItem()
			FREQUENCY.Show()
			FREQUENCY.SetBounds(0, 0, 0, 0, Windows.Forms.BoundsSpecified.Location)
		End If
		
		FOOTING.Show()
		FOOTING.SetBounds(0, 0, 0, 0, Windows.Forms.BoundsSpecified.Location)
		
	End Sub
	
	Private Sub DeleteWorkingFilesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteWorkingFilesToolStripMenuItem.Click
		ClearAllToolStripMenuItem_Click()
		MERR = "DELETE WORKING FILES"
		
		' Delete_Working opens only when FILENAME is non-empty.
		If FILENAME = "" Then
			Msg = "A file must be loaded before a working file directory is identified!"
			MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
		Else
			Delete_Working.Show()
			Delete_Working.SetBounds(0, 0, 0, 0, Windows.Forms.BoundsSpecified.Location)
		End If
	End Sub
	
	Private Sub mnuStarting_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuIntroduction.Click
        ' Same pattern as mnuTutorial_Click, using Introduction.pdf in the Help folder under
        ' DIRNAME; the Theory, Manual, Performance and References handlers follow it too.
        On Error GoTo L0
        ClearAllToolStripMenuItem_Click()

        Dim X As String
        X = DIRNAME & "Help\Introduction.pdf"
        If SAVELOAD.FILEEXISTS(X) <> 0 Then
            System.Windows.Forms.Help.ShowHelp(Me, X)
        Else
            Msg = X & " does not exist."
            MessageBox.Show(Msg, MINITITLE, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Exit Sub
L0:
        Msg = "In order to access " & X & ", Adobe Reader is required on the compter."
        MessageBox.Show(Msg, MINITITLE, MessageBoxButtons.OK, MessageBoxIcon.Information)
	End Sub
	
	Private Sub mnuTheory_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuTheory.Click
        On Error GoTo L0
        ClearAllToolStripMenuItem_Click()

        Dim X As String
        X = DIRNAME & "Help\Theory.pdf"
        If SAVELOAD.FILEEXISTS(X) <> 0 Then
            System.Windows.Forms.Help.ShowHelp(Me, X)
        Else
            Msg = X & " does not exist."
            MessageBox.Show(Msg, MINITITLE, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Exit Sub
L0:
        Msg = "In order to access " & X & ", Adobe Reader is required on the compter."
        MessageBox.Show(Msg, MINITITLE, MessageBoxButtons.OK, MessageBoxIcon.Information)
	End Sub
	
	Private Sub mnuManual_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuManual.Click
        On Error GoTo L0
        ClearAllToolStripMenuItem_Click()

        Dim X As String
        X = DIRNAME & "Help\User Manual.pdf"
        If SAVELOAD.FILEEXISTS(X) <> 0 Then
            System.Windows.Forms.Help.ShowHelp(Me, X)
        Else
            Msg = X & " does not exist."
            MessageBox.Show(Msg, MINITITLE, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Exit Sub
L0:
        Msg = "In order to access " & X & ", Adobe Reader is required on the compter."
        MessageBox.Show(Msg, MINITITLE, MessageBoxButtons.OK, MessageBoxIcon.Information)
	End Sub
	
	Private Sub mnuPerformance_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPerformance.Click
        On Error GoTo L0
        ClearAllToolStripMenuItem_Click()

        Dim X As String
        X = DIRNAME & "Help\Performance.pdf"
        If SAVELOAD.FILEEXISTS(X) <> 0 Then
            System.Windows.Forms.Help.ShowHelp(Me, X)
        Else
            Msg = X & " does not exist."
            MessageBox.Show(Msg, MINITITLE, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Exit Sub
L0:
        Msg = "In order to access " & X & ", Adobe Reader is required on the compter."
        MessageBox.Show(Msg, MINITITLE, MessageBoxButtons.OK, MessageBoxIcon.Information)
	End Sub
	
	Private Sub mnuReferences_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuReferences.Click
        On Error GoTo L0
        ClearAllToolStripMenuItem_Click()

        Dim X As String
        X = DIRNAME & "Help\References.pdf"
        If SAVELOAD.FILEEXISTS(X) <> 0 Then
            System.Windows.Forms.Help.ShowHelp(Me, X)
        Else
            Msg = X & " does not exist."
            MessageBox.Show(Msg, MINITITLE, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Exit Sub
L0:
        Msg = "In order to access " & X & ", Adobe Reader is required on the compter."
        MessageBox.Show(Msg, MINITITLE, MessageBoxButtons.OK, MessageBoxIcon.Information)
	End Sub
	
	Private Sub ColorPaletteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ColorPaletteToolStripMenuItem.Click
		ClearAllToolStripMenuItem_Click()
		ColorMapNew.Show()
		ColorMapNew.SetBounds(0, 0, 0, 0, Windows.Forms.BoundsSpecified.Location)
	End Sub
	
	Private Sub mnuUninstall_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuUninstall.Click
		' Only shows a message naming the uninstaller; nothing is run.
		Msg = "File unins000.exe uninstalls " & MINITITLE & "!"
		MessageBox.Show(Msg, MINITITLE, MessageBoxButtons.OK, MessageBoxIcon.Information)
	End Sub
End Class
