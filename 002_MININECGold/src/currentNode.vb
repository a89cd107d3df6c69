' Shows a pick list whose contents depend on the global FORMFLAG set by the calling form: port
' coordinates, an AWG gauge table, real-ground properties or wire resistivities. Load fills List1
' and the arrays BS and SBS, then for most tables negates FORMFLAG. The next Activated event sees
' the negative value, restores it and hands focus back to the caller, leaving this list open
' beside it. When the user picks a row, the selection handler writes the matching value into a
' shared global (GAUGE, GDiel and GCon, Resistivity, WireResistivity or ChNode) and reactivates
' the caller, which reads it. Row numbers are 1-based to match the arrays.
Option Strict Off
Option Explicit On
Partial Friend Class currentNode
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Table values, 1-based; for the ground table entries 1 to 17 hold dielectric constants and
    ''' entries 18 to 34 hold the matching conductivities.
    ''' </summary>
    Dim BS() As Single
    ''' <summary>
    ''' Row labels for the ground and resistivity tables, 1-based like BS.
    ''' </summary>
    Dim SBS() As String
    ''' <summary>
    ''' Scale used for the gauge table both when listing and when storing a pick, so the stored
    ''' GAUGE equals the figure the user saw.
    ''' </summary>
    Dim SCHANGE As Single
    Private Sub currentNode_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        ' A negative flag is the marker left by Load. Flipping it back to positive means this runs
        ' once per load, and the selection handler later sees the positive code.
        If FORMFLAG < 0 Then
            FORMFLAG = -FORMFLAG
            Select Case FORMFLAG
                Case 1 'Wire
                    WIRE.Activate()
                Case 2 'Ground
                    GROUND.Activate()
                Case 3 'Resist
                    RESIST.Activate()
                Case 4 'Vsource
                    VSOURCE.Activate()
                Case 5 'Couple
                    COUPLE.Activate()
                Case 6 'AFORM
                    AFORM.Activate()
                Case 7 'Loads
                    LOADS.Activate()
                Case 8 'Resist_Wires
                    Resist_Wires.Activate()
                Case 11
                    NETWORKS.Activate()
                Case 12
                    Txlines.Activate()
                Case 13
                    MPORT.Activate()
                Case 14 ' AFORM access to gauge table
                    HFORM.Activate()
                ' Codes without a caller form here close the list instead of returning focus.
                Case Else
                    Me.Close()
            End Select
        End If
    End Sub

    Private Sub currentNode_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        Dim AL As String
        Dim BL As String
        Dim CL As String

        Dim I, J As Short

        Me.ControlBox = False

        Label1.Font = FSC


        Label1.ForeColor = fnFore

        Label1.BackColor = fnBack

        List1.Font = FSC

        List1.ForeColor = fnFore
        List1.BackColor = fnBack

        List1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        List1.SelectionMode = System.Windows.Forms.SelectionMode.One


        ' Each branch sizes the form and fills BS and SBS for its table. Except for codes 1 and
        ' 14, it negates FORMFLAG so that Activated returns focus to the caller.
        Select Case FORMFLAG

            Case 4, 5, 7, 11, 12, 13
                Me.Width = 365
                Me.Height = 610
                List1.Width = CInt(0.95 * Me.Width)
                List1.Height = CInt(0.85 * Me.Height)

                Me.Text = "CURRENT PORT LOCATIONS"
                Label1.Text = "Port  X           Y          Z"
                For I = 1 To NP
                    ' Index into x, y and Z for port I; e.g. W(I) = 3 and I = 2 give J = 6 - 1 + 2
                    ' = 7.
                    J = 2 * W(I) - 1 + I
                    AL = NSTR(x(J), 1)
                    BL = NSTR(y(J), 1)
                    CL = NSTR(Z(J), 1)
                    ' Fixed-width columns keep the port, X, Y and Z values aligned under the
                    ' heading in Label1.
                    TempList = String.Format("{0,-6}{1,-12}{2,-12}{3,-12}", NSTR(I, 4), AL, BL, CL)

                    List1.Items.Add((TempList))

                Next I
                FORMFLAG = -FORMFLAG
            Case 1, 6, 14
                ' For a wire call with DISTYPE 4 or more nothing is loaded and FORMFLAG stays
                ' positive, so the list stays empty.
                If FORMFLAG = 1 And DISTYPE >= 4 Then
                Else
                    Me.Width = 250
                    Me.Height = 610
                    List1.Width = CInt(0.9 * Me.Width)
                    List1.Height = CInt(0.85 * Me.Height)

                    ReDim BS(40)
                    BS(1) = 0.289
                    BS(2) = 0.258
                    BS(3) = 0.229
                    BS(4) = 0.204
                    BS(5) = 0.182
                    BS(6) = 0.162
                    BS(7) = 0.144
                    BS(8) = 0.128
                    BS(9) = 0.114
                    BS(10) = 0.102
                    BS(11) = 0.091
                    BS(12) = 0.081
                    BS(13) = 0.072
                    BS(14) = 0.064
                    BS(15) = 0.057
                    BS(16) = 0.051
                    BS(17) = 0.045
                    BS(18) = 0.04
                    BS(19) = 0.036
                    BS(20) = 0.032
                    BS(21) = 0.0285
                    BS(22) = 0.0253
                    BS(23) = 0.0226
                    BS(24) = 0.0201
                    BS(25) = 0.0179
                    BS(26) = 0.0159
                    BS(27) = 0.0142
                    BS(28) = 0.0126
                    BS(29) = 0.0113
                    BS(30) = 0.01
                    BS(31) = 0.0089
                    BS(32) = 0.008
                    BS(33) = 0.0071
                    BS(34) = 0.0063
                    BS(35) = 0.0056
                    BS(36) = 0.005
                    BS(37) = 0.0045
                    BS(38) = 0.004
                    BS(39) = 0.0035
                    BS(40) = 0.0031

                    ' Picks the factor for the current dimension type; 0.04166667 is 0.5/12, and
                    ' types 0 and 1 scale DimChange(3). Any other DimType leaves SCHANGE at its
                    ' previous value.
                    Select Case DimType
                        Case 0
                            SCHANGE = 0.5 * DimChange(3)
                        Case 1
                            SCHANGE = 50 * DimChange(3)
                        Case 2
                            SCHANGE = 0.04166667
                        Case 3
                            SCHANGE = 0.5
                    End Select

                    Me.Text = "WIRE GAUGE (AWG)"
                    Label1.Text = "Gauge #    Radius (" & FU(DimType) & ")"
                    ' Clears any earlier gauge before the user picks.
                    GAUGE = 0

                    For I = 1 To 40

                        ' For example, gauge 10 with DimType 3 lists 0.102 * 0.5 = 0.051.
                        AL = NSTR(BS(I) * SCHANGE, 1)
                        TempList = String.Format("{0,-8}{1,-12}", Str(I), AL)

                        List1.Items.Add((TempList))

                    Next I

                    ' Only the AFORM call negates here. Codes 1 and 14 keep a positive FORMFLAG,
                    ' so Activated does not pass focus back and the list keeps it.
                    If FORMFLAG = 6 Then
                        FORMFLAG = -6
                        Return
                    End If

                End If

            Case 2
                ReDim BS(34)
                ReDim SBS(17)
                Me.Width = 500
                Me.Height = 360

                List1.Width = CInt(0.88 * Me.Width)
                List1.Height = CInt(0.78 * Me.Height)

                SBS(1) = "Arctic ice           "
                BS(1) = 3.0#
                BS(18) = 0.025
                SBS(2) = "average land         "
                BS(2) = 15.0#
                BS(19) = 27.8
                SBS(3) = "desert land          "
                BS(3) = 3.0#
                BS(20) = 11.0#

                SBS(4) = "dry sandy soil       "
                BS(4) = 15.0#
                BS(21) = 1.0#
                SBS(5) = "dry soil             "
                BS(5) = 4.0#
                BS(22) = 10.0#
                SBS(6) = "fresh water          "
                BS(6) = 81.0#
                BS(23) = 5.0#
                SBS(7) = "glacier ice          "
                BS(7) = 15.0
                BS(24) = 0.04
                SBS(8) = "good jungle          "
                BS(8) = 15.0#
                BS(25) = 30.0#
                SBS(9) = "marsh land           "
                BS(9) = 30.0#
                BS(26) = 111.0#
                SBS(10) = "medium jungle        "
                BS(10) = 13.0
                BS(27) = 10.0
                SBS(11) = "poor jungle          "
                BS(11) = 10.0#
                BS(28) = 2.0#
                SBS(12) = "rich damp soil       "
                BS(12) = 22.0
                BS(29) = 15.0
                SBS(13) = "rocky ground         "
                BS(13) = 4.0
                BS(30) = 1.0
                SBS(14) = "sea water            "
                BS(14) = 81.0
                BS(31) = 4640.0#
                SBS(15) = "thin soil over rock  "
                BS(15) = 7.0
                BS(32) = 1.5
                SBS(16) = "tundra               "
                BS(16) = 5.0
                BS(33) = 0.4
                SBS(17) = "very dry soil        "
                BS(17) = 4.0
                BS(34) = 1.0

                Me.Text = "REAL GROUND PROPERTIES"
                Label1.Text = "Surface             Dielectric  Conductivity (mmhos/m)"
                ' Clears the previous dielectric before a pick.
                GDiel = 0

                For I = 1 To 17
                    AL = NSTR(BS(I), 1)
                    BL = NSTR(BS(I + 17), 1)
                    TempList = String.Format("{0,-10}{1,-12}{2,-12}", SBS(I), AL, BL)

                    List1.Items.Add((TempList))

                Next I

                FORMFLAG = -FORMFLAG
            Case 3, 8
                ' Nine materials, each paired by index with its resistivity in BS.
                ReDim BS(9)

                ReDim SBS(9)

                ' Shrinks the designer sizes by fixed fractions, converting pixels to twips,
                ' scaling, and converting back.
                Me.Height = TwipsToPixels(0.36 * PixelsToTwips(Me.Height))
                List1.Height = TwipsToPixels(0.29 * PixelsToTwips(List1.Height))

                Me.Width = TwipsToPixels(0.86 * PixelsToTwips(Me.Width))
                List1.Width = TwipsToPixels(0.85 * PixelsToTwips(List1.Width))
                SBS(1) = "aluminum         "
                BS(1) = 0.0000000265
                SBS(2) = "brass            "
                BS(2) = 0.000000039
                SBS(3) = "copper           "
                BS(3) = 0.000000017241
                SBS(4) = "iron, pure       "
                BS(4) = 0.00000097
                SBS(5) = "iron, cast       "
                BS(5) = 0.000003
                SBS(6) = "silver           "
                BS(6) = 0.0000000159
                SBS(7) = "solder           "
                BS(7) = 0.000000142
                SBS(8) = "steel            "
                BS(8) = 0.000002
                SBS(9) = "steel, stainless "
                BS(9) = 0.000009

                Me.Text = "WIRE RESISTIVITIES (ohms-meter)"
                Label1.Text = "Material         Resistivity (ohm-meter)"

                For I = 1 To 9

                    TempList = String.Format("{0,-18}{1,-14}", SBS(I), NSTR(BS(I), 1))

                    List1.Items.Add((TempList))

                Next I
                FORMFLAG = -FORMFLAG

        End Select
    End Sub

    Private Sub List1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.SelectedIndexChanged
        Dim J As Short
        ' SelectedIndex is 0-based while the tables start at 1, hence the + 1.
        J = List1.SelectedIndex + 1
        ' Stores the position of the list in twips in the shared globals CurrentLeft and
        ' CurrentTop before focus moves away.
        CurrentLeft = PixelsToTwips(Me.Left)
        CurrentTop = PixelsToTwips(Me.Top)
        Select Case (FORMFLAG)

            Case 1 'Wire

                ' Matches the load branch: with DISTYPE 4 or more no gauge table was listed, so
                ' GAUGE is left alone.
                If DISTYPE < 4 Then GAUGE = BS(J) * SCHANGE
            Case 2 'Ground
                GDiel = BS(J)
                ' The listed mmhos/m figure is divided by 1000; e.g. sea water (row 14) gives
                ' GDiel 81 and GCon 4640 / 1000 = 4.64.
                GCon = BS((J) + 17) / 1000

            Case 3
                Resistivity = BS(J)
            Case 4, 5, 7 'V-SOURCE, COUPLE, LOADS
                ChNode = J
            Case 6
                GAUGE = BS(J) * SCHANGE
            Case 8
                WireResistivity = BS(J)
            ' Port lists return the 1-based port number, the same as for codes 4, 5 and 7.
            Case 10 To 13
                ChNode = J
            Case 14
                GAUGE = BS(J) * SCHANGE
        End Select
        ' This second pass reactivates the caller so it can read the value just stored; it uses
        ' the same mapping as Activated.
        Select Case (FORMFLAG)
            Case 1
                WIRE.Activate()

            Case 2 'Ground
                GROUND.Activate()

            Case 3
                RESIST.Activate()

            Case 4 'V-SOURCE
                VSOURCE.Activate()
            Case 5
                COUPLE.Activate()
            Case 6
                AFORM.Activate()
            Case 7 'LOADS
                LOADS.Activate()
            Case 8
                Resist_Wires.Activate()
            Case 11
                NETWORKS.Activate()
            Case 12
                Txlines.Activate()
            Case 13
                MPORT.Activate()
            Case 14
                HFORM.Activate()
            ' Unknown codes close the list.
            Case Else
                Me.Close()
        End Select
    End Sub
End Class
