' Stand-in for MBPE.EXE, MININEC GOLD's impedance interpolation program (model-based parameter
' estimation; not to be had here), written from its caller mbpe.vb. Called as MBPE.EXE "<folder>
' (quote left open); reads imped.in there (NumCoeff, DenCoeff, NumSamples; NumInterpolate; f, R, X
' samples) and writes IMPED.OUT there: NumInterpolate + 1 rows f, R, X evenly spaced over the
' sampled band, then the numerator coefficients n0..nN and the denominator coefficients d1..dD
' (d0 = 1) as (Re, Im) pairs of the rational function Z(f) = N(f) / D(f) (powers of f in the
' file's frequency unit) that passes exactly through the samples: the complex linear system
' N(fi) - Zi * (D(fi) - 1) = Zi, solved by Gaussian elimination with pivoting (f scaled by the
' largest sample frequency while solving).
Option Strict Off
Option Explicit On
Imports System.Math
Imports System.Numerics

Module MBPE
    Sub Main()
        Dim D As String = Replace(Replace(Trim(Join(Environment.GetCommandLineArgs().Skip(1).ToArray(), " ")), Chr(34), ""), "\", "/")
        If Not D.EndsWith("/") Then D = D & "/"
        Dim NC, DC, N, NI, I, J, K, P As Short
        Dim R, X, FM, F As Double
        FileOpen(1, D & "imped.in", OpenMode.Input)
        Input(1, NC) : Input(1, DC) : Input(1, N) : Input(1, NI)
        Dim FQ(N - 1) As Double, Z(N - 1), C(N - 1), M(N - 1, N) As Complex
        For I = 0 To N - 1
            Input(1, FQ(I)) : Input(1, R) : Input(1, X)
            Z(I) = New Complex(R, X)
            FM = Max(FM, Abs(FQ(I)))
        Next I
        FileClose(1)

        For I = 0 To N - 1 ' row i: n0 + n1 x + ... - Z (d1 x + ...) = Z, x = f / FM
            For K = 0 To NC : M(I, K) = (FQ(I) / FM) ^ K : Next K
            For K = 1 To DC : M(I, NC + K) = -Z(I) * (FQ(I) / FM) ^ K : Next K
            M(I, N) = Z(I)
        Next I
        For K = 0 To N - 1
            P = K
            For I = K + 1 To N - 1
                If M(I, K).Magnitude > M(P, K).Magnitude Then P = I
            Next I
            For J = K To N
                Dim T As Complex = M(K, J) : M(K, J) = M(P, J) : M(P, J) = T
            Next J
            For I = K + 1 To N - 1
                Dim Q As Complex = M(I, K) / M(K, K)
                For J = K To N : M(I, J) = M(I, J) - Q * M(K, J) : Next J
            Next I
        Next K
        For I = N - 1 To 0 Step -1
            C(I) = M(I, N)
            For J = I + 1 To N - 1 : C(I) = C(I) - M(I, J) * C(J) : Next J
            C(I) = C(I) / M(I, I)
        Next I
        For K = 0 To NC : C(K) = C(K) / FM ^ K : Next K ' back to powers of f
        For K = 1 To DC : C(NC + K) = C(NC + K) / FM ^ K : Next K

        FileOpen(2, D & "IMPED.OUT", OpenMode.Output)
        For J = 0 To NI
            F = FQ.Min() + (FQ.Max() - FQ.Min()) * J / NI
            Dim NF As Complex = 0, DF As Complex = 0
            For K = NC To 0 Step -1 : NF = NF * F + C(K) : Next K
            For K = DC To 1 Step -1 : DF = (DF + C(NC + K)) * F : Next K
            Dim ZF As Complex = NF / (DF + 1)
            WriteLine(2, F, ZF.Real, ZF.Imaginary)
        Next J
        For K = 0 To N - 1 : WriteLine(2, C(K).Real, C(K).Imaginary) : Next K
        FileClose(2)
    End Sub
End Module
