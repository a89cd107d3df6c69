' Holds program-wide state shared by every form and module: fonts and colors for the user
' interface, file and title strings, and the values for the transmit (EIRP) and receive (G/T)
' array calculations, including their parametric subarray variants. Any code can read or change
' these fields at any time, so a value set on one form is what the next form sees.
Option Strict Off
Option Explicit On
Module GLOBAL_Renamed

    ''' <summary>
    ''' These Font objects are single shared instances assigned to many controls, so disposing one
    ''' would affect every form that uses it.
    ''' </summary>
    Public FS As New Font("Arial", 10, FontStyle.Bold)
    Public FSLarge As New Font("Arial", 12, FontStyle.Bold)
    Public FSC As New Font("Courier New", 10, FontStyle.Bold)
    Public LightGray As Color = Color.FromName("LightGray")
    Public Black As Color = Color.FromName("Black")
    Public White As Color = Color.FromName("White")
    Public LightBlue As Color = Color.FromName("LightBlue")
    Public fnBack As Color = Color.FromName("White")
    Public fnFore As Color = Color.FromName("Black")

    Public idProg As Integer 'used for error routine
    Public WWordPad As String ' file to use WORDPAD
    Public TextInitial As String 'target of feedback in text widgets
    Public UserDir As String 'current directory with target file
    Public AcrobatFile As String
    Public MINITITLE As String
    Public Msg As String
    Public MERR As String

    Public DIRTY As Integer
    Public IFLAG As Single

    Public MINIICON As String
    Public MININEW As String
    Public MINIVERSION As String
    Public NEWTITLE As String
    ''' <summary>
    ''' The attribute fixes the length only for Visual Basic record I/O such as FileGet and FilePut;
    ''' in memory the string can hold any length.
    ''' </summary>
    <VBFixedString(50)> Public FILENAME As String
    Public DIRNAME As String
    Public FDESIG As String
    Public NumArray As Single

    'Data for EIRP ARRAY
    Public EIRPFreq As Single
    Public EIRPNumElements As Integer
    Public EIRPDirectivity As Single
    Public EIRPEfficiency As Single
    Public EIRPMismatch As Single
    Public EIRPPowerElement As Single
    Public EIRPdBW As Single
    Public EIRPScanAngle As Single
    Public EIRPLattice As Integer

    'Data for Parametric Tx SubArray
    Public PEIRP As Single
    Public PTxFreqLow As Single
    Public PTxFreqHigh As Single
    Public PTxElementEIRP As Single
    Public PTxCost As Single 'Cost per Watt
    Public PTxScanAngle As Single
    Public TxLattice As Integer 'Triangular or square lattice 1/0
    Public ParTxCombo1 As Integer
    Public ParTxCombo2 As Integer
    Public ParTxCombo3 As Integer
    Public ParTx0 As Single
    Public ParTx1 As Single
    Public ParTx2 As Single
    Public ParTx3 As Single
    Public ParTx4 As Single
    Public ParTx5 As Single

    'Data for GT ARRAY
    Public GTFreq As Single
    Public GTNumElements As Long
    Public GTDirectivity As Single
    Public GTEfficiency As Single
    Public GTMismatch As Single
    Public GTSkyTemp As Single
    Public GTRxNF As Single
    Public GTAntennaTemp As Single
    Public GTScanAngle As Single
    Public GTLattice As Integer 'triangular or square lattice 1/0

    'Parametric Rx SubArray
    Public PRxGT As Single 'Rx G/T
    Public PRxFreqLow As Single
    Public PRxFreqHigh As Single
    Public PRxElementGain As Single
    Public PRxCostElement As Single 'Cost per element ($)
    Public PRxScanAngle As Single 'Scan Angle from the vertical (deg)
    Public PRxTemp As Single
    Public PRxLattice As Short 'Triangular or square lattice 1/0
    Public ParRxCombo1 As Short
    Public ParRxCombo2 As Short
    Public ParRxCombo3 As Short
    Public ParRx0 As Single
    Public ParRx1 As Single
    Public ParRx2 As Single
    Public ParRx3 As Single
    Public ParRx4 As Single
    Public ParRx5 As Single


    'Common Elements
    Public LowFreq As Single
    Public HighFreq As Single
    Public IArrayType As Short
    Public Const MAXNF As Integer = 25
    ''' <summary>
    ''' Arrays declared with MAXNF have indices 0 to 25, giving 26 entries. The four NF arrays are
    ''' sized alike, so one index can address the same entry in each.
    ''' </summary>
    <VBFixedString(11)> Public NFElementType(MAXNF) As String
    Public NFGain(MAXNF) As Single
    Public NFNoiseFigure(MAXNF) As Single
    Public NFTemp(MAXNF) As Single
    ''' <summary>
    ''' Two entries, indices 0 and 1, matching the 1/0 lattice codes noted on the lattice fields.
    ''' </summary>
    Public LatticeType(1) As String

    'Color codes
    Public Const WINDOW_BACKGROUND As Integer = -2147483643
    Public Const WINDOW_TEXT As Integer = -2147483640
    Public Const Highlight As Integer = -2147483635
    Public Const HIGHLIGHT_TEXT As Integer = -2147483634
    Public Const BUTTON_FACE As Integer = -2147483633
    Public Const GREY As Integer = -2147483631
    Public Const BUTTON_TEXT As Integer = -2147483630
    Public TEXTBack As Color = Color.FromName("White")

    ''' <summary>
    ''' These values match the Windows Forms Keys codes for the arrow keys, numeric-pad plus and
    ''' minus, and F1, so they can be compared with a KeyCode.
    ''' </summary>
    Public Const KEY_LEFT As Integer = 37
    Public Const KEY_UP As Integer = 38
    Public Const KEY_RIGHT As Integer = 39
    Public Const KEY_DOWN As Integer = 40
    Public Const KEY_ADD As Integer = 107
    Public Const KEY_SUBTRACT As Integer = 109
    Public Const KEY_F1 As Integer = 112

End Module
