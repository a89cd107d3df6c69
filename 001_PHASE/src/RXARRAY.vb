Option Strict Off
Option Explicit On
''' <summary>
''' Receive array sizing shared by RxPhasedArray and PRxParametric, and the results it leaves.
''' </summary>
Module RXARRAY
    Public NumElements As Single
    Public TotalCost As Single
    Public ArraySize As Single
    ' Degrees to radians, pi/180.
    Public CDR As Single = 4 * Math.Atan(1) / 180

    ''' <summary>
    ''' Reads the PRx values and IArrayType, and leaves its results in NumElements, TotalCost and
    ''' ArraySize. A trapped error sets PAError to 2.
    ''' </summary>
    Public Sub RxArrayAnalysis(ByRef PAError As Short)
        'Calculate Rx Array Parameters *************************************************************************************
        'Computes the number of elements, the total cost and the array size
        'Errors trapped
        On Error GoTo RxArrayAnalysisError
        Dim NumElementsI As Integer
        Dim GainElement, lob, NumElementsSingle As Single
        Dim x, hib, AntennaSpacing As Single
        Dim SuperdirectivePriceIncrement, SuperdirectiveSpacing As Single
        Dim YSpace As Single
        Dim SQYSpace As Single
        Dim SystemTempdB As Single

        ' This subroutine performs the Receive Phased Array parameter analysis.

        SystemTempdB = 10 * Math.Log10(PRxTemp)

        ' The element count in dB is G/T plus system temperature in dB minus element gain. With 10
        ' dB/K, 100 K (20 dB) and a 5 dB element, this is 25 dB.
        NumElementsSingle = PRxGT + SystemTempdB - PRxElementGain '(converted to dB)

        ' Rounds up to whole elements unless the fraction is under 0.01. For example, 25 dB gives
        ' 10^2.5 = 316.23, which is stored as 317.
        NumElements = Int(10 ^ (NumElementsSingle / 10) + 0.99) '(check for minimum number of elements)

        GainElement = 10 ^ (PRxElementGain / 10)

        ' 0.2997925 is the speed of light in metres times GHz, so this is the wavelength in
        ' metres; 3 GHz gives about 0.0999 m.
        lob = 0.2997925 / PRxFreqLow

        hib = 0.2997925 / PRxFreqHigh

        ' Spacing in wavelengths for the scan angle, the usual grating-lobe limit: 1 at broadside,
        ' 0.667 at 30 degrees and 0.5 at 90 degrees.
        x = 1 / (1 + Math.Sin(PRxScanAngle * CDR))

        ' x times a wavelength in metres gives metres, so YSpace is square metres per element. The
        ' square-feet conversion at the end relies on that.
        AntennaSpacing = x * lob  'ELEMENT SPACING at PRxFreqLow
        YSpace = AntennaSpacing * AntennaSpacing 'ELEMENT AREA at PRxFreqLow in wavelengths squared

        If PRxLattice = 1 Then 'HEXAGONAL
            ' A hexagonal cell is √3/2, about 0.866, of the square cell area for the same spacing.
            YSpace = Math.Sqrt(3) * YSpace / 2  'AREA OF HEXAGON IN WAVELENGTHS SQUARED #2
        End If 'END HEXAGONAL

        ' The total aperture area is sized from the low-frequency cell; the high-frequency cell is
        ' computed next.
        SQYSpace = YSpace * NumElements        'ARRAY SIZE in WAVELENGTHS SQUARED

        AntennaSpacing = x * hib  'ELEMENT SPACING at PRxFreqHigh
        YSpace = AntennaSpacing * AntennaSpacing 'ELEMENT AREA at PRxFreqHigh in wavelengths squared

        If PRxLattice = 1 Then 'HEXAGONAL
            YSpace = Math.Sqrt(3) * YSpace / 2  'AREA OF HEXAGON IN WAVELENGTHS SQUARED #2
        End If 'END HEXAGONAL

        ' Mechanical keeps the low-frequency aperture and refills it with high-frequency cells, so
        ' the count grows by (fHigh/fLow)^2. A 2 to 4 GHz band gives four times the elements.
        If IArrayType = 1 Then  'MECHANICAL ARRAY
            ArraySize = SQYSpace
            NumElementsI = Int(ArraySize / YSpace + 0.99) 'NUM ELEMENTS POSITIVE INT.
        Else
            'SUPERDIRECTIVITY ARRAY
            NumElementsI = NumElements
            ' Superdirectivity keeps the gain-based count and packs it at high-frequency spacing,
            ' so the area shrinks by (fLow/fHigh)^2.
            ArraySize = NumElements * YSpace
            SuperdirectiveSpacing = x
            x = SuperdirectiveSpacing * (PRxFreqLow / PRxFreqHigh)  'spacing increases as freq. raised
        End If

        ' Replaces the gain-based count with the count for this architecture, which is what the
        ' table reports.
        NumElements = NumElementsI
        ' Cost is in thousands of dollars: 317 elements at $500 give 158.5.
        TotalCost = NumElementsI * PRxCostElement / 1000 '($K)
        ' Converts square metres to square feet at 0.3048 m per foot.
        ArraySize = ArraySize / 0.3048 / 0.3048 '(ft^2)

        Exit Sub
RxArrayAnalysisError:
        ' 2 tells Parametric_Analysis to stop the sweep and close the report.
        PAError = 2
        Msg = "Error in " & MERR
        System.Windows.Forms.MessageBox.Show(Msg, MERR, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
    End Sub
End Module
