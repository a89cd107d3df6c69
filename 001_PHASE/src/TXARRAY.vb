Option Strict Off
Option Explicit On
''' <summary>
''' The transmit phased array model that TxPhasedArray and PTxParametric both run.
''' </summary>
Module TXARRAY
    Public TxNumElements As Single
    Public TxTotalCost As Single '($K)
    Public TxArraySize As Single '(ft^2)
    Public TxSpacing As Single 'element spacing in wavelengths at PTxFreqLow
    Public TxError As Short

    ''' <summary>
    ''' Reads PEIRP, PTxElementEIRP, PTxFreqLow, PTxFreqHigh, PTxCost, PTxScanAngle, TxLattice and
    ''' IArrayType (1 mechanical, else superdirectivity) and leaves its results in TxNumElements,
    ''' TxTotalCost, TxArraySize and TxSpacing. TxError is 2 after a trapped error.
    ''' </summary>
    Public Sub TxArrayAnalysis()
        On Error GoTo TxArrayAnalysisError
        Dim N As Integer
        Dim x, CellLow, CellHigh As Single
        TxError = 0
        ' A coherent array's EIRP grows as N^2 (N times the power, N times the gain), hence /20:
        ' 35 dBW from 10.5169 dBW elements is 10^1.2242 = 16.75, rounded up to 17.
        N = Int(10 ^ ((PEIRP - PTxElementEIRP) / 20) + 0.99)
        ' Grating-lobe spacing in wavelengths for the scan angle: 1 at broadside, 0.5 at 90 deg.
        x = 1 / (1 + Math.Sin(PTxScanAngle * 4 * Math.Atan(1) / 180))
        ' Cell areas (m^2) at the lowest and highest frequencies; 0.2997925 m GHz is c.
        CellLow = (x * 0.2997925 / PTxFreqLow) ^ 2
        CellHigh = (x * 0.2997925 / PTxFreqHigh) ^ 2
        If TxLattice = 1 Then 'HEXAGONAL cell, sqrt(3)/2 of the square one
            CellLow = Math.Sqrt(3) * CellLow / 2
            CellHigh = Math.Sqrt(3) * CellHigh / 2
        End If
        If IArrayType = 1 Then 'MECHANICAL: the low-frequency aperture refilled at high-frequency spacing
            TxArraySize = N * CellLow
            N = Int(TxArraySize / CellHigh + 0.99)
            TxSpacing = x
        Else 'SUPERDIRECTIVITY: the element count kept at high-frequency spacing
            TxArraySize = N * CellHigh
            TxSpacing = x * (PTxFreqLow / PTxFreqHigh)
        End If
        TxNumElements = N
        ' Each element radiates 10^(EIRP/10) W of EIRP at PTxCost dollars a watt.
        TxTotalCost = N * 10 ^ (PTxElementEIRP / 10) * PTxCost / 1000 '($K)
        TxArraySize = TxArraySize / 0.3048 / 0.3048 '(ft^2)
        Exit Sub
TxArrayAnalysisError:
        TxError = 2
        Msg = "Error in " & MERR
        MessageBox.Show(Msg, MERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub
End Module
