' Lets the user pick what to plot from results that have already been computed, then opens a graph
' window for it. Load styles the controls and calls XYLoad. XYLoad uses the global display type
' DISTYPE to call that type's data routine, fill the axis combos and list boxes, and restore
' earlier picks from the Combo*Selected and List*Selected fields; when FlagMM is 1 it also calls
' MAXMIN to show the data range. The selection and option handlers re-run XYLoad or MAXMIN, and
' they use VcomboLoad to ignore the events that a reload raises itself. Command1 turns the
' selections into shared globals such as PD1, PD2, CURVE, LEG and nChart before showing a graph
' form, while Command2 and Escape clear PDATA and close.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Friend Class Newplotdesc
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set to 2 by MAXMIN when it fails, so that XYLoad's error label skips a second message. The
    ''' handlers that start a new load reset it to 0.
    ''' </summary>
    Dim ErrorType As Short
    ''' <summary>
    ''' Index (0 to 3) of the checked Option1 radio button, written by Option1_CheckedChanged.
    ''' XYLoad uses it to choose the layout, and Command1 uses it to choose the chart.
    ''' </summary>
    Dim OptionType As Short
    ''' <summary>
    ''' Stays 0 until the first key is pressed in a text box after it gains focus. That first key
    ''' saves the old text in TEXTINITIAL and clears the box.
    ''' </summary>
    Dim FirstKey As Short
    ''' <summary>
    ''' Remembered list positions that XYLoad reapplies after it clears and refills the combos. A
    ''' change on the x-axis combo resets both to 0.
    ''' </summary>
    Dim Combo0Selected As Short
    Dim Combo1Selected As Short
    ''' <summary>
    ''' When 1, XYLoad shows the range labels and calls MAXMIN, and every selection handler
    ''' recomputes the range.
    ''' </summary>
    Dim FlagMM As Short '0: NO MAX MIN
    ''' <summary>
    ''' Set to 1 by any key press in either text box; the Leave handlers check the input only when
    ''' it is 1.
    ''' </summary>
    Dim KeyDone As Short
    Dim ListBox2Selected As Short
    ''' <summary>
    ''' Re-entry guard. It is 1 while XYLoad repopulates controls, so the SelectedIndexChanged and
    ''' CheckedChanged events raised by that filling return at once. XYLoad sets it back to 0 when
    ''' it reaches its normal end.
    ''' </summary>
    Dim VcomboLoad As Short
    Dim Zmin As Single
    ''' <summary>
    ''' Holds "zenith" or "elevation" depending on PATTYPE, and names the first x-axis choice for
    ''' pattern displays.
    ''' </summary>
    Dim PANG As String
    Dim TLABEL As String
    ''' <summary>
    ''' Axis captions built from FU(NDIMTYPE) for near fields; they are reused as the labels of the
    ''' coordinate list boxes.
    ''' </summary>
    Dim TLABEL1, TLABEL2, TLABEL3 As String
    ''' <summary>
    ''' These control arrays are rebuilt from the designer's numbered controls at the start of each
    ''' routine that uses them.
    ''' </summary>
    Dim Label1() As System.Windows.Forms.Label
    Dim Label() As System.Windows.Forms.Label
    Dim labelm() As System.Windows.Forms.Label
    Dim Option1() As System.Windows.Forms.RadioButton
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Dim nc, I As Short
        On Error GoTo CheckError
        ' Display types below 4 offer only the first graph option, so it is forced on here and the
        ' checks below always run for them.
        If DISTYPE < 4 Then Option1(0).Checked = True
        If Option1(0).Checked = True Then
            ' The ranges come from the most recent MAXMIN call. A span below 1e-20 counts as flat,
            ' and the check is skipped for OptionType 2 and 3.
            If maximum(0) - minimum(0) < 0.00000000000000000001 And OptionType < 2 Then
                Msg = "There is no variation in the independent variable." & Chr(13) & Chr(10) & "Data will not be graphed!"
                MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Exit Sub
            End If
            If maximum(1) - minimum(1) < 0.00000000000000000001 And OptionType < 2 Then
                Msg = "There is no variation in the dependent variable." & Chr(13) & Chr(10) & "Data will not be graphed!"
                MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Exit Sub
            End If
            If PNUMB < 2 Then
                Msg = "Only one value is available for plotting." & Chr(13) & Chr(10) & "Data will not be graphed!"
                MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Exit Sub
            End If
        End If
        ErrorType = 0
        ' PD2 becomes a column of PDATA: the y-combo index plus an offset for the display type.
        ' For example, with DISCURRENT, picking "phase" (index 1) gives PD2 = 4.
        PD2 = vcombo1.SelectedIndex
        Select Case DISTYPE
            Case Is < 2
                PD2 = PD2 + 1
            Case DISCOUPLE
                PD2 = PD2 + 1
                ' Coupling has no row list, so exactly one curve is set up here instead of being
                ' read from ListBox1.
                NUMPLOT = 1
                CURVE(1) = 1
            Case DISCURRENT
                PD2 = PD2 + 3
            Case DISCHARGE
                PD2 = PD2 + 6
            Case DISNFS To DISNFA
                PD2 = PD2 + 3
            Case DISNRE To DISNRS
                PD2 = PD2 + 2
        End Select
        ' Each selected row becomes one curve: CURVE holds the one-based row and LEG holds its
        ' caption. Rows 0, 2 and 5 give NUMPLOT 3 and CURVE 1, 3 and 6. Only the first ten rows
        ' are kept; the eleventh shows the message once and later rows are ignored.
        If ListBox1.Visible Then
            nc = 0
            NUMPLOT = 0
            For I = 0 To ListBox1.Items.Count - 1
                If ListBox1.GetSelected(I) Then
                    nc = nc + 1
                    Select Case nc
                        Case Is < 11
                            CURVE(nc) = I + 1
                            LEG(nc) = CType(ListBox1.Items(I), String)
                            NUMPLOT = nc
                        Case 11
                            Msg = "Only a maximum number of 10 data sets will be displayed in plot!"
                            MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    End Select
                End If
            Next I
        End If
        ' The axis titles that the graph forms read are the text of the current combo entries.
        ABSCISSA = CType(vcombo0.Items(vcombo0.SelectedIndex), String)
        ORDINATE = CType(vcombo1.Items(vcombo1.SelectedIndex), String)
        ' For near fields there is no Exit Sub here. The near-field branch below matches no
        ' OptionType case for 3-D and then exits, so Graph3D is the only window opened.
        If Option1(3).Checked = True Then
            '3-D graph
            If DISTYPE = DISCURRENT Or DISTYPE = DISCHARGE Then
                ' nChart tells the graph form which chart to draw. The codes used here are 100 and
                ' 120 for ScienceGraph, 500 and 510 for PolarGraph, and 450 and 750 for Graph3D.
                nChart = 750
                My.Forms.Graph3D.Show()
                Exit Sub
            End If
            If DISTYPE = DISNFS Or DISTYPE = DISNFA Then
                nChart = 450
                My.Forms.Graph3D.Show()
            End If
        End If
        ' For these types, x index 0 means the frequency axis. Index 1 exists only for the
        ' impedance display's Smith chart entry, which reads the two text boxes with Val, so text
        ' that is not a number gives 0.
        If DISTYPE < 4 Then
            If vcombo0.SelectedIndex = 0 Then
                nChart = 100
                My.Forms.ScienceGraph.Show()
            Else
                VSWRCircle = Val(TextBox1.Text)
                VSWRNorm = Val(TextBox2.Text)
                nChart = 500
                My.Forms.PolarGraph.Show()
            End If
        Else
            If DISTYPE = DISCURRENT Or DISTYPE = DISCHARGE Then
                nChart = 100
                My.Forms.ScienceGraph.Show()
                Exit Sub
            End If
            If DISTYPE = DISNFS Or DISTYPE = DISNFA Then
                '2-D xx, 3-D. xx,yy
                Select Case vcombo0.SelectedIndex
                    Case 0
                        PD1 = 0
                        nc = 1
                    Case 1
                        PD1 = 1
                        nc = 2
                    Case 2
                        PD1 = 2
                        nc = 3
                End Select
                NearVal = NINIT(nc) + NINCR(nc) * (I - 1)
                ' ListBox2 allows one selection. Its row is kept in ItemListBox2 and its numeric
                ' value in NVal1 for the graph form.
                For I = 0 To ListBox2.Items.Count - 1
                    If ListBox2.GetSelected(I) Then
                        ItemListBox2 = I
                        ListBoxValue2 = CType(ListBox2.Items(I), Single)
                        NVal1 = Val(ListBoxValue2)
                    End If
                Next I
                ' The first selected ListBox3 value becomes the second fixed coordinate, NVal2.
                For I = 0 To ListBox3.Items.Count - 1
                    If ListBox3.GetSelected(I) Then
                        ListBoxValue3 = CType(ListBox3.Items(I), Single)
                        NVal2 = Val(ListBoxValue3)
                        Exit For
                    End If
                Next I
                ' Option 0 draws a line chart along one axis, and option 2 draws a plane chart
                ' with code 120.
                Select Case OptionType
                    Case 0
                        nChart = 100
                        My.Forms.ScienceGraph.Show()
                    Case 2
                        nChart = 120
                        My.Forms.ScienceGraph.Show()
                End Select
                Exit Sub
            End If
            If DISTYPE = DISNRE Or DISTYPE = DISNRS Then
                ' IPWA and IPWZ get the one-based row of the selected angle. With nothing
                ' selected, SelectedIndex is -1, so they become 0.
                IPWA = ListBox2.SelectedIndex + 1
                IPWZ = IPWA
                Select Case OptionType
                    Case 0
                        nChart = 100
                        My.Forms.ScienceGraph.Show()
                    Case 1
                        ' The polar chart is opened only for DISNRS. PLOTANGLE gets the numeric
                        ' value of the chosen angle row.
                        If DISTYPE = DISNRS Then
                            For I = 0 To ListBox2.Items.Count - 1
                                If ListBox2.GetSelected(I) Then
                                    PLOTANGLE = CType(ListBox2.Items(I), Single)
                                    Exit For
                                End If
                            Next I
                            nChart = 510
                            My.Forms.PolarGraph.Show()
                            Exit Sub
                        End If
                    Case 2
                        nChart = 120
                        My.Forms.ScienceGraph.Show()
                End Select
            End If
        End If
        Exit Sub
' Any runtime error in this handler lands here, including a failure while a graph form opens.
CheckError:
        Msg = "Graph option is not available on this computer!"
        MessageBox.Show(Msg, MINITITLE, MessageBoxButtons.OK, MessageBoxIcon.Hand)
    End Sub

    ''' <summary>
    ''' Clears the shared plot data (PDATA and PNUMB) before closing, then cascades the parent's
    ''' remaining MDI children.
    ''' </summary>
    Private Sub COMMAND2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        PDATA = Nothing
        PNUMB = 0
        Me.Close()
        My.Forms.PARENT_Renamed.LayoutMdi(System.Windows.Forms.MdiLayout.Cascade)
    End Sub
    ''' <summary>
    ''' Escape reaches this handler from any control because Load turns on KeyPreview; it does the
    ''' same work as the Close button.
    ''' </summary>
    Private Sub Newplotdesc_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        If KeyCode = System.Windows.Forms.Keys.Escape Then
            PDATA = Nothing
            PNUMB = 0
            Me.Close()
            My.Forms.PARENT_Renamed.LayoutMdi(System.Windows.Forms.MdiLayout.Cascade)
        End If
    End Sub

    ''' <summary>
    ''' Wires up the control arrays, applies the shared fonts and colours, sets the title and resets
    ''' the selection memory, then builds the layout through XYLoad.
    ''' </summary>
    Public Sub Newplotdesc_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim I As Short
        Dim s As String
        ReDim labelm(5)
        ReDim Label1(1)
        ReDim Label(2)
        ReDim Option1(3)
        labelm(0) = _labelm_0
        labelm(1) = _labelm_1
        labelm(2) = _labelm_2
        labelm(3) = _labelm_3
        labelm(4) = _labelm_4
        labelm(5) = _labelm_5
        Label1(0) = _Label1_0
        Label1(1) = _Label1_1
        Label(0) = _label_0
        Label(1) = _label_1
        Label(2) = _label_2
        Option1(0) = _Option1_0
        Option1(1) = _Option1_1
        Option1(2) = _Option1_2
        Option1(3) = _Option1_3
        For I = 0 To 2
            Label(I).Font = FS
            Label(I).ForeColor = fnFore
            Label(I).BackColor = fnBack
        Next I
        For I = 0 To 5
            labelm(I).Font = FS
            labelm(I).ForeColor = fnFore
            labelm(I).BackColor = fnBack
        Next I
        For I = 0 To 1
            Label1(I).Font = FS
            Label1(I).ForeColor = fnFore
            Label1(I).BackColor = fnBack
        Next I
        For I = 0 To 3
            Option1(I).Font = FS
            Option1(I).ForeColor = Color.DarkBlue
            Option1(I).BackColor = fnBack
        Next I
        vcombo1.Font = FS
        vcombo1.ForeColor = fnFore
        vcombo1.BackColor = Aqua
        vcombo0.Font = FS
        vcombo0.ForeColor = fnFore
        vcombo0.BackColor = Aqua
        ListBox1.Font = FS
        ListBox1.ForeColor = fnFore
        ListBox1.BackColor = fnBack
        ListBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        ListBox1.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        ListBox2.Font = FS
        ListBox2.ForeColor = fnFore
        ListBox2.BackColor = fnBack
        ListBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        ListBox2.SelectionMode = System.Windows.Forms.SelectionMode.One
        ListBox3.Font = FS
        ListBox3.ForeColor = fnFore
        ListBox3.BackColor = fnBack
        ListBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        ListBox3.SelectionMode = System.Windows.Forms.SelectionMode.One
        TextBox1.Font = FS
        TextBox1.ForeColor = fnFore
        TextBox1.BackColor = fnBack
        TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TextBox2.Font = FS
        TextBox2.ForeColor = fnFore
        TextBox2.BackColor = fnBack
        TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Command1.Font = FSLarge
        Command2.Font = FS
        Command1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Command2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Command1.BackColor = LightBlue
        Command2.BackColor = LightBlue
        Label2.Font = FS
        Label2.ForeColor = fnFore
        Label2.BackColor = fnBack
        Label3.Font = FS
        Label3.ForeColor = fnFore
        Label3.BackColor = fnBack
        Label4.Font = FS
        Label4.ForeColor = fnFore
        Label4.BackColor = fnBack
        Label5.Font = FS
        Label5.ForeColor = Color.DarkBlue
        Label5.BackColor = fnBack
        Label7.Font = FS
        Label7.ForeColor = fnFore
        Label7.BackColor = fnBack
        Label3.Text = "VSWR Circle"
        Label4.Text = "Normalization (ohms)"
        Label5.Text = "GRAPH OPTIONS"
        MERR = "PLOT DESCRIPTION"
        Me.Text = MERR
        ' Display types 4 to 9 get " peak" or " RMS" appended to PTITLE, depending on RMSPEAK.
        If RMSPEAK = 1 Then s = " peak" Else s = " RMS"
        If DISTYPE > 3 And DISTYPE < 10 Then PTITLE = PTITLE & s
        Me.Text = PTITLE
        If PATTYPE = 0 Then PANG = "zenith" Else PANG = "elevation"
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' Needed so that Escape is seen by the form's KeyDown handler.
        Me.KeyPreview = True
        Me.ControlBox = False
        ErrorType = 0
        ' Zeroing the remembered picks makes XYLoad select the first entry of every list on the
        ' first load.
        NUMPLOT = 0
        OptionType = 0
        List1Selected = 0
        List2Selected = 0
        List3Selected = 0

        Combo0Selected = 0
        Combo1Selected = 0
        ' Set before XYLoad so that the change events it raises while filling the lists do
        ' nothing.
        VcomboLoad = 1
        XYLoad()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        KeyDone = 0
        FirstKey = 0
    End Sub
    ''' <summary>
    ''' Rebuilds the whole form for the current DISTYPE and OptionType. It hides every optional
    ''' control, clears all lists, calls that type's data routine and then shows only the relevant
    ''' controls. Because clearing loses each selection, the indices are restored from the
    ''' remembered fields. The range panel is shown through MAXMIN only when FlagMM ends up as 1.
    ''' </summary>
    Sub XYLoad()
        Dim I As Short
        Dim s As String
        ReDim labelm(5)
        ReDim Label1(1)
        ReDim Label(2)
        ReDim Option1(3)
        labelm(0) = _labelm_0
        labelm(1) = _labelm_1
        labelm(2) = _labelm_2
        labelm(3) = _labelm_3
        labelm(4) = _labelm_4
        labelm(5) = _labelm_5
        Label1(0) = _Label1_0
        Label1(1) = _Label1_1
        Label(0) = _label_0
        Label(1) = _label_1
        Label(2) = _label_2
        Option1(0) = _Option1_0
        Option1(1) = _Option1_1
        Option1(2) = _Option1_2
        Option1(3) = _Option1_3
        ' Starting from an all-hidden layout means each branch below shows only the controls its
        ' display type needs.
        Label3.Visible = False
        TextBox1.Visible = False
        Label4.Visible = False
        TextBox2.Visible = False
        Label(2).Visible = False
        ListBox1.Visible = False
        Label2.Visible = False
        ListBox2.Visible = False
        Label7.Visible = False
        ListBox3.Visible = False
        Label5.Visible = False
        For I = 0 To 3
            Option1(I).Visible = False
        Next I
        Label(0).Visible = True
        Label(1).Visible = True
        vcombo0.Visible = True
        vcombo1.Visible = True
        vcombo0.Items.Clear()
        vcombo1.Items.Clear()
        ListBox1.Items.Clear()
        ListBox2.Items.Clear()
        ListBox3.Items.Clear()
        ' Each branch first calls its data routine and treats PNUMB = 0 afterwards as no data,
        ' leaving through CheckError.
        Select Case DISTYPE
            Case DISADMIT
                ADMITTANCE()
                If PNUMB = 0 Then GoTo CheckError
                Me.Width = 725
                Me.Height = 525
                vcombo0.Items.Add("frequency (" & Trim(FREQUNIT(FreqType)) & ")")
                vcombo1.Items.Add("conductance (mhos)")
                vcombo1.Items.Add("susceptance (mhos)")
                vcombo1.Items.Add("admittance (mhos)")
                vcombo1.Items.Add("phase (degrees)")
                Label(2).Visible = True
                Label(2).Text = "source port"
                ListBox1.Visible = True
                ' There is one row per source port. Row J is treated by MAXMIN as the J-th block
                ' of NFREQ points in PDATA, so the row order must match the data order.
                For I = 1 To NSOURCE
                    ListBox1.Items.Add("port " & Trim(Str(VPORT(I))))
                Next I
                ListBox1.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
                vcombo0.SelectedIndex = Combo0Selected
                vcombo1.SelectedIndex = Combo1Selected
                ListBox1.SelectedIndex = List1Selected
                FlagMM = 1
            Case DISZ
                ADMITTANCE()
                If PNUMB = 0 Then GoTo CheckError
                Me.Width = 725
                Me.Height = 525
                vcombo1.Items.Add("resistance (ohms)")
                vcombo1.Items.Add("reactance (ohms)")
                vcombo1.Items.Add("impedance (ohms)")
                vcombo1.Items.Add("phase (degrees)")
                vcombo1.Items.Add("VSWR")
                vcombo1.SelectedIndex = Combo1Selected
                vcombo0.Items.Add("frequency (" & Trim(FREQUNIT(FreqType)) & ")")
                vcombo0.Items.Add("SMITH CHART")
                vcombo0.SelectedIndex = Combo0Selected
                Label(2).Visible = True
                Label(2).Text = "source port"
                ListBox1.Visible = True
                For I = 1 To NSOURCE
                    ListBox1.Items.Add("port " & Trim(Str(VPORT(I))))
                Next I
                ListBox1.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
                ListBox1.SelectedIndex = List1Selected
                FlagMM = 1
                Label3.Visible = False
                Label4.Visible = False
                TextBox1.Visible = False
                TextBox2.Visible = False
                ' With the Smith chart selected, the y combo gives way to the VSWR circle and
                ' normalization boxes, and no range is shown.
                If vcombo0.SelectedIndex = 1 Then
                    vcombo1.Visible = False
                    Label3.Visible = True
                    Label4.Visible = True
                    TextBox1.Visible = True
                    TextBox1.Text = NSTR(VSWRCircle, 1)
                    TextBox2.Visible = True
                    TextBox2.Text = NSTR(VSWRNorm, 1)
                    Label(1).Visible = False
                    vcombo1.Visible = False
                    FlagMM = 0
                End If
            Case DISCOUPLE
                COUPLING()
                If PNUMB = 0 Then GoTo CheckError
                Me.Width = 550
                Me.Height = 525
                vcombo0.Items.Add("frequency (" & Trim(FREQUNIT(FreqType)) & ")")
                vcombo1.Items.Add("coupling (dB)")
                vcombo1.Items.Add("input resistance (ohms)")
                vcombo1.Items.Add("input reactance (ohms)")
                vcombo1.Items.Add("load resistance (ohms)")
                vcombo1.Items.Add("load reactance (ohms)")
                vcombo0.SelectedIndex = Combo0Selected
                vcombo1.SelectedIndex = Combo1Selected
                FlagMM = 1
            Case DISCURRENT, DISCHARGE
                ' For these types the point count comes from CurrentTotal or ChargeTotal rather
                ' than from the data routine.
                If DISTYPE = DISCURRENT Then CURRENT() Else CHARGE()
                Dim nsw As String
                If DISTYPE = DISCURRENT Then
                    nsw = "amps/m"
                    PNUMB = CurrentTotal
                Else
                    nsw = "coul/m"
                    PNUMB = ChargeTotal
                End If
                If PNUMB = 0 Then GoTo CheckError
                Me.Width = 730
                Me.Height = 525
                Label(2).Text = "frequency"
                Label(2).Visible = True
                ListBox1.Visible = True
                ' There is one row per frequency, captioned with LFREQ(I) formatted by NSTR and
                ' the unit name.
                For I = 1 To NFREQ
                    ListBox1.Items.Add(NSTR(LFREQ(I), 5) & " " & Trim(FREQUNIT(FreqType)))
                Next I
                ListBox1.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
                ListBox1.SelectedIndex = List1Selected
                ' Only the line option and the 3-D option are offered for currents and charges.
                Option1(0).Visible = True
                Option1(0).Checked = True
                Option1(3).Visible = True
                vcombo1.Items.Add("magnitude (" & nsw & ")")
                vcombo1.Items.Add("phase (degrees)")
                If DISTYPE = DISCURRENT Then
                    vcombo0.Items.Add("current ports")
                Else
                    If DISTYPE = DISCHARGE Then
                        vcombo0.Items.Add("charge ports")
                    End If
                End If
                vcombo0.SelectedIndex = Combo0Selected
                vcombo1.SelectedIndex = Combo1Selected
                FlagMM = 1
                ' A 3-D view shows one frequency and has no x-axis choice, so single selection is
                ' forced and the range panel is dropped.
                If OptionType = 3 Then
                    FlagMM = 0
                    Me.Width = 930
                    Me.Height = 525
                    Label(0).Visible = False
                    vcombo0.Visible = False
                    Label7.Visible = False
                    ListBox3.Visible = False
                    Label2.Visible = False
                    ListBox2.Visible = False
                    ListBox1.SelectedIndex = 0
                    ListBox1.SelectionMode = System.Windows.Forms.SelectionMode.One
                    Option1(3).Checked = True
                End If
            Case DISNFS To DISNFA
                Me.Width = 1120
                Me.Height = 525
                NEARDISPLAY()
                If PNUMB = 0 Then GoTo CheckError
                Label(2).Visible = True
                Label(2).Text = "frequency"
                ListBox1.Visible = True
                For I = 0 To 3
                    Option1(I).Visible = True
                Next I
                ' Near fields offer options 0, 2 and 3. The Checked change raises an event that
                ' returns at once while VcomboLoad is 1.
                Option1(1).Visible = False
                Option1(OptionType).Checked = True
                TLABEL3 = "z-axis, " & FU(NDIMTYPE)
                TLABEL1 = "x-axis (" & FU(NDIMTYPE) & ")"
                TLABEL2 = "y-axis (" & FU(NDIMTYPE) & ")"
                vcombo0.Items.Add(TLABEL1)
                vcombo0.Items.Add(TLABEL2)
                vcombo0.Items.Add(TLABEL3)
                Label5.Visible = False
                If DISTYPE = DISNFS Then
                    If (VSCALE = 1) Then
                        If RMSPEAK = 1 Then s = "peak (v/m)" Else s = "rms (v/m)"
                    Else
                        If RMSPEAK = 1 Then s = "peak (mv/m)" Else s = "rms (mv/m)"
                    End If
                Else
                    If RMSPEAK = 1 Then s = "peak (amps/m)" Else s = "rms (amps/m)"
                End If
                vcombo1.Items.Add("x-vector " & s)
                vcombo1.Items.Add("y-vector " & s)
                vcombo1.Items.Add("z-vector " & s)
                vcombo1.Items.Add("maximum " & s)
                vcombo1.Items.Add("x-vector phase (degrees)")
                vcombo1.Items.Add("y-vector phase (degrees)")
                vcombo1.Items.Add("z-vector phase (degrees)")
                Label(2).Visible = True
                Label(2).Text = "frequency"
                ListBox1.Visible = True
                For I = 1 To NFREQ
                    ListBox1.Items.Add(NSTR(LFREQ(I), 5) & " " & Trim(FREQUNIT(FreqType)))
                Next I
                ListBox1.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
                Label2.Visible = True
                ListBox2.Visible = True
                Label7.Visible = True
                ListBox3.Visible = True
                ListBox2.SelectionMode = System.Windows.Forms.SelectionMode.One
                ListBox3.SelectionMode = System.Windows.Forms.SelectionMode.One
                vcombo0.SelectedIndex = Combo0Selected
                Select Case Combo0Selected
                    Case 0
                        Label2.Text = TLABEL2
                        Label7.Text = TLABEL3
                        For I = 1 To NNEAR(2)
                            ListBox2.Items.Add(Str(NINIT(2) + NINCR(2) * (I - 1)))
                        Next I
                        For I = 1 To NNEAR(3)
                            ListBox3.Items.Add(Str(NINIT(3) + NINCR(3) * (I - 1)))
                        Next I
                    Case 1
                        Label2.Text = TLABEL1
                        Label7.Text = TLABEL3
                        For I = 1 To NNEAR(1)
                            ListBox2.Items.Add(Str(NINIT(1) + NINCR(1) * (I - 1)))
                        Next I
                        For I = 1 To NNEAR(3)
                            ListBox3.Items.Add(Str(NINIT(3) + NINCR(3) * (I - 1)))
                        Next I
                    Case 2
                        Label2.Text = TLABEL1
                        Label7.Text = TLABEL2
                        For I = 1 To NNEAR(1)
                            ListBox2.Items.Add(Str(NINIT(1) + NINCR(1) * (I - 1)))
                        Next I
                        For I = 1 To NNEAR(2)
                            ListBox3.Items.Add(Str(NINIT(2) + NINCR(2) * (I - 1)))
                        Next I
                End Select
                vcombo1.SelectedIndex = Combo1Selected
                ListBox1.SelectedIndex = List1Selected
                ListBox2.SelectedIndex = List2Selected
                ListBox3.SelectedIndex = List3Selected
                FlagMM = 1
                ' For a plane chart, the x combo becomes a plane choice and ListBox2 lists the
                ' coordinate held fixed. The x-y plane lists z values, x-z lists y, and y-z lists
                ' x.
                If OptionType = 2 Then
                    ListBox2.Items.Clear()
                    Me.Width = 930
                    Me.Height = 525
                    vcombo0.Items.Clear()
                    vcombo0.Items.Add("x-y plane")
                    vcombo0.Items.Add("x-z plane")
                    vcombo0.Items.Add("y-z plane")
                    vcombo0.SelectedIndex = Combo0Selected
                    Label7.Visible = False
                    ListBox3.Visible = False
                    Select Case Combo0Selected
                        Case 0
                            Label2.Text = TLABEL3
                            For I = 1 To NNEAR(3)
                                ListBox2.Items.Add(Str(NINIT(3) + NINCR(3) * (I - 1)))
                            Next I
                        Case 1
                            Label2.Text = TLABEL2
                            For I = 1 To NNEAR(2)
                                ListBox2.Items.Add(Str(NINIT(2) + NINCR(2) * (I - 1)))
                            Next I
                        Case 2
                            Label2.Text = TLABEL1
                            For I = 1 To NNEAR(1)
                                ListBox2.Items.Add(Str(NINIT(1) + NINCR(1) * (I - 1)))
                            Next I
                    End Select
                    FlagMM = 0
                    ListBox2.SelectedIndex = List2Selected
                End If
                ' The 3-D view needs no position picks, so the axis combo and both coordinate
                ' lists are hidden.
                If OptionType = 3 Then
                    Me.Width = 930
                    Me.Height = 525
                    Label(0).Visible = False
                    vcombo0.Visible = False
                    Label7.Visible = False
                    ListBox3.Visible = False
                    Label2.Visible = False
                    ListBox2.Visible = False
                    FlagMM = 0
                End If
            Case DISNRE, DISNRS
                Me.Width = 930
                Me.Height = 525
                PATDISPLAY()
                ' Unlike the other branches, a missing pattern closes the form here directly and
                ' does not go through CheckError.
                If PNUMB = 0 Then
                    Msg = "Insufficient data for graph!"
                    MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    PDATA = Nothing
                    PNUMB = 0
                    Me.Close()
                    My.Forms.PARENT_Renamed.LayoutMdi(System.Windows.Forms.MdiLayout.Cascade)
                    Exit Sub
                End If
                Label2.Visible = True
                Label2.Text = "azimuth (degrees)"
                Label5.Visible = True
                ' When PLMAG is nonzero, IPWA is fixed at 1 and the polar option is hidden.
                If PLMAG <> 0 Then
                    IPWA = 1
                    Option1(1).Visible = False
                End If
                Label(2).Visible = True
                Label(2).Text = "frequency"
                ListBox1.Visible = True
                For I = 1 To NFREQ
                    ListBox1.Items.Add(NSTR(LFREQ(I), 5) & " " & Trim(FREQUNIT(FreqType)))
                Next I
                ListBox1.SelectedIndex = List1Selected
                ListBox1.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
                Label2.Visible = True
                ListBox2.Visible = True
                ' ListBox2 lists the angle held fixed. With x index 0 it lists azimuths from
                ' PINIT(2) and PINCR(2), and with index 1 it lists zenith angles from PINIT(1) and
                ' PINCR(1).
                If Combo0Selected = 0 Then
                    Label2.Text = "azimuth (degrees)"
                    For I = 1 To NPAT(2)
                        ListBox2.Items.Add(CStr(PINIT(2) + PINCR(2) * (I - 1)))
                    Next I
                    ListBox2.SelectedIndex = List2Selected
                    ListBox2.SelectionMode = System.Windows.Forms.SelectionMode.One
                ElseIf Combo0Selected = 1 Then
                    Label2.Text = "zenith (degrees)"
                    For I = 1 To NPAT(1)
                        ListBox2.Items.Add(CStr(PINIT(1) + PINCR(1) * (I - 1)))
                    Next I
                End If
                ListBox2.SelectedIndex = List2Selected
                ListBox2.SelectionMode = System.Windows.Forms.SelectionMode.One
                ' DISNRE offers field magnitudes with their phases, while DISNRS offers three
                ' gains in dBi.
                If DISTYPE = DISNRE Then
                    If RMSPEAK = 1 Then s = " peak (v/m)" Else s = " rms (v/m)"
                    If PATTYPE = 0 Then PANG = "zenith" Else PANG = "elevation"
                    vcombo0.Items.Add(PANG & " (degrees)")
                    vcombo0.Items.Add("azimuth (degrees)")
                    vcombo1.Items.Add("E-theta " & s)
                    vcombo1.Items.Add("E-theta phase (degrees)")
                    vcombo1.Items.Add("E-phi " & s)
                    vcombo1.Items.Add("E-phi phase (degrees)")
                Else
                    If PATTYPE = 0 Then PANG = "zenith" Else PANG = "elevation"
                    vcombo0.Items.Add(PANG & " (degrees)")
                    vcombo0.Items.Add("azimuth (degrees)")
                    vcombo1.Items.Add("E-theta (dBi)")
                    vcombo1.Items.Add("E-phi (dBi)")
                    vcombo1.Items.Add("E-total (dBi)")
                End If
                vcombo0.SelectedIndex = Combo0Selected
                vcombo1.SelectedIndex = Combo1Selected
                FlagMM = 1
                If DISTYPE = DISNRE Then
                    Option1(0).Visible = True
                    Option1(2).Visible = True
                ElseIf DISTYPE = DISNRS Then
                    For I = 0 To 2
                        Option1(I).Visible = True
                    Next I
                    If PLMAG <> 0 Then Option1(1).Visible = False
                End If
                ' Option 2 (plane chart) shows a single frequency with no x-axis or angle choice,
                ' so it hides those controls and drops the range panel.
                Option1(OptionType).Checked = True
                If Option1(2).Checked = True Then
                    Me.Width = 725
                    Me.Height = 525
                    ListBox1.SelectedIndex = 0
                    ListBox1.SelectionMode = System.Windows.Forms.SelectionMode.One
                    Label(0).Visible = False
                    vcombo0.Visible = False
                    Label2.Visible = False
                    ListBox2.Visible = False
                    Label7.Visible = False
                    ListBox3.Visible = False
                    FlagMM = 0
                End If
        End Select
        ' Label1 and the labelm labels form the range panel that MAXMIN fills in.
        If FlagMM = 1 Then
            Label1(0).Visible = True
            Label1(1).Visible = True
            For I = 0 To 5
                labelm(I).Visible = True
            Next I
            MAXMIN()
        Else
            Label1(0).Visible = False
            Label1(1).Visible = False
            For I = 0 To 5
                labelm(I).Visible = False
            Next I
        End If
        ' Clearing the guard lets user changes reach the handlers again.
        VcomboLoad = 0
        Exit Sub
CheckError:
        ' If MAXMIN has already reported a failure, the flag is cleared and the data message is
        ' not shown as well.
        If ErrorType = 2 Then
            ErrorType = 0
        Else
            Msg = "Insufficient data for graph!"
            MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End If
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
    Private Sub MAXMIN()
        Dim I As Short
        Dim J, Jx, Js As Short
        Dim K, N1, N2 As Short
        Dim B, X1, X2, Y2 As Single
        On Error GoTo CheckError
        ReDim labelm(5)
        ReDim Label1(1)
        ReDim Label(2)
        ReDim Option1(3)
        labelm(0) = _labelm_0
        labelm(1) = _labelm_1
        labelm(2) = _labelm_2
        labelm(3) = _labelm_3
        labelm(4) = _labelm_4
        labelm(5) = _labelm_5
        Label1(0) = _Label1_0
        Label1(1) = _Label1_1
        Label(0) = _label_0
        Label(1) = _label_1
        Label(2) = _label_2
        Option1(0) = _Option1_0
        Option1(1) = _Option1_1
        Option1(2) = _Option1_2
        Option1(3) = _Option1_3
        ' These offsets repeat Command1's column mapping, so the range shown belongs to the same
        ' columns that get plotted.
        PD1 = vcombo0.SelectedIndex
        PD2 = vcombo1.SelectedIndex
        Select Case DISTYPE
            Case Is < 4
                PD2 = PD2 + 1
            Case DISCURRENT
                PD2 = PD2 + 3
            Case DISCHARGE
                PD2 = PD2 + 6
            Case DISNFS To DISNFA
                PD2 = PD2 + 3
                ' A near-field block holds the full grid, for example 3*4*2 = 24 points per
                ' frequency.
                PNUMB = NNEAR(1) * NNEAR(2) * NNEAR(3)
            Case DISNRE To DISNRS
                PD2 = PD2 + 2
        End Select
        ' The fixed coordinates are read from the selected rows of ListBox2 and ListBox3. X2 and
        ' Y2 are used for near fields and X1 for patterns.
        If ListBox2.Items.Count > 0 Then
            For I = 0 To ListBox2.Items.Count - 1
                If ListBox2.GetSelected(I) Then
                    If (DISTYPE = DISNFS Or DISTYPE = DISNFA) Then
                        X2 = Val(ListBox2.SelectedItem.ToString)
                        Y2 = Val(ListBox3.SelectedItem.ToString)
                    ElseIf (DISTYPE = DISNRE Or DISTYPE = DISNRS) Then
                        X1 = Val(ListBox2.SelectedItem.ToString)
                    End If
                    Exit For
                End If
            Next I
        End If
        For K = 0 To 1
            If K = 0 Then N1 = PD1 Else N1 = PD2
            ' The starting values are the reverse of a range, so that the first value found
            ' replaces them. DISNRS gains start from ±999, which keeps the minimum at most 999 and
            ' the maximum at least -999.
            If DISTYPE = DISNRS And K = 1 Then
                minimum(K) = 999
                maximum(K) = -999
            Else
                minimum(K) = 1.0E+30
                maximum(K) = -1.0E+30
            End If
            Select Case DISTYPE
                ' Each selected port row scans its own block of NFREQ points.
                Case Is < 2
                    For J = 0 To ListBox1.Items.Count - 1
                        If ListBox1.GetSelected(J) Then
                            For I = 1 To NFREQ
                                N2 = I + J * NFREQ
                                If PDATA(N1, N2) < minimum(K) Then minimum(K) = PDATA(N1, N2)
                                If PDATA(N1, N2) > maximum(K) Then maximum(K) = PDATA(N1, N2)
                            Next I
                        End If
                    Next J
                ' Coupling has a single block of NFREQ points, and ListBox1 plays no part.
                Case DISCOUPLE
                    For I = 1 To NFREQ
                        If PDATA(N1, I) < minimum(K) Then minimum(K) = PDATA(N1, I)
                        If PDATA(N1, I) > maximum(K) Then maximum(K) = PDATA(N1, I)
                    Next I
                Case DISNFS, DISNFA
                    ' Jx and Js are the two columns other than PD1: PD1 0 gives 1 and 2, PD1 1
                    ' gives 0 and 2, and PD1 2 gives 0 and 1. Only points whose values there equal
                    ' X2 and Y2 count, which picks out one line through the grid.
                    Select Case PD1
                        Case 0
                            Jx = PD1 + 1
                            Js = PD1 + 2
                        Case 1
                            Jx = PD1 - 1
                            Js = PD1 + 1
                        Case 2
                            Jx = PD1 - 2
                            Js = PD1 - 1
                    End Select
                    For J = 0 To ListBox1.Items.Count - 1
                        If ListBox1.GetSelected(J) Then
                            For I = 1 To PNUMB
                                N2 = I + J * PNUMB
                                If PDATA(Jx, N2) = X2 And PDATA(Js, N2) = Y2 Then
                                    If PDATA(N1, N2) < minimum(K) Then minimum(K) = PDATA(N1, N2)
                                    If PDATA(N1, N2) > maximum(K) Then maximum(K) = PDATA(N1, N2)
                                End If
                            Next I
                        End If
                    Next J
                Case DISCURRENT, DISCHARGE
                    ' For K = 0 the x range is simply the numbering from 1 to NP or ChargeTotal.
                    ' The pass for K = 1 then uses maximum(0) as its block size, so it relies on
                    ' the x pass running first.
                    If K = 0 Then
                        If DISTYPE = DISCURRENT Then
                            minimum(0) = 1
                            maximum(0) = NP
                        Else
                            minimum(0) = 1
                            maximum(0) = ChargeTotal
                        End If
                    Else
                        For J = 0 To ListBox1.Items.Count - 1
                            If ListBox1.GetSelected(J) Then
                                For I = 1 To maximum(0)
                                    N2 = I + J * maximum(0)
                                    If PDATA(N1, N2) < minimum(1) Then minimum(1) = PDATA(N1, N2)
                                    If PDATA(N1, N2) > maximum(1) Then maximum(1) = PDATA(N1, N2)
                                Next I
                            End If
                        Next J
                    End If
                ' For patterns, Jx is the column of the other angle, and only points whose value
                ' there equals the chosen angle X1 count.
                Case Else
                    PNUMB = NPAT(1) * NPAT(2)
                    Select Case PD1
                        Case 0
                            Jx = 1
                        Case 1
                            Jx = 0
                    End Select
                    For J = 0 To ListBox1.Items.Count - 1
                        If ListBox1.GetSelected(J) Then
                            For I = 1 To PNUMB
                                N2 = I + J * PNUMB
                                If PDATA(Jx, N2) = X1 Then
                                    If PDATA(N1, N2) < minimum(K) Then minimum(K) = PDATA(N1, N2)
                                    If PDATA(N1, N2) > maximum(K) Then maximum(K) = PDATA(N1, N2)
                                End If
                            Next I
                        End If
                    Next J
            End Select
        Next K
        ' The scale is based on the maximum, or on |minimum| when the maximum is negative. The
        ' first K from -30 up with B < 10^(K+1) sets the scale to 10^-K. For example, B = 0.004
        ' stops at K = -3, which gives a scale of 1000, the label E-3 and a display of 4. Values
        ' from 0.1 to 1000 get no scaling.
        ScaleMaxX = 1.0#
        LabelMaxX = ""
        If maximum(0) < 0 Then
            B = Math.Abs(minimum(0))
        Else
            B = maximum(0)
        End If
        For K = -30 To -2
            If B < (10 ^ (K + 1)) Then
                ScaleMaxX = 10 ^ (-K)
                LabelMaxX = " [E-" & NSTR(-K, 4) & "]"
                GoTo DoneX
            End If
        Next K
DoneX:
        If LabelMaxX = "" Then
            ' Values above 1000 are scaled down. B = 25000 stops at K = 4, which gives a scale of
            ' 1e-4, the label E+4 and a display of 2.5. If no K up to 30 fits, the scale becomes
            ' 1e32.
            If B > 1000 Then
                For K = 1 To 30
                    If B < (10 ^ (K + 1)) Then
                        ScaleMaxX = 10 ^ (-K)
                        LabelMaxX = " [E+" & NSTR(K, 4) & "]"
                        GoTo DoneX1
                    End If
                    If (K = 30 And LabelMaxX = "") Then
                        ScaleMaxX = 1.0E+32
                        LabelMaxX = " [E+32]"
                    End If
                Next K
            End If
        End If
DoneX1:
        ' A scale above 1e20, which B = 0 produces through K = -30, is applied but gets no
        ' exponent label.
        If ScaleMaxX > 1.0E+20 Then LabelMaxX = ""
        ScaleMaxY = 1.0#
        LabelMaxY = ""
        If maximum(1) < 0 Then
            B = Math.Abs(minimum(1))
        Else
            B = maximum(1)
        End If
        For K = -30 To -2
            If B < (10 ^ (K + 1)) Then
                ScaleMaxY = 10 ^ (-K)
                LabelMaxY = " [E-" & NSTR(-K, 4) & "]"
                GoTo DoneY
            End If
        Next K
DoneY:
        If LabelMaxY = "" Then
            If B > 1000 Then
                ' This loop starts at K = 2, but B > 1000 already rules out K = 1 and 2, so it
                ' lands on the same K as the x loop would.
                For K = 2 To 30
                    If B < (10 ^ (K + 1)) Then
                        ScaleMaxY = 10 ^ (-K)
                        LabelMaxY = " [E+" & NSTR(K, 4) & "]"
                        GoTo DoneY1
                    End If
                    If (K = 30 And LabelMaxY = "") Then
                        ScaleMaxY = 1.0E+32
                        LabelMaxY = " [E+32]"
                    End If
                Next K
            End If
        End If
DoneY1:
        If ScaleMaxY > 1.0E+20 Then LabelMaxY = ""
        ' The axis captions get the exponent tag, and labelm(2) to labelm(5) show the scaled
        ' minimum and maximum for x and then y.
        Label1(0).Text = vcombo0.Items(vcombo0.SelectedIndex) & LabelMaxX
        labelm(2).Text = NSTR(minimum(0) * ScaleMaxX, 5)
        labelm(3).Text = NSTR(maximum(0) * ScaleMaxX, 5)
        Label1(1).Text = vcombo1.Items(vcombo1.SelectedIndex) & LabelMaxY
        labelm(4).Text = NSTR(minimum(1) * ScaleMaxY, 5)
        labelm(5).Text = NSTR(maximum(1) * ScaleMaxY, 5)
        Exit Sub
CheckError:
        Msg = "Error has occurred in finding maximum and minimum!"
        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Hand)
        ' Tells XYLoad's error label that the user has already seen a message.
        ErrorType = 2
    End Sub

    ''' <summary>
    ''' This handler fires for both the radio button that is unchecked and the one that is newly
    ''' checked, and only the checked one acts. It records OptionType and rebuilds the layout; the
    ''' remembered selections are kept, so XYLoad restores them.
    ''' </summary>
    Private Sub Option1_CheckedChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles _Option1_0.CheckedChanged, _Option1_1.CheckedChanged, _Option1_2.CheckedChanged, _Option1_3.CheckedChanged
        ReDim Option1(3)
        ReDim Label(2)
        Option1(0) = _Option1_0
        Option1(1) = _Option1_1
        Option1(2) = _Option1_2
        Option1(3) = _Option1_3
        Label(0) = _label_0
        Label(1) = _label_1
        Label(2) = _label_2
        If VcomboLoad = 1 Then Exit Sub
        If eventSender.Checked Then
            If eventSender Is _Option1_0 Then
                Option1(0).Checked = True
                OptionType = 0
            ElseIf eventSender Is _Option1_1 Then
                Option1(1).Checked = True
                OptionType = 1
            ElseIf eventSender Is _Option1_2 Then
                Option1(2).Checked = True
                OptionType = 2
            ElseIf eventSender Is _Option1_3 Then
                Option1(3).Checked = True
                OptionType = 3
            End If
            ErrorType = 0
            VcomboLoad = 1
            XYLoad()
        End If
    End Sub

    ''' <summary>
    ''' Resetting FirstKey means the next key replaces the text. The light background marks the box
    ''' being edited until Leave restores the colours.
    ''' </summary>
    Private Sub textbox1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TextBox1.Enter
        FirstKey = 0
        TextBox1.BackColor = LightGray
    End Sub

    ''' <summary>
    ''' The first key saves the old text and clears the box, so typing replaces the value instead of
    ''' adding to it. Only digits, E, e, '.', '+', '-' and Backspace get through; any other key
    ''' becomes Chr(0) and is marked handled.
    ''' </summary>
    Private Sub textbox1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If FirstKey = 0 Then
            TEXTINITIAL = TextBox1.Text
            TextBox1.Text = ""
            FirstKey = 1
        End If
        Select Case KeyAscii
            Case 48 To 57, 69, 101, 46, 43, 45, 8
            Case Else
                KeyAscii = 0
        End Select
        KeyDone = 1
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    ''' <summary>
    ''' Checks the input only after a key press. An empty box gets its saved text back. EVAL results
    ''' of zero or less fall back to the saved value, and results above 30 are capped at 30 with a
    ''' message. The value is then reformatted with NSTR.
    ''' </summary>
    Private Sub textbox1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TextBox1.Leave
        On Error Resume Next
        Dim B As Single
        If KeyDone = 1 Then
            If TextBox1.Text = "" Then
                TextBox1.Text = TEXTINITIAL
            ElseIf Err.Number > 0 Then
                Msg = "There is an error in the input!"
                MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TextBox1.Text = TEXTINITIAL
            Else
                B = EVAL(TextBox1.Text)

                If B <= 0 Then
                    B = EVAL(TEXTINITIAL)
                ElseIf B > 30 Then
                    Msg = "VSWR circle cannot be greater than 30!"
                    MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    B = 30
                End If
                TextBox1.Text = NSTR(B, 1)
            End If
        End If
        TextBox1.ForeColor = fnFore
        TextBox1.BackColor = fnBack
        KeyDone = 0
        FirstKey = 0
    End Sub

    Private Sub textbox2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TextBox2.Enter
        FirstKey = 0
        TextBox2.BackColor = LightGray
    End Sub

    ''' <summary>
    ''' TEXTINITIAL is shared with the first box, and each box refills it on its first key after
    ''' gaining focus, so it always holds the text of the box being edited.
    ''' </summary>
    Private Sub textbox2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If FirstKey = 0 Then
            TEXTINITIAL = TextBox2.Text
            TextBox2.Text = ""
            FirstKey = 1
        End If
        Select Case KeyAscii
            Case 48 To 57, 69, 101, 46, 43, 45, 8
            Case Else
                KeyAscii = 0
        End Select
        KeyDone = 1
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    Private Sub textbox2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TextBox2.Leave
        On Error Resume Next
        Dim B As Single
        ' This uses the same rules as the first box, except the limit of 30.
        If KeyDone = 1 Then
            If TextBox2.Text = "" Then
                TextBox2.Text = TEXTINITIAL
            ElseIf Err.Number > 0 Then
                Msg = "There is an error in the input!"
                MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TextBox2.Text = TEXTINITIAL
            Else
                B = EVAL(TextBox2.Text)

                If B <= 0 Then
                    B = EVAL(TEXTINITIAL)
                End If
                TextBox2.Text = NSTR(B, 1)
            End If
        End If
        TextBox2.ForeColor = fnFore
        TextBox2.BackColor = fnBack
        KeyDone = 0
        FirstKey = 0
    End Sub

    ''' <summary>
    ''' A new x-axis choice makes the old row and y picks meaningless. All remembered indices are
    ''' zeroed before the new x index is stored, and then the layout is rebuilt.
    ''' </summary>
    Private Sub vcombo0_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles vcombo0.SelectedIndexChanged
        If VcomboLoad = 1 Then Exit Sub
        ErrorType = 0
        NUMPLOT = 0
        List1Selected = 0
        List2Selected = 0
        List3Selected = 0
        Combo0Selected = 0
        Combo1Selected = 0
        VcomboLoad = 1
        If DISTYPE = DISZ Then
            Combo0Selected = vcombo0.SelectedIndex
            XYLoad()
        ElseIf (DISTYPE = DISNFS Or DISTYPE = DISNFA) Then
            ' Each near-field index rebuilds the lists so that they show the coordinates of the
            ' two axes not chosen.
            Select Case vcombo0.SelectedIndex
                Case 0
                    Combo0Selected = 0
                    XYLoad()
                Case 1
                    Combo0Selected = 1
                    XYLoad()
                Case 2
                    Combo0Selected = 2
                    XYLoad()
            End Select
        ElseIf DISTYPE = DISNRE Or DISTYPE = DISNRS Then
            If vcombo0.SelectedIndex = 0 Then
                Combo0Selected = 0
            ElseIf vcombo0.SelectedIndex = 1 Then
                Combo0Selected = 1
            End If
            XYLoad()
        End If
        FirstKey = 0
    End Sub
    ''' <summary>
    ''' A new y choice keeps the layout; it only records the index and recomputes the range shown.
    ''' </summary>
    Private Sub vcombo1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles vcombo1.SelectedIndexChanged
        If VcomboLoad = 1 Then Exit Sub
        Combo1Selected = vcombo1.SelectedIndex
        If FlagMM = 1 Then MAXMIN()
        FirstKey = 0
    End Sub

    ''' <summary>
    ''' For the multi-select list, SelectedIndex is the lowest selected row. MAXMIN itself reads
    ''' every selected row.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        If VcomboLoad = 1 Then Exit Sub
        List1Selected = ListBox1.SelectedIndex
        If FlagMM = 1 Then MAXMIN()
        FirstKey = 0
    End Sub

    ''' <summary>
    ''' A new fixed coordinate changes which grid points or angles MAXMIN includes, so the range is
    ''' recomputed.
    ''' </summary>
    Private Sub ListBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox2.SelectedIndexChanged
        If VcomboLoad = 1 Then Exit Sub
        List2Selected = ListBox2.SelectedIndex
        If FlagMM = 1 Then MAXMIN()
        FirstKey = 0
    End Sub

    ''' <summary>
    ''' A new second coordinate for near fields changes the Y2 match used by MAXMIN.
    ''' </summary>
    Private Sub ListBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox3.SelectedIndexChanged
        If VcomboLoad = 1 Then Exit Sub
        List3Selected = ListBox3.SelectedIndex
        If FlagMM = 1 Then MAXMIN()
        FirstKey = 0
    End Sub
End Class
