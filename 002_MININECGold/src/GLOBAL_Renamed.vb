''' <summary>
''' Declares the program's shared state as a single module, so every field exists once and any code
''' in the program can read or change it. Fixed-size arrays are allocated when the module is first
''' used. Each array bound comes from a size constant, and indices run from 0 up to that constant
''' inclusive. Arrays declared with empty parentheses stay Nothing until they are ReDim'd. Fields
''' without an initializer start at zero, Nothing or the default Color.
''' </summary>
Module GLOBAL_Renamed
    ''' <summary>
    ''' These are plain negative Integers, not System.Drawing.Color values, so they cannot be
    ''' assigned to the Color fields below without a conversion.
    ''' </summary>
    Public Const WINDOW_BACKGROUND As Integer = -2147483643
    ''' <summary>
    ''' Each font is created once, when the module initializes, and one instance is shared by all
    ''' readers; disposing it would leave every user holding a disposed font.
    ''' </summary>
    Public FS As Font = New Font("Arial", 10, FontStyle.Bold)
    Public FSLarge As Font = New Font("Arial", 12, FontStyle.Bold)
    Public FSC As Font = New Font("Courier New", 10, FontStyle.Bold)
    Public Const WINDOW_TEXT As Integer = -2147483640
    Public Const Highlight As Integer = -2147483635
    Public Const HIGHLIGHT_TEXT As Integer = -2147483634
    Public Const BUTTON_FACE As Integer = -2147483633
    Public Const GRAY_TEXT As Integer = -2147483631
    Public Const BUTTON_TEXT As Integer = -2147483630
    ''' <summary>
    ''' These values equal the matching System.Windows.Forms.Keys members (Left is &amp;H25, Add is
    ''' &amp;H6B, F1 is &amp;H70), so they can be compared directly with a KeyCode cast to Integer.
    ''' </summary>
    Public Const KEY_LEFT As Integer = &H25
    Public Const KEY_UP As Integer = &H26
    Public Const KEY_RIGHT As Integer = &H27
    Public Const KEY_DOWN As Integer = &H28
    Public Const KEY_ADD As Integer = &H6B
    Public Const KEY_SUBTRACT As Integer = &H6D
    Public Const KEY_F1 As Integer = &H70
    ''' <summary>
    ''' The size limits are Short, so counts derived from them fit in Short (up to 32767). An array
    ''' declared with one of them as its bound has one more element than the value: W(MP) holds
    ''' 10001 entries, indices 0 to 10000.
    ''' </summary>
    Public Const MW As Short = 4000
    Public Const MN As Short = 8000
    Public Const MP As Short = 10000
    Public Const MS As Short = 18000
    Public Const MAXNAME As Short = 250
    Public Const MaxCIR As Short = 15
    Public Const MCIRN As Short = 6
    Public Const MCOM As Short = 18
    Public Const MFREQ As Short = 30
    Public Const MNFREQ As Short = 200
    Public Const MM As Short = 20
    Public Const MNet As Short = 30
    Public Const MT As Short = 15
    Public Const MTx As Short = 30
    ''' <summary>
    ''' Unlike the other limits, this one is an Integer.
    ''' </summary>
    Public Const MaxIncrements As Integer = 400
    Public Const MaxAPorts As Short = 25
    Public PgmCurrent As String
    Public PgmNearfld As String
    Public PgmPattern As String
    Public Const Cascade As Short = 0
    Public WWordPad As String
    Public SumFlag As Short
    Public IFileOpen As Short
    Public ApplyCheckFlag As Short
    ''' <summary>
    ''' Color.FromName with a known color name yields that known color; fnBack and White are
    ''' separate fields, and Color is a structure, so changing one leaves the other as it was.
    ''' </summary>
    Public LightGray As System.Drawing.Color = System.Drawing.Color.FromName("LightGray")
    Public Black As System.Drawing.Color = System.Drawing.Color.FromName("Black")
    Public White As System.Drawing.Color = System.Drawing.Color.FromName("White")
    Public LightBlue As System.Drawing.Color = System.Drawing.Color.FromName("LightBlue")
    Public Blue As System.Drawing.Color = System.Drawing.Color.FromName("Blue")
    Public Aqua As System.Drawing.Color = System.Drawing.Color.FromName("Aqua")
    Public fnBack As System.Drawing.Color = System.Drawing.Color.FromName("White")
    Public fnFore As System.Drawing.Color = System.Drawing.Color.FromName("Black")
    Public fnReverse As System.Drawing.Color = System.Drawing.Color.FromName("White")
    Public LINECOLOR As System.Drawing.Color = System.Drawing.Color.FromName("Black")
    ''' <summary>
    ''' 256 entries, indices 0 to 255, each Color.Empty until filled.
    ''' </summary>
    Public RGBColor(255) As Color
    Public SDist As Single
    Public DisDiff As Single
    Public ColorPalette As Short
    Public TempList As String
    Public CDR As Single
    ''' <summary>
    ''' Declared without a value, so PI and CDR read as 0 until something assigns them.
    ''' </summary>
    Public PI As Single
    Public ErrorFlag As Short
    Public GeoFlag As Short
    Public ChNode As Short
    Public FORMFLAG As Short
    Public MatrixFlag As Short
    ''' <summary>
    ''' Long is 64-bit in Visual Basic .NET, unlike the Short flags around it.
    ''' </summary>
    Public IdProg As Long
    Public IFlag As Short
    Public INGF As Short
    Public LOADTD As Short
    Public STARTFLAG As Short
    Public VOLT3D As Short
    Public Response As DialogResult
    Public GAUGE As Single
    Public Msg As String
    Public MERR As String
    Public FDESIG As String
    Public MINIHELP As String
    Public MINIICON As String
    Public MININEW As String
    Public MINITITLE As String
    Public MINIVERSION As String
    Public NEWTITLE As String
    Public PROBLEMDESC As String
    Public UserDir As String
    Public GeoFormFlag As Short
    Public CurrentLeft As Single
    Public CurrentTop As Single
    Public LSSTEP(10) As Single
    Public CoorType As Short
    Public DimType As Short
    Public EnvType As Short
    Public GEOERROR(6) As Single
    Public GEOWARN(5) As Single
    Public MFLAG As Short
    Public NN As Short
    Public NP As Short
    Public NRSEG As Short
    Public NUMNODES As Short
    Public NSECTOR As Short
    Public NW As Short
    Public RSECWIRE As Short
    Public XW1 As Single
    Public YW1 As Single
    Public ZW1 As Single
    Public XW2 As Single
    Public YW2 As Single
    Public ZW2 As Single
    Public CWRad As Single
    Public RHMP As Single
    Public ZMP As Single
    Public CNWire As Short
    Public NSOURCE As Short
    Public SOURCEFLAG As Short
    Public IPWA As Short
    Public IPWZ As Short
    Public W(MP) As Short
    ''' <summary>
    ''' With MP = 10000 this is 10001 rows by 3 columns (second index 0 to 2).
    ''' </summary>
    Public C(MP, 2) As Short
    ''' <summary>
    ''' N and ND hold the same number of elements (4001 by 3) but in opposite index order, so N(i,
    ''' k) and ND(k, i) address matching shapes.
    ''' </summary>
    Public N(MW, 2) As Short
    Public ND(2, MW) As Short
    Public CAP(1, MW) As Short
    ''' <summary>
    ''' CR and CI share the MP bound and can be indexed in step.
    ''' </summary>
    Public CR(MP) As Single
    Public CI(MP) As Single
    ''' <summary>
    ''' A, CA, CB, CG and S all have bound MW (4001 entries each), so one index can walk them in
    ''' parallel.
    ''' </summary>
    Public A(MW) As Single
    Public IMAGMOM(MW) As Single
    Public VertIMAGMOM(MW) As Single
    Public CA(MW) As Single
    Public CB(MW) As Single
    Public CG(MW) As Single
    Public REALMOM(MW) As Single
    Public VertREALMOM(MW) As Single
    Public S(MW) As Single
    ''' <summary>
    ''' x, y and Z use the larger MS bound, giving 18001 entries each, indices 0 to 18000.
    ''' </summary>
    Public x(MS) As Single
    Public y(MS) As Single
    Public Z(MS) As Single
    Public J1(MW) As Short
    Public NS(MW) As Short
    Public MAzimuth As Single
    Public MZenith As Single
    Public PAZIMUTH As Single
    Public PAINCR As Single
    Public PANUM As Short
    Public PZENITH As Single
    Public PZINCR As Single
    Public PZNUM As Short
    Public PETA As Single
    Public PWMAG As Single
    Public PLMAG As Single
    Public NLOADS As Short
    ''' <summary>
    ''' These arrays have no size yet and are Nothing until ReDim'd; indexing one earlier throws a
    ''' NullReferenceException.
    ''' </summary>
    Public LCIRCUIT() As Short
    Public CLOAD() As Single
    Public DLOAD() As Single
    Public LPORT() As Short
    Public RLOAD() As Single
    Public XLOAD() As Single
    Public ICIR As Short
    Public CirTotal As Short
    Public MCIR As Short
    Public Resistivity As Single
    Public Inductance As Single
    Public WLoad As Short
    Public WireResistivity As Single
    Public ResisLoss As Single
    Public WLoaded(MW) As Short
    Public WResist(MW) As Single
    Public WInductance(MW) As Single
    Public NTRAN As Short
    Public TPORT() As Short
    Public TLENGTH() As Single
    Public FreqType As Short
    Public NIFREQ As Short
    Public NFREQ As Short
    Public NumberFreq As Short
    ''' <summary>
    ''' Every MNFREQ-bounded array has 201 entries, indices 0 to 200.
    ''' </summary>
    Public Efficiency(MNFREQ) As Single
    Public PowerInput(MNFREQ) As Single
    Public PowerLoss(MNFREQ) As Single
    Public PowerResistLoss(MNFREQ) As Single
    Public PowerNetLoss(MNFREQ) As Single
    Public MaxFreqSeg As Single
    Public NearVal As Single
    Public NDIMTYPE As Short
    Public NEARINCR As Short
    Public NEARTYPE As Short
    Public Nspheric As Short
    Public VDL As Single
    Public ListBoxValue2 As Single
    Public ListBoxValue3 As Single
    Public EFFSCALE As Short
    Public PATTYPE As Short
    ''' <summary>
    ''' With no explicit values, Spherical is 0 and Geographic is 1.
    ''' </summary>
    Public Enum pat : Spherical : Geographic : End Enum
    Public VSCALE As Single
    Public GDiel As Single
    Public GCon As Single
    Public BoundaryType As Short
    Public NM As Short
    Public NR As Short
    Public RR As Single
    Public CPORT1 As Short
    Public CPORT2 As Short
    Public IMAGLOAD As Single
    Public REALLOAD As Single
    Public ZO1 As Single
    Public ZO2 As Single
    Public DenCoeff As Short
    Public NumCoeff As Short
    Public NumInterpolate As Short
    Public NumSamples As Short
    Public LFREQ(MNFREQ) As Single
    Public SFREQ(MNFREQ) As Single
    Public TFREQ(MNFREQ) As Short
    Public NSFREQ(MNFREQ) As Short
    Public Zname As String
    Public TxZo As Single
    Public TxLineLength As Single
    Public TEXTINITIAL As String
    Public FILEACTION As Short
    ''' <summary>
    ''' VBFixedString only affects the Visual Basic file functions such as FilePut and FileGet,
    ''' which treat the string as exactly 80 characters; ordinary assignment does not pad or cut it.
    ''' </summary>
    <VBFixedString(80)> Public DIRNAME As String
    <VBFixedString(80)> Public FILENAME As String
    <VBFixedString(80)> Public TEMPNAME As String
    <VBFixedString(80)> Public FILENAME1 As String
    Public DIRTY As Short
    Public TABULARTYPE As Short
    Public NearContour As Short
    Public ChargeTotal As Short
    Public nChart As Short
    Public DISTYPE As Short
    ''' <summary>
    ''' The values are not contiguous (0, 1, 3, 4, 5, 7, 8, 9, 10), so a check against the lowest
    ''' and highest value would also accept 2 and 6; comparing against the named constants avoids
    ''' that.
    ''' </summary>
    Public Const DISADMIT As Short = 0, DISZ As Short = 1, DISCOUPLE As Short = 3, DISCURRENT As Short = 4, DISCHARGE As Short = 5, DISNFS As Short = 7, DISNFA As Short = 8, DISNRE As Short = 9, DISNRS As Short = 10
    Public NUMPLOT As Short
    Public PD1 As Short
    Public PD2 As Short
    Public PNUMB As Integer
    Public VIEWTYPE As Short
    Public WSEC As Short
    Public WI As Short
    Public ItemListBox2 As Short
    Public CURVE(10) As Short
    Public LEG(10) As String
    Public NORMVSWR As Single
    Public VSWRNorm As Single
    Public PIColor(9) As System.Drawing.Color
    Public maximum(1) As Single
    Public minimum(1) As Single
    Public BandwidthVSWR As Single
    Public BandwidthS11 As Single
    Public LMAXIMUM As Single
    Public LMINIMUM As Single
    Public TempDir As String
    Public NVAL1 As Single
    Public NVAL2 As Single
    Public PSUR As Single
    Public VSWRCircle As Single
    Public PLOTANGLE As Single
    ''' <summary>
    ''' A two-dimensional array with no bounds yet; it is Nothing until ReDim gives both dimensions.
    ''' </summary>
    Public PDATA(,) As Single
    Public ABSCISSA As String
    Public NUMLEGEND As String
    Public ORDINATE As String
    Public PTITLE As String
    Public FREQCHANGE(2) As Single
    Public INVFREQCHANGE(2) As Single
    ''' <summary>
    ''' DimChange is Double, while the neighbouring scale arrays are Single.
    ''' </summary>
    Public DimChange(4) As Double
    Public FREQUNIT(2) As String
    Public List1Selected As Short
    Public List2Selected As Short
    Public List3Selected As Short
    Public MPField As Short
    Public FU(4) As String
    Public PlotMaximum As Single
    Public PATTERNRADIAL As Single
    Public POWERLEVEL As Single
    Public RMSPEAK As Single
    Public DISPLAYTYPE As Short
    Public NTOWERS As Short
    ''' <summary>
    ''' The four MT-bounded arrays have 16 entries each and can be indexed in parallel.
    ''' </summary>
    Public FPORT(MT) As Short
    Public TowerNum(MT) As Short
    Public FLDMAG(MT) As Single
    Public FLDPHAS(MT) As Single
    ''' <summary>
    ''' Nothing until ReDim'd, like the other unsized arrays.
    ''' </summary>
    Public DIAGNOS() As Short
    Public ScaleMaxX As Single
    Public ScaleMaxY As Single
    Public LabelMaxX As String
    Public LabelMaxY As String
    Public CurrentTotal As Short
    Public NetTotal As Short
    ''' <summary>
    ''' NetPort1, NetPort2 and the six Y arrays all have bound MNet, giving 31 entries each, so one
    ''' index reaches matching entries.
    ''' </summary>
    Public NetPort1(MNet) As Short
    Public NetPort2(MNet) As Short
    Public NNetwork As Short
    Public Y11R(MNet) As Single
    Public Y11I(MNet) As Single
    Public Y12R(MNet) As Single
    Public Y12I(MNet) As Single
    Public Y22R(MNet) As Single
    Public Y22I(MNet) As Single
    Public NTxLines As Short
    ''' <summary>
    ''' TxPort1, TxPort2, TxLenZo and TxLength share the MTx bound (31 entries), so one index
    ''' reaches matching entries.
    ''' </summary>
    Public TxPort1(MTx) As Short
    Public TxPort2(MTx) As Short
    Public TxLenZo(MTx) As Single
    Public TxLength(MTx) As Single
    ''' <summary>
    ''' The bound MW * 2 evaluates to 8000, so DN and DDN are each 4 by 8001.
    ''' </summary>
    Public DN(3, MW * 2) As Single
    Public DDN(3, MW * 2) As Single
    ''' <summary>
    ''' These five MP-bounded arrays share one index range, 0 to 10000.
    ''' </summary>
    Public stype(MP) As Short
    Public MAG(MP) As Single
    Public PHASE(MP) As Single
    Public VPORT(MP) As Short
    Public VSECTOR(MP) As Short
    ''' <summary>
    ''' The one-dimensional arrays have 16 entries (MaxCIR = 15). The two-dimensional ones are 16 by
    ''' 19 (MCOM = 18), which is 304 cells each.
    ''' </summary>
    Public INODE(MaxCIR) As Short
    Public NCOM(MaxCIR) As Short
    Public NLO(MaxCIR) As Short
    Public NNODE(MaxCIR, MCOM) As Short
    Public PNODE(MaxCIR, MCOM) As Short
    Public ResType(MaxCIR, MCOM) As Short
    Public LAD(MaxCIR, MCOM) As Single
    Public LAN(MaxCIR, MCOM) As Single
    Public RVALUE(MaxCIR, MCOM) As Single
    ''' <summary>
    ''' NNEAR, NINCR and NINIT each have 4 entries, indices 0 to 3, while NPAT, PINCR and PINIT
    ''' below have 3.
    ''' </summary>
    Public NNEAR(3) As Short
    Public NINCR(3) As Single
    Public NINIT(3) As Single
    Public NPAT(2) As Short
    Public PINCR(2) As Single
    Public PINIT(2) As Single
    Public GroundType(1) As String
    ''' <summary>
    ''' H, T, U and v each hold 21 entries, indices 0 to 20.
    ''' </summary>
    Public H(20) As Single
    Public T(20) As Single
    Public U(20) As Single
    Public v(20) As Single
    ''' <summary>
    ''' FreqCalc has the same 201-entry range as the other MNFREQ-bounded frequency arrays.
    ''' </summary>
    Public FreqCalc(MNFREQ) As Single
End Module
