' Stand-in for ZFOOT.EXE, MININEC GOLD's tower footing impedance program (not to be had here),
' written from its caller FOOTING.vb. Called as ZFOOT.EXE "<folder> (quote left open); reads
' ZFOOT.IN there (SIGMA mmhos/m, EPSILON; SIDE, AFOOT in DimType units; DimType; NIFREQ; NIFREQ
' lines f MHz, step, count, type) and writes the table ZFOOT.OUT there.
' Model: the tower's four legs are hemispherical electrodes of the footing radius a at the corners
' of a square of side s, in soil of complex conductivity k = sigma + j*omega*eps0*epsr. A
' hemisphere has R(a) = 1/(2*pi*k*a), two legs d apart a mutual R(d) = 1/(2*pi*k*d); the four legs
' in parallel with equal currents give Z = (R(a) + 2*R(s) + R(s*sqrt2)) / 4.
Option Strict Off
Option Explicit On
Imports System.Math
Imports System.Numerics

Module ZFOOT
    Function E(ByVal X As Double) As String
        E = Format(X, "0.00000E+00")
    End Function

    Sub Main()
        Dim D As String = Replace(Replace(Trim(Join(Environment.GetCommandLineArgs().Skip(1).ToArray(), " ")), Chr(34), ""), "\", "/")
        If Not D.EndsWith("/") Then D = D & "/"
        Dim SIGMA, EPSILON, SIDE, AFOOT, F0, SF, LF1 As Double
        Dim DimType, NIFREQ, NS, TF As Short
        Dim FR As New List(Of Double)
        FileOpen(1, D & "ZFOOT.IN", OpenMode.Input)
        Input(1, SIGMA) : Input(1, EPSILON) : Input(1, SIDE) : Input(1, AFOOT) : Input(1, DimType) : Input(1, NIFREQ)
        For I As Short = 1 To NIFREQ ' expanded as FREQUENCY.vb does: at most 30, sorted, no repeats
            Input(1, F0) : Input(1, SF) : Input(1, NS) : Input(1, TF)
            If I = 1 Then LF1 = F0
            For J As Short = 0 To NS - 1
                If FR.Count < 30 Then FR.Add(If(TF = 0, F0 + SF * J, F0 * SF ^ J))
            Next J
        Next I
        FileClose(1)
        FR = FR.Distinct().OrderBy(Function(V) V).ToList()
        ' DimChange of SAVELOAD.vb/FREQUENCY.vb: metres, cm, feet, inches, degrees at LFREQ(1)
        Dim DC As Double = {1.0#, 0.01, 0.3048006096, 0.0254000508, 299.8 / LF1 / 360}(DimType)
        Dim S As Double = SIDE * DC, A As Double = AFOOT * DC

        FileOpen(2, D & "ZFOOT.OUT", OpenMode.Output)
        PrintLine(2, "TOWER FOOTING IMPEDANCE")
        PrintLine(2, "soil conductivity " & SIGMA & " mmhos/m, relative permittivity " & EPSILON)
        PrintLine(2, "tower side " & E(S) & " m, leg footing radius " & E(A) & " m")
        PrintLine(2, "four hemispherical legs in parallel: Z = (R(a) + 2 R(side) + R(side*sqrt2))/4")
        PrintLine(2, "")
        PrintLine(2, "freq (MHz)", "R (ohms)", "X (ohms)", "|Z| (ohms)")
        For Each F As Double In FR
            Dim K As New Complex(SIGMA * 0.001, 2 * PI * F * 1000000.0# * 8.854187817E-12 * EPSILON)
            Dim Z As Complex = (1 / A + 2 / S + 1 / (S * Sqrt(2))) / (8 * PI * K)
            PrintLine(2, E(F), E(Z.Real), E(Z.Imaginary), E(Z.Magnitude))
        Next F
        FileClose(2)
    End Sub
End Module
