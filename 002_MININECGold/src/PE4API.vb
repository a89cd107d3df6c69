' Gathers, in one VB module, the integer codes, two native entry points and the interop structures
' that Visual Basic code uses to drive the charting DLL named in the Declare statements. The PEP_
' constants form one numeric space of identifiers, mostly in the range 2100 to 4060. The other
' prefixes are small value sets, usually zero-based, whose numbers repeat across sets and even
' within one prefix, so a value only has meaning next to the identifier it is used with. The
' structures mirror fixed native layouts, and those holding arrays need the arrays created before
' use, through Initialize where one exists. Nothing here keeps state or needs a call order beyond
' that.
Imports System.Runtime.InteropServices

''' <summary>
''' Members of a VB Module are implicitly Shared and need no qualification, so any file in the
''' project reaches these constants, Declares and structures by bare name. Changing a value here
''' changes it for every caller at once, with no compile-time warning.
''' </summary>
Module PE4API


    ''' <summary>
    ''' The Public Const lines carry no As clause, and every literal among them is a small whole
    ''' number that fits in a 32-bit Integer. That is the width the Declare signatures and the
    ''' structure fields below use.
    ''' </summary>
    Public Const FIRST_DEFAULT_TAB = 0
    ''' <summary>
    ''' PEDP_ has three values rather than two: 0 and 1 form the ENABLED and DISABLED pair, and 2 is
    ''' a separate INSIDE_TOP choice. Code that treats this setting as a Boolean would misread 2.
    ''' </summary>
    Public Const PEDP_ENABLED = 0
    Public Const PEDP_DISABLED = 1
    Public Const PEDP_INSIDE_TOP = 2
    ''' <summary>
    ''' PETLT_, PEDLT_ and PEMLT_ are separate zero-based sets declared back to back. Their small
    ''' numbers overlap freely, for example 1 is PETLT_12HR_NO_AM_PM, PEDLT_1_CHAR and PEMLT_1_CHAR
    ''' at once.
    ''' </summary>
    Public Const PETLT_12HR_AM_PM = 0
    Public Const PETLT_12HR_NO_AM_PM = 1
    Public Const PETLT_24HR = 2
    ''' <summary>
    ''' The PEDLT_ prefix is used again further down by PEDLT_PERCENTAGE = 0 and PEDLT_VALUE = 1.
    ''' The integer 0 is therefore both PEDLT_3_CHAR and PEDLT_PERCENTAGE, and only the receiving
    ''' identifier decides which reading applies.
    ''' </summary>
    Public Const PEDLT_3_CHAR = 0
    Public Const PEDLT_1_CHAR = 1
    Public Const PEDLT_NO_DAY_PROMPT = 2
    Public Const PEDLT_NO_DAY_NUMBER = 3
    Public Const PEMLT_3_CHAR = 0
    Public Const PEMLT_1_CHAR = 1
    Public Const PEMLT_NO_MONTH_PROMPT = 2
    ''' <summary>
    ''' The first PEHS_ set, values 0 to 5, overlaps the later PEHS_ set that runs from PEHS_NONE =
    ''' 0 to PEHS_TABLEANNOTATION19 = 42. For instance PEHS_HORIZONTAL and PEHS_NONE are both 0, and
    ''' PEHS_VERTICAL and PEHS_SUBSET are both 1.
    ''' </summary>
    Public Const PEHS_HORIZONTAL = 0
    Public Const PEHS_VERTICAL = 1
    Public Const PEHS_FDIAGONAL = 2
    Public Const PEHS_BDIAGONAL = 3
    Public Const PEHS_CROSS = 4
    Public Const PEHS_DIAGCROSS = 5
    ''' <summary>
    ''' PEGS_ is also reused below for PEGS_THIN through PEGS_ONEPIXEL (0 to 4). PEGS_VERTICAL here
    ''' and PEGS_THICK there are both 1, so the two sets cannot be told apart by value.
    ''' </summary>
    Public Const PEGS_NO_GRADIENT = 0
    Public Const PEGS_VERTICAL = 1
    Public Const PEGS_HORIZONTAL = 2
    ''' <summary>
    ''' PEBS_ values run 0 to 9. 0 is PEBS_NO_BMP, 1 and 2 are the stretched and tiled forms, and 3
    ''' to 9 are the seven anchored BITBLT positions. PEBS_SMALL, PEBS_MEDIUM and PEBS_LARGE later
    ''' reuse 0 to 2 under the same prefix.
    ''' </summary>
    Public Const PEBS_NO_BMP = 0
    Public Const PEBS_STRETCHBLT = 1
    Public Const PEBS_TILED_BITBLT = 2
    Public Const PEBS_BITBLT_TOP_LEFT = 3
    Public Const PEBS_BITBLT_TOP_CENTER = 4
    Public Const PEBS_BITBLT_TOP_RIGHT = 5
    Public Const PEBS_BITBLT_BOTTOM_LEFT = 6
    Public Const PEBS_BITBLT_BOTTOM_CENTER = 7
    Public Const PEBS_BITBLT_BOTTOM_RIGHT = 8
    Public Const PEBS_BITBLT_CENTER = 9
    ''' <summary>
    ''' After PEQS_NO_STYLE = 0, the twelve styles are laid out as three shades of four variants
    ''' each, always in the order INSET, SHADOW, LINE, NO_BORDER. The value is therefore 1 + 4 ×
    ''' shade + variant, with shade 0 to 2 for LIGHT, MEDIUM, DARK. For example medium (1) with line
    ''' (2) gives 1 + 4 + 2 = 7, which is PEQS_MEDIUM_LINE.
    ''' </summary>
    Public Const PEQS_NO_STYLE = 0
    Public Const PEQS_LIGHT_INSET = 1
    Public Const PEQS_LIGHT_SHADOW = 2
    Public Const PEQS_LIGHT_LINE = 3
    Public Const PEQS_LIGHT_NO_BORDER = 4
    Public Const PEQS_MEDIUM_INSET = 5
    Public Const PEQS_MEDIUM_SHADOW = 6
    Public Const PEQS_MEDIUM_LINE = 7
    Public Const PEQS_MEDIUM_NO_BORDER = 8
    Public Const PEQS_DARK_INSET = 9
    Public Const PEQS_DARK_SHADOW = 10
    Public Const PEQS_DARK_LINE = 11
    Public Const PEQS_DARK_NO_BORDER = 12
    ''' <summary>
    ''' These fifteen identifiers come in three runs of five consecutive numbers, one run each for
    ''' DESK, GRAPH and TABLE. Each run holds the same five members in the same order, so the GRAPH
    ''' identifier is the DESK one plus 5 and the TABLE identifier is the DESK one plus 10. For
    ''' example PEP_nDESKBMPSTYLE 2691 + 5 = 2696 is PEP_nGRAPHBMPSTYLE, and + 10 = 2701 is
    ''' PEP_nTABLEBMPSTYLE.
    ''' </summary>
    Public Const PEP_dwDESKGRADIENTSTART = 2687
    Public Const PEP_dwDESKGRADIENTEND = 2688
    Public Const PEP_nDESKGRADIENTSTYLE = 2689
    Public Const PEP_szDESKBMPFILENAME = 2690
    Public Const PEP_nDESKBMPSTYLE = 2691
    Public Const PEP_dwGRAPHGRADIENTSTART = 2692
    Public Const PEP_dwGRAPHGRADIENTEND = 2693
    Public Const PEP_nGRAPHGRADIENTSTYLE = 2694
    Public Const PEP_szGRAPHBMPFILENAME = 2695
    Public Const PEP_nGRAPHBMPSTYLE = 2696
    Public Const PEP_dwTABLEGRADIENTSTART = 2697
    Public Const PEP_dwTABLEGRADIENTEND = 2698
    Public Const PEP_nTABLEGRADIENTSTYLE = 2699
    Public Const PEP_szTABLEBMPFILENAME = 2700
    Public Const PEP_nTABLEBMPSTYLE = 2701
    ''' <summary>
    ''' PEBG_TRANSPARENT is a lone value of 1 with no sibling in its prefix. It sits among PEP_
    ''' identifiers but belongs to the small-value kind, not to the identifier space.
    ''' </summary>
    Public Const PEBG_TRANSPARENT = 1
    ''' <summary>
    ''' The four identifiers 2683 to 2686 are consecutive and sit just below the gradient block that
    ''' starts at 2687.
    ''' </summary>
    Public Const PEP_bPNGISTRANSPARENT = 2683
    Public Const PEP_dwPNGTRANSPARENTCOLOR = 2684
    Public Const PEP_bPNGISINTERLACED = 2685
    Public Const PEP_nJPGQUALITY = 2686
    ''' <summary>
    ''' PEP_bDISABLE3DSHADOW lies at 3927, far from the drop-shadow run that follows (2679 to 2682).
    ''' Identifiers in this module are grouped by topic in the source, not by number, so look up the
    ''' literal rather than guessing it from its neighbours.
    ''' </summary>
    Public Const PEP_bDISABLE3DSHADOW = 3927
    Public Const PEP_nDROPSHADOWOFFSETX = 2679
    Public Const PEP_nDROPSHADOWOFFSETY = 2680
    Public Const PEP_nDROPSHADOWSTEPS = 2681
    Public Const PEP_nDROPSHADOWWIDTH = 2682
    ''' <summary>
    ''' 2677 and 2678 continue the descending run 2682, 2681 … down to 2677, and the menu entries
    ''' below pick up again from 2676 down to 2671.
    ''' </summary>
    Public Const PEP_nHIDEINTERSECTINGTEXT = 2678
    Public Const PEP_bSTOP = 2677
    ''' <summary>
    ''' The MENU identifiers are scattered across several number ranges: 2640 to 2676, 2702, 3164 to
    ''' 3170, 3430 to 3432, 3696, 3925 to 3926 and 4058 to 4060. A new menu identifier cannot be
    ''' placed by counting from an existing one.
    ''' </summary>
    Public Const PEP_nBITMAPGRADIENTMENU = 2702
    Public Const PEP_bBitmapGradientMode = 2703
    Public Const PEP_nLONGXAXISTICKMENU = 2674
    Public Const PEP_nLONGYAXISTICKMENU = 2673
    Public Const PEP_nQuickStyle = 2672
    Public Const PEP_nQuickStyleMENU = 2671
    Public Const PEP_nVIEWINGSTYLEMENU = 2640
    Public Const PEP_nFONTSIZEMENU = 2641
    Public Const PEP_nDATAPRECISIONMENU = 2642
    Public Const PEP_nDATASHADOWMENU = 2643
    Public Const PEP_bSEPARATORMENU = 2654
    Public Const PEP_nMAXIMIZEMENU = 2655
    Public Const PEP_nCUSTOMIZEDIALOGMENU = 2656
    Public Const PEP_nEXPORTDIALOGMENU = 2657
    Public Const PEP_nHELPMENU = 2658
    Public Const PEP_nBORDERTYPEMENU = 2659
    Public Const PEP_nShowLegend = 2660
    Public Const PEP_nLegendLocationMENU = 2661
    Public Const PEP_nShowTableAnnotations = 2662
    Public Const PEP_nMULTIAXISSTYLEMENU = 2663
    Public Const PEP_nFIXEDFONTMENU = 2664
    Public Const PEP_bSHOWALLTABLEANNOTATIONS = 2665
    Public Const PEP_bShowLegend = 2666
    ''' <summary>
    ''' PEP_naCUSTOMMENU, PEP_naCUSTOMMENUSTATE, PEP_naCUSTOMMENULOCATION and PEP_szaCUSTOMMENUTEXT
    ''' are the consecutive run 2667 to 2670. By their names, the PECMS_ values (0 and 1) and the
    ''' PECML_ values (0 to 3) declared further down go with the state and location members.
    ''' </summary>
    Public Const PEP_naCUSTOMMENU = 2667
    Public Const PEP_naCUSTOMMENUSTATE = 2668
    Public Const PEP_naCUSTOMMENULOCATION = 2669
    Public Const PEP_szaCUSTOMMENUTEXT = 2670
    ''' <summary>
    ''' 2675 and 2676 fill the gap left between PEP_nLONGXAXISTICKMENU (2674) and PEP_bSTOP (2677).
    ''' </summary>
    Public Const PEP_nLASTMENUINDEX = 2675
    Public Const PEP_nLASTSUBMENUINDEX = 2676
    Public Const PEP_nGRIDLINEMENU = 3164
    Public Const PEP_nPLOTMETHODMENU = 3165
    Public Const PEP_nGridInFrontMENU = 3166
    Public Const PEP_nTREATCOMPARISONSMENU = 3167
    Public Const PEP_nMarkDataPointSMENU = 3168
    Public Const PEP_nSHOWANNOTATIONSMENU = 3169
    Public Const PEP_nUNDOZOOMMENU = 3170
    Public Const PEP_nGRAPHPLUSTABLEMENU = 3430
    Public Const PEP_nFORCEVERTPOINTSMENU = 3431
    Public Const PEP_nTABLEWHATMENU = 3432
    Public Const PEP_nINCLUDEDATALABELSMENU = 3696
    ''' <summary>
    ''' These are the TX variants of the zoom bounds. The plain X pair sits elsewhere, at
    ''' PEP_fZOOMMINX 3248 and PEP_fZOOMMAXX 3249, so the two pairs are not a fixed distance apart.
    ''' </summary>
    Public Const PEP_fZOOMMINTX = 3697
    Public Const PEP_fZOOMMAXTX = 3698
    Public Const PEP_nShowBoundingBoxMENU = 4058
    Public Const PEP_nROTATIONMENU = 4059
    Public Const PEP_nCONTOURMENU = 4060
    Public Const PEP_nPERCENTORVALUEMENU = 3925
    Public Const PEP_nGROUPPERCENTMENU = 3926
    ''' <summary>
    ''' The four image-adjust identifiers run left, right, top, bottom (2982 to 2985). That is not
    ''' the left, top, right, bottom order of the Rect and HOTSPOTDATA fields below, so they should
    ''' be matched by name, not by position.
    ''' </summary>
    Public Const PEP_nImageAdjustLeft = 2982
    Public Const PEP_nImageAdjustright = 2983
    Public Const PEP_nImageAdjustTop = 2984
    Public Const PEP_nImageAdjustBottom = 2985
    Public Const PEP_bMODALDIALOGS = 2978
    Public Const PEP_bMODELESSONTOP = 2979
    Public Const PEP_bMODELESSAUTOCLOSE = 2980
    Public Const PEP_nDIALOGRESULT = 2981
    Public Const PEP_fPOINTPADDING = 3427
    Public Const PEP_fPOINTPADDINGAREA = 3428
    Public Const PEP_fPOINTPADDINGBAR = 3429
    ''' <summary>
    ''' Y, RY and X sit at 3160, 3161 and 3163, with PEP_structCUSTOMGRIDNUMBERS taking 3162 between
    ''' them. TX and Z were placed far off, at 3695 and 4055. PEP_structCUSTOMGRIDNUMBERS shares its
    ''' stem with the 64-byte CUSTOMGRIDNUMBERS structure declared at the end of the module.
    ''' </summary>
    Public Const PEP_bCUSTOMGRIDNUMBERSY = 3160
    Public Const PEP_bCUSTOMGRIDNUMBERSRY = 3161
    Public Const PEP_bCUSTOMGRIDNUMBERSX = 3163
    Public Const PEP_bCUSTOMGRIDNUMBERSTX = 3695
    Public Const PEP_structCUSTOMGRIDNUMBERS = 3162
    Public Const PEP_bCUSTOMGRIDNUMBERSZ = 4055
    Public Const PEP_nTICKSTYLE = 3158
    Public Const PEP_dwTICKCOLOR = 3159
    ''' <summary>
    ''' 3155, 3156 and 3157 are declared in reverse numeric order here. Only the literal values
    ''' matter, not the order of the lines.
    ''' </summary>
    Public Const PEP_naPOINTTYPES = 3156
    Public Const PEP_naSUBSETFORPOINTTYPES = 3157
    Public Const PEP_naSUBSETFORPOINTCOLORS = 3155
    Public Const PEP_nZoomStyle = 3154
    Public Const PEP_nSHOWPIELABELS = 3921
    Public Const PEP_bSHOWPIELEGEND = 3922
    Public Const PEP_nSLICEHATCHING = 3923
    Public Const PEP_nSLICESTARTLOCATION = 3924
    Public Const PEP_nMULTIAXISSEPARATORSIZE = 3153
    Public Const PEP_nCURSORPROMPTLOCATION = 3152
    Public Const PEP_szaMULTIAXISTITLES = 3150
    ''' <summary>
    ''' 2975 and 2976 sit next to 2977 (PEP_nWORKINGTABLE) further down, while 3147 to 3153 are
    ''' interleaved among them in the source.
    ''' </summary>
    Public Const PEP_nStyle = 2975
    Public Const PEP_bNOsMARTTABLEPLACEMENT = 2976
    Public Const PEP_nsMARTLEGENDTHRESHOLD = 3148
    Public Const PEP_nMULTIAXISSTYLE = 3149
    Public Const PEP_bFLOATINGBARS = 3151
    Public Const PEP_bSimpleLine = 2973
    Public Const PEP_bSimplepointlegendLine = 2974
    Public Const PEP_bDISABLESORTPLOTMETHODS = 3147
    Public Const PEP_nWORKINGTABLE = 2977
    ''' <summary>
    ''' The table-annotation block uses 2950 to 2972. 2967 is left out, so PEP_bShow is 2968 rather
    ''' than PEP_nTAAXISLOCATION + 1.
    ''' </summary>
    Public Const PEP_nRows = 2951
    Public Const PEP_nColumns = 2952
    Public Const PEP_naTATYPE = 2953
    Public Const PEP_szaTATEXT = 2954
    Public Const PEP_dwaTACOLOR = 2955
    Public Const PEP_naTAHOTSPOT = 2956
    Public Const PEP_nHeaderRows = 2957
    Public Const PEP_bTAHEADERCOLUMN = 2958
    Public Const PEP_naTACOLUMNWIDTH = 2959
    Public Const PEP_nTAHEADERORIENTATION = 2960
    Public Const PEP_nLocation = 2961
    Public Const PEP_nBorder = 2962
    Public Const PEP_dwBackColor = 2963
    Public Const PEP_dwForeColor = 2964
    Public Const PEP_nTextSize = 2965
    Public Const PEP_nTAAXISLOCATION = 2966
    Public Const PEP_bShow = 2968
    Public Const PEP_naTAJUSTIFICATION = 2969
    Public Const PEP_szTAFONT = 2970
    Public Const PEP_szaTAFONTS = 2971
    Public Const PEP_nDELIMITER = 2950
    Public Const PEP_bDISABLESYMBOLFIX = 2972
    Public Const PEP_nAXISSIZEY = 3143
    Public Const PEP_nAXISLOCATIONY = 3144
    Public Const PEP_nAXISSIZERY = 3145
    Public Const PEP_nAXISLOCATIONRY = 3146
    ''' <summary>
    ''' The five FONTSIZE…CNTL identifiers are the consecutive run 2945 to 2949.
    ''' PEP_fFONTSIZEGLOBALCNTL (2634) and PEP_fFONTSIZEAXISCNTL (3041) share the naming pattern but
    ''' live elsewhere.
    ''' </summary>
    Public Const PEP_fFONTSIZEMSCNTL = 2945
    Public Const PEP_fFONTSIZEMBCNTL = 2946
    Public Const PEP_fFONTSIZEGNCNTL = 2947
    Public Const PEP_fFONTSIZECPCNTL = 2948
    Public Const PEP_fFONTSIZEALCNTL = 2949
    Public Const PEP_bFIXEDLINETHICKNESS = 3140
    Public Const PEP_bFIXEDSPMWIDTH = 3141
    Public Const PEP_fDASHLINETHICKNESS = 3142
    Public Const PEP_naHORZLINEANNOTHOTSPOT = 3138
    Public Const PEP_naVERTLINEANNOTHOTSPOT = 3139
    ''' <summary>
    ''' PEP_nTIMELABELTYPE, PEP_nDAYLABELTYPE and PEP_nMONTHLABELTYPE (3134 to 3136) share their
    ''' name stems with the PETLT_, PEDLT_ and PEMLT_ value sets at the top of the module.
    ''' </summary>
    Public Const PEP_nYEARMONTHDAYPROMPT = 3133
    Public Const PEP_nTIMELABELTYPE = 3134
    Public Const PEP_nDAYLABELTYPE = 3135
    Public Const PEP_nMONTHLABELTYPE = 3136
    Public Const PEP_nYEARLABELTYPE = 3137
    Public Const PEP_dwaAPPENDPOINTCOLORS = 3132
    Public Const PEP_bDISABLECLIPPING = 2944
    Public Const PEP_faWORKINGAXESPROPORTIONS = 3131
    Public Const PEP_nBorderTypes = 2943
    Public Const PEP_bDATETIMESHOWSECONDS = 3129
    ''' <summary>
    ''' 3127 and 3128 carry a struct prefix, but no structure with a matching name is declared in
    ''' this module.
    ''' </summary>
    Public Const PEP_structSPRINGDAYLIGHT = 3127
    Public Const PEP_structFALLDAYLIGHT = 3128
    ''' <summary>
    ''' PEP_structEXTRAAXISX and PEP_structEXTRAAXISTX share their stem with the EXTRAAXIS structure
    ''' declared below.
    ''' </summary>
    Public Const PEP_structEXTRAAXISX = 3693
    Public Const PEP_structEXTRAAXISTX = 3694
    Public Const PEP_bTRIANGLEANNOTATIONADJ = 3126
    Public Const PEP_fGRIDASPECT = 3124
    Public Const PEP_faGRIDHOTSPOTVALUE = 3123
    Public Const PEP_bVGNAXISLABELLOCATION = 3121
    Public Const PEP_bALLOWGRIDNUMBERHOTSPOTSY = 3122
    Public Const PEP_bALLOWGRIDNUMBERHOTSPOTSX = 3692
    Public Const PEP_fLEFTEDGESPACING = 3117
    Public Const PEP_fRIGHTEDGESPACING = 3118
    Public Const PEP_fAXISNUMBERSPACING = 3119
    ''' <summary>
    ''' The three polar thresholds are the consecutive run 3804 to 3806, just above the polar
    ''' identifiers that start at 3800.
    ''' </summary>
    Public Const PEP_fPOLARTICKTHRESHOLD = 3804
    Public Const PEP_fPOLARLINETHRESHOLD = 3805
    Public Const PEP_fPOLAR30DEGTHRESHOLD = 3806
    Public Const PEP_bOLDSCALINGLOGIC = 2942
    Public Const PEP_bSHADEDPOLYGONBORDERS = 4056
    Public Const PEP_dwBARBORDERCOLOR = 3116
    Public Const PEP_dwHATCHBACKCOLOR = 2941
    Public Const PEP_naSUBSETHATCH = 2940
    Public Const PEP_naPOINTHATCH = 3114
    Public Const PEP_bYAXISVERTGRIDNUMBERS = 3113
    Public Const PEP_bDAYLIGHTSAVINGS = 3112
    Public Const PEP_bFixedFont = 2938
    ''' <summary>
    ''' PEP_hSIZENSCURSOR belongs with the other h-prefixed cursor identifiers 2917 to 2920 by name,
    ''' but its number is 2939.
    ''' </summary>
    Public Const PEP_hSIZENSCURSOR = 2939
    Public Const PEP_bContourStyle = 3690
    Public Const PEP_szaCONTOURLABELS = 3691
    Public Const PEP_naMethodS = 3103
    Public Const PEP_nSPEEDBOOST = 3104
    Public Const PEP_nSHOWTICKMARKY = 3106
    Public Const PEP_nSHOWTICKMARKRY = 3107
    Public Const PEP_nSHOWTICKMARKX = 3108
    Public Const PEP_nOHLCMINWIDTH = 3109
    Public Const PEP_nMULTIAXESSIZING = 3111
    Public Const PEP_nSHOWTICKMARKTX = 3689
    Public Const PEP_bFLOATINGSTACKEDBARS = 3424
    Public Const PEP_nSCROLLINGRANGE = 3425
    Public Const PEP_nSCROLLINGFACTOR = 3426
    ''' <summary>
    ''' The PECONTROL_ values are not consecutive: 300, 302, 304, 308, 312, with steps of 2, 2, 4,
    ''' 4. A value derived by adding an index would land on codes that are not declared here.
    ''' </summary>
    Public Const PECONTROL_GRAPH = 300
    Public Const PECONTROL_PIE = 302
    Public Const PECONTROL_SGRAPH = 304
    Public Const PECONTROL_PGRAPH = 308
    Public Const PECONTROL_3D = 312
    ''' <summary>
    ''' These are small zero-based sets, each starting again at 0 under its own prefix: PESTA_
    ''' alignment, PEDO_ orientation, PEVS_ viewing style, PEFS_ font size and PEVB_.
    ''' </summary>
    Public Const PESTA_CENTER = 0
    Public Const PESTA_LEFT = 1
    Public Const PESTA_RIGHT = 2
    Public Const PEDO_DRIVERDEFAULT = 0
    Public Const PEDO_LANDSCAPE = 1
    Public Const PEDO_PORTRAIT = 2
    Public Const PEVS_COLOR = 0
    Public Const PEVS_MONO = 1
    Public Const PEVS_MONOWITHSYMBOLS = 2
    Public Const PEFS_LARGE = 0
    Public Const PEFS_MEDIUM = 1
    Public Const PEFS_SMALL = 2
    Public Const PEVB_NONE = 0
    Public Const PEVB_TOP = 1
    Public Const PEVB_BOTTOM = 2
    Public Const PEVB_TOPANDBOTTOM = 3
    ''' <summary>
    ''' PEAC_ is zero-based with AUTO = 0, so a zero-initialised field selects the AUTO choice.
    ''' </summary>
    Public Const PEAC_AUTO = 0
    Public Const PEAC_NORMAL = 1
    Public Const PEAC_LOG = 2
    ''' <summary>
    ''' PEMC_ and the PECM_ set that follows use the same three words with different numbering:
    ''' HIDE/SHOW/GRAYED is 0/1/2 here, but SHOW/GRAYED/HIDE is 0/1/2 there. For example 0 means
    ''' HIDE under PEMC_ and SHOW under PECM_, so mixing the two sets silently inverts the result.
    ''' </summary>
    Public Const PEMC_HIDE = 0
    Public Const PEMC_SHOW = 1
    Public Const PEMC_GRAYED = 2
    ''' <summary>
    ''' The PECM_ prefix is used a second time further down for PECM_NOCURSOR through
    ''' PECM_FLOATINGYONLY (0 to 7). PECM_HIDE and PECM_DATACROSS are both 2.
    ''' </summary>
    Public Const PECM_SHOW = 0
    Public Const PECM_GRAYED = 1
    Public Const PECM_HIDE = 2
    ''' <summary>
    ''' PECMS_ is a two-value state (0 and 1). PECML_ places a custom entry at TOP, ABOVE_SEPARATOR,
    ''' BELOW_SEPARATOR or BOTTOM as 0 to 3.
    ''' </summary>
    Public Const PECMS_UNCHECKED = 0
    Public Const PECMS_CHECKED = 1
    Public Const PECML_TOP = 0
    Public Const PECML_ABOVE_SEPARATOR = 1
    Public Const PECML_BELOW_SEPARATOR = 2
    Public Const PECML_BOTTOM = 3
    Public Const PEGPM_LINE = 0
    Public Const PEGPM_BAR = 1
    Public Const PEGPM_STICK = 4
    Public Const PEGPM_POINT = 2
    Public Const PEGPM_AREA = 3
    Public Const PEGPM_AREASTACKED = 4
    Public Const PEGPM_AREASTACKEDPERCENT = 5
    Public Const PEGPM_BARSTACKED = 6
    Public Const PEGPM_BARSTACKEDPERCENT = 7
    Public Const PEGPM_POINTSPLUSBFL = 8
    Public Const PEGPM_POINTSPLUSBFLGRAPHED = 9
    Public Const PEGPM_HISTOGRAM = 10
    Public Const PEGPM_SPECIFICPLOTMODE = 11
    Public Const PEGPM_BUBBLE = 12
    Public Const PEGPM_POINTSPLUSBFC = 13
    Public Const PEGPM_POINTSPLUSBFCGRAPHED = 14
    Public Const PEGPM_POINTSPLUSSPLINE = 15
    Public Const PEGPM_SPLINE = 16
    Public Const PEGPM_POINTSPLUSLINE = 17
    Public Const PEGPM_HORIZONTALBAR = 18
    Public Const PEGPM_HORZBARSTACKED = 19
    Public Const PEGPM_HORZBARSTACKEDPERCENT = 20
    Public Const PEGPM_STEP = 21
    Public Const PEGPM_RIBBON = 22
    Public Const PEGPM_CONTOURLINES = 23
    Public Const PEGPM_CONTOURCOLORS = 24
    ''' <summary>
    ''' PEGPM_HIGHLOWBAR through PEGPM_BOXPLOT (25 to 29) name the same five modes as
    ''' PESPM_HIGHLOWBAR through PESPM_BOXPLOT (1 to 5). The two sets differ by exactly 24, for
    ''' example 28 − 24 = 4, which is PESPM_OPENHIGHLOWCLOSE.
    ''' </summary>
    Public Const PEGPM_HIGHLOWBAR = 25
    Public Const PEGPM_HIGHLOWLINE = 26
    Public Const PEGPM_HIGHLOWCLOSE = 27
    Public Const PEGPM_OPENHIGHLOWCLOSE = 28
    Public Const PEGPM_BOXPLOT = 29
    ''' <summary>
    ''' PECPS_ counts 0 to 3, with XYVALUES = 3 equal to XVALUE (1) + YVALUE (2). The declarations
    ''' do not say whether the native side combines them as bits.
    ''' </summary>
    Public Const PECPS_NONE = 0
    Public Const PECPS_XVALUE = 1
    Public Const PECPS_YVALUE = 2
    Public Const PECPS_XYVALUES = 3
    ''' <summary>
    ''' PEAUI_ runs 0 to 3. PEGLC_ runs 0 to 3 with BOTH first and NONE last, which is the reverse
    ''' of the NONE-first habit of most sets here.
    ''' </summary>
    Public Const PEAUI_NONE = 0
    Public Const PEAUI_ALL = 1
    Public Const PEAUI_DISABLEKEYBOARD = 2
    Public Const PEAUI_DISABLEMOUSE = 3
    Public Const PEGLC_BOTH = 0
    Public Const PEGLC_YAXIS = 1
    Public Const PEGLC_XAXIS = 2
    Public Const PEGLC_NONE = 3
    ''' <summary>
    ''' PEAS_ codes come in AP and PP forms. The AP forms are 1 to 9 and each PP form is its AP
    ''' partner plus 51, for example PEAS_MINAP 1 → PEAS_MINPP 52 and PEAS_M3SDAP 9 → PEAS_M3SDPP
    ''' 60. PEAS_SUMPP (51) has no AP partner, and the two PARETO codes stand apart at 90 and 91.
    ''' </summary>
    Public Const PEAS_SUMPP = 51
    Public Const PEAS_MINAP = 1
    Public Const PEAS_MINPP = 52
    Public Const PEAS_MAXAP = 2
    Public Const PEAS_MAXPP = 53
    Public Const PEAS_AVGAP = 3
    Public Const PEAS_AVGPP = 54
    Public Const PEAS_P1SDAP = 4
    Public Const PEAS_P1SDPP = 55
    Public Const PEAS_P2SDAP = 5
    Public Const PEAS_P2SDPP = 56
    Public Const PEAS_P3SDAP = 6
    Public Const PEAS_P3SDPP = 57
    Public Const PEAS_M1SDAP = 7
    Public Const PEAS_M1SDPP = 58
    Public Const PEAS_M2SDAP = 8
    Public Const PEAS_M2SDPP = 59
    Public Const PEAS_M3SDAP = 9
    Public Const PEAS_M3SDPP = 60
    Public Const PEAS_PARETO_ASC = 90
    Public Const PEAS_PARETO_DEC = 91
    ''' <summary>
    ''' PEPTGI_, PEPTGV_, PEGPT_ and PETW_ are independent sets that all start at 0. PEGPT_BOTH = 2
    ''' is a value of its own, not GRAPH + TABLE.
    ''' </summary>
    Public Const PEPTGI_FIRSTPOINTS = 0
    Public Const PEPTGI_LASTPOINTS = 1
    Public Const PEPTGV_SEQUENTIAL = 0
    Public Const PEPTGV_RANDOM = 1
    Public Const PEGPT_GRAPH = 0
    Public Const PEGPT_TABLE = 1
    Public Const PEGPT_BOTH = 2
    Public Const PETW_GRAPHED = 0
    Public Const PETW_ALLSUBSETS = 1
    Public Const PEDLT_PERCENTAGE = 0
    Public Const PEDLT_VALUE = 1
    Public Const PEMSC_NONE = 0
    Public Const PEMSC_MIN = 1
    Public Const PEMSC_MAX = 2
    Public Const PEMSC_MINMAX = 3
    ''' <summary>
    ''' These three are dialog control identifiers (1015, 1016, 1109). They are not PEP_ identifiers
    ''' and do not overlap that numeric range.
    ''' </summary>
    Public Const IDEXPORTBUTTON = 1015
    Public Const IDMAXIMIZEBUTTON = 1016
    Public Const IDORIGINALBUTTON = 1109
    ''' <summary>
    ''' Hot-spot kinds run 0 to 23 in steps of one, and PEHS_TABLEANNOTATION19 is 42 = 23 + 19. The
    ''' range 23 to 42 therefore spans twenty values, of which only the two ends are named here.
    ''' </summary>
    Public Const PEHS_NONE = 0
    Public Const PEHS_SUBSET = 1
    Public Const PEHS_POINT = 2
    Public Const PEHS_GRAPH = 3
    Public Const PEHS_TABLE = 4
    Public Const PEHS_DATAPOINT = 5
    Public Const PEHS_ANNOTATION = 6
    Public Const PEHS_XAXISANNOTATION = 7
    Public Const PEHS_YAXISANNOTATION = 8
    Public Const PEHS_HORZLINEANNOTATION = 9
    Public Const PEHS_VERTLINEANNOTATION = 10
    Public Const PEHS_MAINTITLE = 11
    Public Const PEHS_SUBTITLE = 12
    Public Const PEHS_MULTISUBTITLE = 13
    Public Const PEHS_MULTIBOTTOMTITLE = 14
    Public Const PEHS_YAXISLABEL = 15
    Public Const PEHS_XAXISLABEL = 16
    Public Const PEHS_YAXIS = 17
    Public Const PEHS_XAXIS = 18
    Public Const PEHS_YAXISGRIDNUMBER = 19
    Public Const PEHS_RYAXISGRIDNUMBER = 20
    Public Const PEHS_XAXISGRIDNUMBER = 21
    Public Const PEHS_TXAXISGRIDNUMBER = 22
    Public Const PEHS_TABLEANNOTATION = 23
    Public Const PEHS_TABLEANNOTATION19 = 42
    ''' <summary>
    ''' PESPM_ starts at 0 for NONE, and its values 1 to 5 line up with the PEGPM_ high/low and box
    ''' codes at an offset of 24.
    ''' </summary>
    Public Const PESPM_NONE = 0
    Public Const PESPM_HIGHLOWBAR = 1
    Public Const PESPM_HIGHLOWLINE = 2
    Public Const PESPM_HIGHLOWCLOSE = 3
    Public Const PESPM_OPENHIGHLOWCLOSE = 4
    Public Const PESPM_BOXPLOT = 5
    ''' <summary>
    ''' PEZIO_, PETS_, PEZS_ and PECPL_ are small zero-based sets. PETS_GRIDSTYLE = 0, so an
    ''' uninitialised tick style falls back to that member.
    ''' </summary>
    Public Const PEZIO_NORMAL = 0
    Public Const PEZIO_RECT = 1
    Public Const PEZIO_LINE = 2
    Public Const PETS_GRIDSTYLE = 0
    Public Const PETS_THICK = 1
    Public Const PETS_DOT = 2
    Public Const PETS_DASH = 3
    Public Const PETS_1UNIT = 4
    Public Const PETS_THIN = 5
    Public Const PEZS_FRAMED_RECT = 0
    Public Const PEZS_RO2_NOT = 1
    Public Const PECPL_TOP_LEFT = 0
    Public Const PECPL_TOP_RIGHT = 1
    ''' <summary>
    ''' PELS_ runs 0 to 3. PEMAS_GROUP_ALL_AXES and PEMAS_SEPARATE_AXES take 0 and 1, which
    ''' PEMAS_NONE and PEMAS_THIN also take further down.
    ''' </summary>
    Public Const PELS_2_LINE = 0
    Public Const PELS_1_LINE = 1
    Public Const PELS_1_LINE_INSIDE_AXIS = 2
    Public Const PELS_1_LINE_TOP_OF_AXIS = 3
    Public Const PEMAS_GROUP_ALL_AXES = 0
    Public Const PEMAS_SEPARATE_AXES = 1
    Public Const PETAHO_HORZ = 0
    Public Const PETAHO_90 = 1
    Public Const PETAHO_270 = 2
    ''' <summary>
    ''' The INSIDE_ variants repeat the eight outside positions in the same order, eight higher. For
    ''' example PETAL_TOP_LEFT 1 + 8 = 9 is PETAL_INSIDE_TOP_LEFT, and PETAL_BOTTOM_RIGHT 5 + 8 = 13
    ''' is PETAL_INSIDE_BOTTOM_RIGHT.
    ''' </summary>
    Public Const PETAL_TOP_CENTER = 0
    Public Const PETAL_TOP_LEFT = 1
    Public Const PETAL_LEFT_CENTER = 2
    Public Const PETAL_BOTTOM_LEFT = 3
    Public Const PETAL_BOTTOM_CENTER = 4
    Public Const PETAL_BOTTOM_RIGHT = 5
    Public Const PETAL_RIGHT_CENTER = 6
    Public Const PETAL_TOP_RIGHT = 7
    Public Const PETAL_INSIDE_TOP_CENTER = 8
    Public Const PETAL_INSIDE_TOP_LEFT = 9
    Public Const PETAL_INSIDE_LEFT_CENTER = 10
    Public Const PETAL_INSIDE_BOTTOM_LEFT = 11
    Public Const PETAL_INSIDE_BOTTOM_CENTER = 12
    Public Const PETAL_INSIDE_BOTTOM_RIGHT = 13
    Public Const PETAL_INSIDE_RIGHT_CENTER = 14
    Public Const PETAL_INSIDE_TOP_RIGHT = 15
    ''' <summary>
    ''' PETAL_INSIDE_AXIS and PETAL_INSIDE_AXIS_0 are both 100, and the numbered forms are that base
    ''' plus the axis number, so axis 4 gives 100 + 4 = 104. The OUTSIDE forms follow the same rule
    ''' from 200. Only axes 0 to 5 are named; PETAL_INSIDE_TABLE at 300 is the next base.
    ''' </summary>
    Public Const PETAL_INSIDE_AXIS = 100
    Public Const PETAL_INSIDE_AXIS_0 = 100
    Public Const PETAL_INSIDE_AXIS_1 = 101
    Public Const PETAL_INSIDE_AXIS_2 = 102
    Public Const PETAL_INSIDE_AXIS_3 = 103
    Public Const PETAL_INSIDE_AXIS_4 = 104
    Public Const PETAL_INSIDE_AXIS_5 = 105
    Public Const PETAL_OUTSIDE_AXIS = 200
    Public Const PETAL_OUTSIDE_AXIS_0 = 200
    Public Const PETAL_OUTSIDE_AXIS_1 = 201
    Public Const PETAL_OUTSIDE_AXIS_2 = 202
    Public Const PETAL_OUTSIDE_AXIS_3 = 203
    Public Const PETAL_OUTSIDE_AXIS_4 = 204
    Public Const PETAL_OUTSIDE_AXIS_5 = 205
    Public Const PETAL_INSIDE_TABLE = 300
    ''' <summary>
    ''' PETAB_ starts at DROP_SHADOW = 0, so a zero value is the drop-shadow border, not the absence
    ''' of one, which is PETAB_NO_BORDER = 2.
    ''' </summary>
    Public Const PETAB_DROP_SHADOW = 0
    Public Const PETAB_SINGLE_LINE = 1
    Public Const PETAB_NO_BORDER = 2
    Public Const PETAB_INSET = 3
    ''' <summary>
    ''' PETAAL_ positions run 0 to 9. PETAAL_NEW_ROW = 100 lies well outside that range, so it
    ''' cannot be confused with any position value.
    ''' </summary>
    Public Const PETAAL_TOP_FULL_WIDTH = 0
    Public Const PETAAL_TOP_LEFT = 1
    Public Const PETAAL_TOP_CENTER = 2
    Public Const PETAAL_TOP_RIGHT = 3
    Public Const PETAAL_BOTTOM_FULL_WIDTH = 4
    Public Const PETAAL_BOTTOM_LEFT = 5
    Public Const PETAAL_BOTTOM_CENTER = 6
    Public Const PETAAL_BOTTOM_RIGHT = 7
    Public Const PETAAL_TOP_TABLE_SPACED = 8
    Public Const PETAAL_BOTTOM_TABLE_SPACED = 9
    Public Const PETAAL_NEW_ROW = 100
    ''' <summary>
    ''' PETAJ_, PESTM_, PESPL_ and PESH_ are small zero-based sets. PETAJ_ uses LEFT, CENTER, RIGHT
    ''' as 0, 1, 2, whereas PESTA_ at the top numbers CENTER, LEFT, RIGHT as 0, 1, 2.
    ''' </summary>
    Public Const PETAJ_LEFT = 0
    Public Const PETAJ_CENTER = 1
    Public Const PETAJ_RIGHT = 2
    Public Const PESTM_TICKS_INSIDE = 0
    Public Const PESTM_TICKS_OUTSIDE = 1
    Public Const PESTM_TICKS_HIDE = 2
    Public Const PESPL_PERCENTPLUSLABEL = 0
    Public Const PESPL_PERCENT = 1
    Public Const PESPL_LABEL = 2
    Public Const PESH_MONOCHROME = 0
    Public Const PESH_BOTH = 1
    ''' <summary>
    ''' Line types run 0 to 13. PELAT_GRIDTICK (7) and PELAT_GRIDLINE (8) sit inside that run under
    ''' a different prefix, and the MEDIUMTHIN, MEDIUMTHICK and EXTRA variants continue from 9 to 13
    ''' after them.
    ''' </summary>
    Public Const PELT_THINSOLID = 0
    Public Const PELT_DASH = 1
    Public Const PELT_DOT = 2
    Public Const PELT_DASHDOT = 3
    Public Const PELT_DASHDOTDOT = 4
    Public Const PELT_MEDIUMSOLID = 5
    Public Const PELT_THICKSOLID = 6
    Public Const PELAT_GRIDTICK = 7
    Public Const PELAT_GRIDLINE = 8
    Public Const PELT_MEDIUMTHINSOLID = 9
    Public Const PELT_MEDIUMTHICKSOLID = 10
    Public Const PELT_EXTRATHICKSOLID = 11
    Public Const PELT_EXTRATHINSOLID = 12
    Public Const PELT_EXTRAEXTRATHINSOLID = 13
    ''' <summary>
    ''' PEPS_MICRO = 3 comes after PEPS_LARGE = 2, so the numeric order of point sizes is not the
    ''' order of their names by size.
    ''' </summary>
    Public Const PEPS_SMALL = 0
    Public Const PEPS_MEDIUM = 1
    Public Const PEPS_LARGE = 2
    Public Const PEPS_MICRO = 3
    ''' <summary>
    ''' PEPT_ symbols 0 to 11 are the first twelve PEGAT_ symbols shifted down by one, for example
    ''' PEPT_SQUARE 4 versus PEGAT_SQUARE 5. PEPT_DASH, PEPT_PIXEL and the PEPT_ARROW_ codes carry
    ''' the same numbers as their PEGAT_ namesakes (72, 73, 92 to 99).
    ''' </summary>
    Public Const PEPT_PLUS = 0
    Public Const PEPT_CROSS = 1
    Public Const PEPT_DOT = 2
    Public Const PEPT_DOTSOLID = 3
    Public Const PEPT_SQUARE = 4
    Public Const PEPT_SQUARESOLID = 5
    Public Const PEPT_DIAMOND = 6
    Public Const PEPT_DIAMONDSOLID = 7
    Public Const PEPT_UPTRIANGLE = 8
    Public Const PEPT_UPTRIANGLESOLID = 9
    Public Const PEPT_DOWNTRIANGLE = 10
    Public Const PEPT_DOWNTRIANGLESOLID = 11
    Public Const PEPT_DASH = 72
    Public Const PEPT_PIXEL = 73
    Public Const PEPT_ARROW_N = 92
    Public Const PEPT_ARROW_NE = 93
    Public Const PEPT_ARROW_E = 94
    Public Const PEPT_ARROW_SE = 95
    Public Const PEPT_ARROW_S = 96
    Public Const PEPT_ARROW_SW = 97
    Public Const PEPT_ARROW_W = 98
    Public Const PEPT_ARROW_NW = 99
    ''' <summary>
    ''' PEADL_ runs 0 to 3, with DATAPOINTLABELS = 3 equal to DATAVALUES (1) + POINTLABELS (2).
    ''' PEAZ_ follows the same pattern, with HORZANDVERT = HORIZONTAL + VERTICAL.
    ''' </summary>
    Public Const PEADL_NONE = 0
    Public Const PEADL_DATAVALUES = 1
    Public Const PEADL_POINTLABELS = 2
    Public Const PEADL_DATAPOINTLABELS = 3
    Public Const PEAZ_NONE = 0
    Public Const PEAZ_HORIZONTAL = 1
    Public Const PEAZ_VERTICAL = 2
    Public Const PEAZ_HORZANDVERT = 3
    ''' <summary>
    ''' PEBFD_ numbers degrees from 0, so 2ND is 0 and 4TH is 2. PEBS_SMALL through PEBS_LARGE reuse
    ''' the PEBS_ prefix of the bitmap styles with 0 to 2.
    ''' </summary>
    Public Const PEBFD_2ND = 0
    Public Const PEBFD_3RD = 1
    Public Const PEBFD_4TH = 2
    Public Const PEBS_SMALL = 0
    Public Const PEBS_MEDIUM = 1
    Public Const PEBS_LARGE = 2
    Public Const PECG_COARSE = 0
    Public Const PECG_MEDIUM = 1
    Public Const PECG_FINE = 2
    Public Const PEAE_NONE = 0
    Public Const PEAE_ALLSUBSETS = 1
    Public Const PEAE_INDSUBSETS = 2
    ''' <summary>
    ''' This second PECM_ set runs 0 to 7 and collides with PECM_SHOW, PECM_GRAYED and PECM_HIDE (0
    ''' to 2) above.
    ''' </summary>
    Public Const PECM_NOCURSOR = 0
    Public Const PECM_POINT = 1
    Public Const PECM_DATACROSS = 2
    Public Const PECM_DATASQUARE = 3
    Public Const PECM_FLOATINGY = 4
    Public Const PECM_FLOATINGXY = 5
    Public Const PECM_FLOATINGXONLY = 6
    Public Const PECM_FLOATINGYONLY = 7
    ''' <summary>
    ''' PEGAT_ runs without gaps from 0 to 99. Symbols 1 to 12 repeat as SMALL forms at 13 to 24 and
    ''' as LARGE forms at 25 to 36 in the same order, so SMALL = base + 12 and LARGE = base + 24.
    ''' For example PEGAT_DIAMOND 7 → PEGAT_SMALLDIAMOND 19 → PEGAT_LARGEDIAMOND 31.
    ''' </summary>
    Public Const PEGAT_NOSYMBOL = 0
    Public Const PEGAT_PLUS = 1
    Public Const PEGAT_CROSS = 2
    Public Const PEGAT_DOT = 3
    Public Const PEGAT_DOTSOLID = 4
    Public Const PEGAT_SQUARE = 5
    Public Const PEGAT_SQUARESOLID = 6
    Public Const PEGAT_DIAMOND = 7
    Public Const PEGAT_DIAMONDSOLID = 8
    Public Const PEGAT_UPTRIANGLE = 9
    Public Const PEGAT_UPTRIANGLESOLID = 10
    Public Const PEGAT_DOWNTRIANGLE = 11
    Public Const PEGAT_DOWNTRIANGLESOLID = 12
    Public Const PEGAT_SMALLPLUS = 13
    Public Const PEGAT_SMALLCROSS = 14
    Public Const PEGAT_SMALLDOT = 15
    Public Const PEGAT_SMALLDOTSOLID = 16
    Public Const PEGAT_SMALLSQUARE = 17
    Public Const PEGAT_SMALLSQUARESOLID = 18
    Public Const PEGAT_SMALLDIAMOND = 19
    Public Const PEGAT_SMALLDIAMONDSOLID = 20
    Public Const PEGAT_SMALLUPTRIANGLE = 21
    Public Const PEGAT_SMALLUPTRIANGLESOLID = 22
    Public Const PEGAT_SMALLDOWNTRIANGLE = 23
    Public Const PEGAT_SMALLDOWNTRIANGLESOLID = 24
    Public Const PEGAT_LARGEPLUS = 25
    Public Const PEGAT_LARGECROSS = 26
    Public Const PEGAT_LARGEDOT = 27
    Public Const PEGAT_LARGEDOTSOLID = 28
    Public Const PEGAT_LARGESQUARE = 29
    Public Const PEGAT_LARGESQUARESOLID = 30
    Public Const PEGAT_LARGEDIAMOND = 31
    Public Const PEGAT_LARGEDIAMONDSOLID = 32
    Public Const PEGAT_LARGEUPTRIANGLE = 33
    Public Const PEGAT_LARGEUPTRIANGLESOLID = 34
    Public Const PEGAT_LARGEDOWNTRIANGLE = 35
    Public Const PEGAT_LARGEDOWNTRIANGLESOLID = 36
    Public Const PEGAT_POINTER = 37
    Public Const PEGAT_THINSOLIDLINE = 38
    Public Const PEGAT_DASHLINE = 39
    Public Const PEGAT_DOTLINE = 40
    Public Const PEGAT_DASHDOTLINE = 41
    Public Const PEGAT_DASHDOTDOTLINE = 42
    Public Const PEGAT_MEDIUMSOLIDLINE = 43
    Public Const PEGAT_THICKSOLIDLINE = 44
    Public Const PEGAT_LINECONTINUE = 45
    Public Const PEGAT_TOPLEFT = 46
    Public Const PEGAT_BOTTOMRIGHT = 47
    ''' <summary>
    ''' RECT (48 to 55), ROUNDRECT (56 to 63) and ELLIPSE (64 to 71) each list eight styles in the
    ''' same order: THIN, DASH, DOT, DASHDOT, DASHDOTDOT, MEDIUM, THICK, FILL. Each value is the
    ''' shape's base plus the style's position, so ELLIPSE_DOT is 64 + 2 = 66.
    ''' </summary>
    Public Const PEGAT_RECT_THIN = 48
    Public Const PEGAT_RECT_DASH = 49
    Public Const PEGAT_RECT_DOT = 50
    Public Const PEGAT_RECT_DASHDOT = 51
    Public Const PEGAT_RECT_DASHDOTDOT = 52
    Public Const PEGAT_RECT_MEDIUM = 53
    Public Const PEGAT_RECT_THICK = 54
    Public Const PEGAT_RECT_FILL = 55
    Public Const PEGAT_ROUNDRECT_THIN = 56
    Public Const PEGAT_ROUNDRECT_DASH = 57
    Public Const PEGAT_ROUNDRECT_DOT = 58
    Public Const PEGAT_ROUNDRECT_DASHDOT = 59
    Public Const PEGAT_ROUNDRECT_DASHDOTDOT = 60
    Public Const PEGAT_ROUNDRECT_MEDIUM = 61
    Public Const PEGAT_ROUNDRECT_THICK = 62
    Public Const PEGAT_ROUNDRECT_FILL = 63
    Public Const PEGAT_ELLIPSE_THIN = 64
    Public Const PEGAT_ELLIPSE_DASH = 65
    Public Const PEGAT_ELLIPSE_DOT = 66
    Public Const PEGAT_ELLIPSE_DASHDOT = 67
    Public Const PEGAT_ELLIPSE_DASHDOTDOT = 68
    Public Const PEGAT_ELLIPSE_MEDIUM = 69
    Public Const PEGAT_ELLIPSE_THICK = 70
    Public Const PEGAT_ELLIPSE_FILL = 71
    Public Const PEGAT_DASH = 72
    Public Const PEGAT_PIXEL = 73
    ''' <summary>
    ''' The polygon codes 74 to 83 are consecutive. After the start and add-point codes, one
    ''' ENDPOLYGON code is followed by seven ENDPOLYLINE variants, whose styles follow the line-type
    ''' names used elsewhere.
    ''' </summary>
    Public Const PEGAT_STARTPOLY = 74
    Public Const PEGAT_ADDPOLYPOINT = 75
    Public Const PEGAT_ENDPOLYGON = 76
    Public Const PEGAT_ENDPOLYLINE_THIN = 77
    Public Const PEGAT_ENDPOLYLINE_MEDIUM = 78
    Public Const PEGAT_ENDPOLYLINE_THICK = 79
    Public Const PEGAT_ENDPOLYLINE_DASH = 80
    Public Const PEGAT_ENDPOLYLINE_DOT = 81
    Public Const PEGAT_ENDPOLYLINE_DASHDOT = 82
    Public Const PEGAT_ENDPOLYLINE_DASHDOTDOT = 83
    ''' <summary>
    ''' 84 to 86 are the text codes. 87 to 91 then add the extra line thicknesses, and the eight
    ''' arrows close the set at 92 to 99.
    ''' </summary>
    Public Const PEGAT_STARTTEXT = 84
    Public Const PEGAT_ADDTEXT = 85
    Public Const PEGAT_PARAGRAPH = 86
    Public Const PEGAT_MEDIUMTHINSOLID = 87
    Public Const PEGAT_MEDIUMTHICKSOLID = 88
    Public Const PEGAT_EXTRATHICKSOLID = 89
    Public Const PEGAT_EXTRATHINSOLID = 90
    Public Const PEGAT_EXTRAEXTRATHINSOLID = 91
    Public Const PEGAT_ARROW_N = 92
    Public Const PEGAT_ARROW_NE = 93
    Public Const PEGAT_ARROW_E = 94
    Public Const PEGAT_ARROW_SE = 95
    Public Const PEGAT_ARROW_S = 96
    Public Const PEGAT_ARROW_SW = 97
    Public Const PEGAT_ARROW_W = 98
    Public Const PEGAT_ARROW_NW = 99
    Public Const PEDTM_NONE = 0
    Public Const PEDTM_VB = 1
    Public Const PEDTM_DELPHI = 2
    ''' <summary>
    ''' PESC_ here (0 to 3) and PESC_NONE through PESC_BOTTOMCOLORS further down (0 to 4) share the
    ''' prefix. PESC_POLAR and PESC_NONE are both 0.
    ''' </summary>
    Public Const PESC_POLAR = 0
    Public Const PESC_smith = 1
    Public Const PESC_ROSE = 2
    Public Const PESC_ADMITTANCE = 3
    ''' <summary>
    ''' PESA_ runs 0 to 5 with ALL first. PEMPS_ and PESS_ start at NONE = 0, and PESS_ is reused
    ''' below for WHITESHADING and COLORSHADING with the same 0 and 1.
    ''' </summary>
    Public Const PESA_ALL = 0
    Public Const PESA_AXISLABELS = 1
    Public Const PESA_GRIDNUMBERS = 2
    Public Const PESA_NONE = 3
    Public Const PESA_LABELONLY = 4
    Public Const PESA_EMPTY = 5
    Public Const PEMPS_NONE = 0
    Public Const PEMPS_SMALL = 1
    Public Const PEMPS_MEDIUM = 2
    Public Const PEMPS_LARGE = 3
    Public Const PESS_NONE = 0
    Public Const PESS_FINANCIAL = 1
    ''' <summary>
    ''' PELL_, PEHSS_ and PEDS_ are zero-based. PELL_ orders TOP, BOTTOM, LEFT, RIGHT, unlike the
    ''' left, top, right, bottom order of Rect.
    ''' </summary>
    Public Const PELL_TOP = 0
    Public Const PELL_BOTTOM = 1
    Public Const PELL_LEFT = 2
    Public Const PELL_RIGHT = 3
    Public Const PEHSS_SMALL = 0
    Public Const PEHSS_MEDIUM = 1
    Public Const PEHSS_LARGE = 2
    Public Const PEDS_NONE = 0
    Public Const PEDS_SHADOWS = 1
    Public Const PEDS_3D = 2
    ''' <summary>
    ''' This is the second PEGS_ set (0 to 4), overlapping the gradient-style PEGS_ values 0 to 2 at
    ''' the top.
    ''' </summary>
    Public Const PEGS_THIN = 0
    Public Const PEGS_THICK = 1
    Public Const PEGS_DOT = 2
    Public Const PEGS_DASH = 3
    Public Const PEGS_ONEPIXEL = 4
    Public Const PEFVP_AUTO = 0
    Public Const PEFVP_VERT = 1
    Public Const PEFVP_HORZ = 2
    Public Const PEFVP_SLANTED = 3
    ''' <summary>
    ''' This PEMAS_ set reuses 0 and 1, already taken by PEMAS_GROUP_ALL_AXES and
    ''' PEMAS_SEPARATE_AXES.
    ''' </summary>
    Public Const PEMAS_NONE = 0
    Public Const PEMAS_THIN = 1
    Public Const PEMAS_MEDIUM = 2
    Public Const PEMAS_THICK = 3
    Public Const PEMAS_THICKPLUSTICK = 4
    ''' <summary>
    ''' The ten rotation steps are symmetric around the middle: value v and value 9 − v are the same
    ''' step in opposite directions. For example PERI_INCBY5 is 2 and PERI_DECBY5 is 9 − 2 = 7.
    ''' </summary>
    Public Const PERI_INCBY15 = 0
    Public Const PERI_INCBY10 = 1
    Public Const PERI_INCBY5 = 2
    Public Const PERI_INCBY2 = 3
    Public Const PERI_INCBY1 = 4
    Public Const PERI_DECBY1 = 5
    Public Const PERI_DECBY2 = 6
    Public Const PERI_DECBY5 = 7
    Public Const PERI_DECBY10 = 8
    Public Const PERI_DECBY15 = 9
    Public Const PERD_WIREFRAME = 0
    Public Const PERD_Method = 1
    Public Const PERD_FULLDETAIL = 2
    Public Const PESBB_WHILEROTATING = 0
    Public Const PESBB_ALWAYS = 1
    Public Const PESBB_NEVER = 2
    ''' <summary>
    ''' PEPM_ starts at 1, not 0, so a zero-initialised field matches none of these four polygon
    ''' modes.
    ''' </summary>
    Public Const PEPM_SURFACEPOLYGONS = 1
    Public Const PEPM_3DBAR = 2
    Public Const PEPM_POLYGONDATA = 3
    Public Const PEPM_SCATTER = 4
    ''' <summary>
    ''' PEPLM_ is declared twice: 0 to 4 for the surface forms, and again 0 to 2 for POINTS, LINES
    ''' and POINTS_AND_LINES. PEPLM_WIREFRAME and PEPLM_POINTS are therefore both 0.
    ''' </summary>
    Public Const PEPLM_WIREFRAME = 0
    Public Const PEPLM_SURFACE = 1
    Public Const PEPLM_SURFACE_W_SHADING = 2
    Public Const PEPLM_SURFACE_W_PIXELS = 3
    Public Const PEPLM_SURFACE_W_CONTOUR = 4
    Public Const PEPLM_POINTS = 0
    Public Const PEPLM_LINES = 1
    Public Const PEPLM_POINTS_AND_LINES = 2
    Public Const PESC_NONE = 0
    Public Const PESC_TOPLINES = 1
    Public Const PESC_BOTTOMLINES = 2
    Public Const PESC_TOPCOLORS = 3
    Public Const PESC_BOTTOMCOLORS = 4
    Public Const PESS_WHITESHADING = 0
    Public Const PESS_COLORSHADING = 1
    ''' <summary>
    ''' From here the identifiers mostly step by 5 (2100, 2105, 2110 …), leaving gaps that other
    ''' lines fill with odd values such as 2431 and 2574.
    ''' </summary>
    Public Const PEP_nOBJECTTYPE = 2100
    Public Const PEP_szMAINTITLE = 2105
    Public Const PEP_szSUBTITLE = 2110
    Public Const PEP_nSUBSETS = 2115
    Public Const PEP_nPOINTS = 2120
    Public Const PEP_szaSUBSETLABELS = 2125
    Public Const PEP_szaPOINTLABELS = 2130
    Public Const PEP_faXDATA = 2135
    Public Const PEP_faYDATA = 2140
    Public Const PEP_bMONOWITHSYMBOLS = 2145
    Public Const PEP_nDEFORIENTATION = 2150
    Public Const PEP_bPrepareImages = 2155
    Public Const PEP_b3DDIALOGS = 2160
    Public Const PEP_bCustomization = 2165
    Public Const PEP_bALLOWEXPORTING = 2170
    Public Const PEP_bALLOWMAXIMIZATION = 2175
    Public Const PEP_bALLOWPOPUP = 2180
    Public Const PEP_nUserInterface = 2185
    ''' <summary>
    ''' Several identifiers are declared twice under n and b spellings with one value, for example
    ''' 2185 here and 2240 and 2245 just below. Either spelling reaches the same identifier.
    ''' </summary>
    Public Const PEP_bUserInterface = 2185
    Public Const PEP_dwaSUBSETCOLORS = 2190
    Public Const PEP_dwaSUBSETSHADES = 2195
    Public Const PEP_nPAGEWIDTH = 2200
    Public Const PEP_nPAGEHEIGHT = 2205
    Public Const PEP_rectLOGICALLOC = 2210
    Public Const PEP_bDIRTY = 2215
    Public Const PEP_bDIALOGSHOWN = 2220
    Public Const PEP_bCUSTOM = 2225
    Public Const PEP_nVIEWINGSTYLE = 2230
    ''' <summary>
    ''' Many settings come as a plain and a C-prefixed pair five apart, for example
    ''' PEP_nVIEWINGSTYLE 2230 and PEP_nCVIEWINGSTYLE 2235, and PEP_nFONTSIZE 2435 and
    ''' PEP_nCFONTSIZE 2440.
    ''' </summary>
    Public Const PEP_nCVIEWINGSTYLE = 2235
    Public Const PEP_nDATASHADOWS = 2240
    Public Const PEP_nCDATASHADOWS = 2245
    Public Const PEP_bDATASHADOWS = 2240
    Public Const PEP_bCDATASHADOWS = 2245
    ''' <summary>
    ''' The 35 color identifiers form five groups of seven, each stepping by 5, so the same role in
    ''' the next group is 35 higher. For example PEP_dwMONODeskCOLOR 2250 → PEP_dwCMONODeskCOLOR
    ''' 2285 → PEP_dwDeskCOLOR 2320 → PEP_dwCDeskCOLOR 2355 → PEP_dwWDeskCOLOR 2390. Within each
    ''' group the order is desk, text, shadow, foreground, back, table fore, table back.
    ''' </summary>
    Public Const PEP_dwMONODeskCOLOR = 2250
    Public Const PEP_dwMONOTextCOLOR = 2255
    Public Const PEP_dwMONOShadow = 2260
    Public Const PEP_dwMONOGraphForegroundCOLOR = 2265
    Public Const PEP_dwMONOBackCOLOR = 2270
    Public Const PEP_dwMONOTABLEFORECOLORCOLOR = 2275
    Public Const PEP_dwMONOTABLEBACKCOLORCOLOR = 2280
    Public Const PEP_dwCMONODeskCOLOR = 2285
    Public Const PEP_dwCMONOTextCOLOR = 2290
    Public Const PEP_dwCMONOShadowCOLOR = 2295
    Public Const PEP_dwCMONOGraphForegroundCOLOR = 2300
    Public Const PEP_dwCMONOBackCOLOR = 2305
    Public Const PEP_dwCMONOTABLEFORECOLOR = 2310
    Public Const PEP_dwCMONOTABLEBACKCOLOR = 2315
    Public Const PEP_dwDeskCOLOR = 2320
    Public Const PEP_dwTextCOLOR = 2325
    Public Const PEP_dwShadowCOLOR = 2330
    Public Const PEP_dwGraphForegroundCOLOR = 2335
    Public Const PEP_dwgraphBackCOLOR = 2340
    Public Const PEP_dwTABLEFORECOLOR = 2345
    Public Const PEP_dwTABLEBACKCOLOR = 2350
    Public Const PEP_dwCDeskCOLOR = 2355
    Public Const PEP_dwCTextCOLOR = 2360
    Public Const PEP_dwCShadowCOLOR = 2365
    Public Const PEP_dwCGraphForegroundCOLOR = 2370
    Public Const PEP_dwCBackCOLOR = 2375
    Public Const PEP_dwCTABLEFORECOLOR = 2380
    Public Const PEP_dwCTABLEBACKCOLOR = 2385
    Public Const PEP_dwWDeskCOLOR = 2390
    Public Const PEP_dwWTextCOLOR = 2395
    Public Const PEP_dwWShadowCOLOR = 2400
    Public Const PEP_dwWGraphForegroundCOLOR = 2405
    Public Const PEP_dwWBackCOLOR = 2410
    Public Const PEP_dwWTABLEFORECOLOR = 2415
    Public Const PEP_dwWTABLEBACKCOLOR = 2420
    Public Const PEP_nDATAPRECISION = 2425
    Public Const PEP_nCDATAPRECISION = 2430
    ''' <summary>
    ''' PEP_nMAXDATAPRECISION (2431) breaks the step-of-5 pattern and sits one above
    ''' PEP_nCDATAPRECISION (2430).
    ''' </summary>
    Public Const PEP_nMAXDATAPRECISION = 2431
    Public Const PEP_nFONTSIZE = 2435
    Public Const PEP_nCFONTSIZE = 2440
    ''' <summary>
    ''' The font identifiers come in groups of four (font, bold, italic, underline), one group every
    ''' 20. Main title starts at 2445, C main title at 2465, subtitle at 2485, C subtitle at 2505,
    ''' label at 2525 and C label at 2545. For example PEP_bLabelBold 2530 + 20 = 2550 is
    ''' PEP_bCLabelBold.
    ''' </summary>
    Public Const PEP_szMAINTITLEFONT = 2445
    Public Const PEP_bMAINTITLEBOLD = 2450
    Public Const PEP_bMAINTITLEITALIC = 2455
    Public Const PEP_bMAINTITLEUNDERLINE = 2460
    Public Const PEP_szCMAINTITLEFONT = 2465
    Public Const PEP_bCMAINTITLEBOLD = 2470
    Public Const PEP_bCMAINTITLEITALIC = 2475
    Public Const PEP_bCMAINTITLEUNDERLINE = 2480
    Public Const PEP_szSubTitleFont = 2485
    Public Const PEP_bSubTitleBold = 2490
    Public Const PEP_bSUBTITLEITALIC = 2495
    Public Const PEP_bSUBTITLEUNDERLINE = 2500
    Public Const PEP_szCSubTitleFont = 2505
    Public Const PEP_bCSubTitleBold = 2510
    Public Const PEP_bCSUBTITLEITALIC = 2515
    Public Const PEP_bCSUBTITLEUNDERLINE = 2520
    Public Const PEP_szLabelFont = 2525
    Public Const PEP_bLabelBold = 2530
    Public Const PEP_bLABELITALIC = 2535
    Public Const PEP_bLABELUNDERLINE = 2540
    Public Const PEP_szCLabelFont = 2545
    Public Const PEP_bCLabelBold = 2550
    Public Const PEP_bCLABELITALIC = 2555
    Public Const PEP_bCLABELUNDERLINE = 2560
    Public Const PEP_szTABLEFONT = 2565
    Public Const PEP_szCTABLEFONT = 2570
    ''' <summary>
    ''' 2574 is squeezed in just before PEP_hMEMBITMAP 2575, which is five below PEP_hMEMDC 2580.
    ''' </summary>
    Public Const PEP_bCacheBmp = 2574
    Public Const PEP_hMEMBITMAP = 2575
    Public Const PEP_hMEMDC = 2580
    Public Const PEP_bALLOWSUBSETHOTSPOTS = 2600
    Public Const PEP_bAllowPointHOTSPOTS = 2605
    ''' <summary>
    ''' PEP_structHOTSPOTDATA (2610) and PEP_structKEYDOWNDATA (2612) share their stems with the
    ''' HOTSPOTDATA and KEYDOWNDATA structures declared below.
    ''' </summary>
    Public Const PEP_structHOTSPOTDATA = 2610
    Public Const PEP_structKEYDOWNDATA = 2612
    Public Const PEP_bAUTOIMAGERESET = 2615
    Public Const PEP_bALLOWTITLESDIALOG = 2616
    Public Const PEP_nCURSORMODE = 2617
    Public Const PEP_nCURSORSUBSET = 2618
    Public Const PEP_nCURSORPOINT = 2619
    Public Const PEP_nCursorPromptStyle = 2620
    Public Const PEP_bCursorPromptTracking = 2621
    Public Const PEP_bCursorMouseCursorControl = 2622
    Public Const PEP_bALLOWANNOTATIONCONTROL = 2623
    Public Const PEP_naSUBSETSTOLEGEND = 2624
    Public Const PEP_naLEGENDANNOTATIONTYPE = 2625
    Public Const PEP_szaLEGENDANNOTATIONTEXT = 2626
    Public Const PEP_dwaLEGENDANNOTATIONCOLOR = 2627
    Public Const PEP_nVERTSCROLLPOS = 2628
    Public Const PEP_bALLOWDEBUGOUTPUT = 2629
    Public Const PEP_szaMULTISUBTITLES = 2630
    Public Const PEP_szaMULTIBOTTOMTITLES = 2631
    Public Const PEP_bFocalRect = 2632
    Public Const PEP_fFONTSIZEGLOBALCNTL = 2634
    Public Const PEP_fSizeTitleCntl = 2635
    Public Const PEP_bSUBSETBYPOINT = 2636
    Public Const PEP_ptLASTMOUSEMOVE = 2637
    Public Const PEP_bALLOWOLEEXPORT = 2638
    ''' <summary>
    ''' A separate run starts at 2900. The first four identifiers step by 5, then the numbers go on
    ''' one at a time from 2915 to 2937.
    ''' </summary>
    Public Const PEP_faZDATA = 2900
    Public Const PEP_bINVALID = 2905
    Public Const PEP_bOBJECTINSERVER = 2910
    Public Const PEP_hwndPARENTALCONTROL = 2915
    Public Const PEP_bPAINTING = 2916
    Public Const PEP_hARROWCURSOR = 2917
    Public Const PEP_hZOOMCURSOR = 2918
    Public Const PEP_hHANDCURSOR = 2919
    Public Const PEP_hNODROPCURSOR = 2920
    Public Const PEP_bNOCUSTOMPARMS = 2921
    Public Const PEP_bNOHELP = 2922
    Public Const PEP_szHELPFILENAME = 2923
    Public Const PEP_bALLOWTITLEHOTSPOTS = 2924
    Public Const PEP_bALLOWSUBTITLEHOTSPOTS = 2925
    Public Const PEP_bALLOWBOTTOMTITLEHOTSPOTS = 2926
    Public Const PEP_nCHARSET = 2927
    Public Const PEP_bALLOWJPEGOUTPUT = 2928
    Public Const PEP_bALLOWPAGE1 = 2930
    Public Const PEP_bALLOWPAGE2 = 2931
    Public Const PEP_bDialogSubsets = 2932
    Public Const PEP_ballowPointsPAGE = 2933
    Public Const PEP_bALLOWFONTPAGE = 2934
    Public Const PEP_bALLOWCOLORPAGE = 2935
    Public Const PEP_bDialogStyle = 2936
    Public Const PEP_bDialogAxis = 2937
    ''' <summary>
    ''' The 3000 block starts on the step-of-5 pattern (3000, 3005, 3010 …). Later lines reuse the
    ''' in-between numbers, such as 3001 to 3004 for the multi-axis identifiers, so check for
    ''' collisions before adding one here.
    ''' </summary>
    Public Const PEP_szXAXISLABEL = 3000
    Public Const PEP_szYAXISLABEL = 3005
    Public Const PEP_nGridBoundaryTypes = 3010
    Public Const PEP_fUPPERBOUNDVALUE = 3015
    Public Const PEP_fLOWERBOUNDVALUE = 3020
    Public Const PEP_szUPPERBOUNDTEXT = 3025
    Public Const PEP_szLOWERBOUNDTEXT = 3030
    Public Const PEP_nINITIALSCALEFORYDATA = 3035
    Public Const PEP_nSCALEFORYDATA = 3040
    Public Const PEP_nYAXISSCALECONTROL = 3045
    Public Const PEP_nManualScaleControlY = 3050
    Public Const PEP_fManualMinY = 3055
    Public Const PEP_fManualMaxY = 3060
    Public Const PEP_bNOSCROLLINGSUBSETCONTROL = 3065
    Public Const PEP_nSCROLLINGSUBSETS = 3070
    Public Const PEP_nCSCROLLINGSUBSETS = 3075
    Public Const PEP_naRANDOMSUBSETSTOGRAPH = 3080
    Public Const PEP_naCRANDOMSUBSETSTOGRAPH = 3085
    ''' <summary>
    ''' PEP_nMethod and PEP_nCMethod are a plain and C pair (3090 and 3095), as are PEP_nMethodII
    ''' and PEP_nCMethodII at 3011 and 3012.
    ''' </summary>
    Public Const PEP_nMethod = 3090
    Public Const PEP_nCMethod = 3095
    Public Const PEP_nGridLineControl = 3100
    Public Const PEP_nCGridLineControl = 3105
    Public Const PEP_bGridInFront = 3110
    Public Const PEP_bCGridInFront = 3115
    Public Const PEP_bTREATCOMPSASNORMAL = 3120
    Public Const PEP_bCTREATCOMPSASNORMAL = 3125
    Public Const PEP_nCOMPARISONSUBSETS = 3130
    Public Const PEP_bALLOWCOORDPROMPTING = 3200
    Public Const PEP_bALLOWGRAPHHOTSPOTS = 3205
    Public Const PEP_bHotSpotData = 3210
    Public Const PEP_bMarkDataPoints = 3215
    Public Const PEP_bCMarkDataPoints = 3220
    Public Const PEP_nRYAXISCOMPARISONSUBSETS = 3225
    Public Const PEP_nRYAXISSCALECONTROL = 3230
    Public Const PEP_nINITIALSCALEFORRYDATA = 3235
    Public Const PEP_nMANUALSCALECONTROLRY = 3240
    Public Const PEP_fMANUALMINRY = 3245
    Public Const PEP_fMANUALMAXRY = 3250
    Public Const PEP_szRYAXISLABEL = 3255
    Public Const PEP_nSCALEFORRYDATA = 3256
    Public Const PEP_bALLOWPLOTCUSTOMIZATION = 3260
    Public Const PEP_bNEGATIVEFROMXAXIS = 3261
    Public Const PEP_bMANUALYAXISTICKNLINE = 3262
    Public Const PEP_fMANUALYAXISTICK = 3263
    Public Const PEP_fManualYAxisLine = 3264
    Public Const PEP_bMANUALRYAXISTICKNLINE = 3265
    Public Const PEP_fMANUALRYAXISTICK = 3266
    Public Const PEP_fMANUALRYAXISLINE = 3267
    Public Const PEP_fNullDataValue = 3268
    Public Const PEP_nPOINTSIZE = 3269
    Public Const PEP_naSUBSETPOINTTYPES = 3270
    Public Const PEP_naSubsetLineTypes = 3271
    Public Const PEP_ballowBestFitCurve = 3272
    Public Const PEP_nBESTFITDEGREE = 3273
    Public Const PEP_ballowSpline = 3274
    Public Const PEP_nCURVEGRANULARITY = 3275
    Public Const PEP_faAPPENDYDATA = 3276
    Public Const PEP_szaAPPENDPOINTLABELDATA = 3277
    Public Const PEP_bAllowLine = 3279
    Public Const PEP_bAllowPoint = 3280
    Public Const PEP_bAllowBestFitline = 3281
    Public Const PEP_nZooming = 3282
    Public Const PEP_bZOOMMODE = 3283
    Public Const PEP_fZOOMMINY = 3284
    Public Const PEP_fZOOMMAXY = 3285
    Public Const PEP_bFORCERIGHTYAXIS = 3286
    Public Const PEP_bAllowPointsPLUSLINE = 3287
    Public Const PEP_bAllowPointsPLUSSPLINE = 3288
    Public Const PEP_nSYMBOLFREQUENCY = 3289
    Public Const PEP_bSHOWANNOTATIONS = 3290
    ''' <summary>
    ''' PEP_bCSHOWANNOTATIONS is 3202, well below PEP_bSHOWANNOTATIONS 3290. The annotation
    ''' identifiers fill free numbers between 3201 and 3299 rather than one ordered run.
    ''' </summary>
    Public Const PEP_bCSHOWANNOTATIONS = 3202
    Public Const PEP_dwANNOTATIONCOLOR = 3203
    Public Const PEP_dwCANNOTATIONCOLOR = 3204
    Public Const PEP_faGRAPHANNOTATIONX = 3291
    Public Const PEP_faGRAPHANNOTATIONY = 3292
    Public Const PEP_szaGRAPHANNOTATIONTEXT = 3293
    Public Const PEP_nMAXAXISANNOTATIONCLUSTER = 3296
    Public Const PEP_faXAXISANNOTATION = 3297
    Public Const PEP_szaXAXISANNOTATIONTEXT = 3298
    Public Const PEP_faYAXISANNOTATION = 3299
    Public Const PEP_szaYAXISANNOTATIONTEXT = 3201
    Public Const PEP_bANNOTATIONSINFRONT = 3208
    Public Const PEP_nCURSORPAGEAMOUNT = 3211
    Public Const PEP_fLINEGAPTHRESHOLD = 3212
    Public Const PEP_faHORZLINEANNOTATION = 3213
    Public Const PEP_szaHORZLINEANNOTATIONTEXT = 3214
    Public Const PEP_naHORZLINEANNOTATIONTYPE = 3216
    Public Const PEP_dwaHORZLINEANNOTATIONCOLOR = 3217
    Public Const PEP_faVERTLINEANNOTATION = 3218
    Public Const PEP_szaVERTLINEANNOTATIONTEXT = 3219
    Public Const PEP_naVERTLINEANNOTATIONTYPE = 3221
    Public Const PEP_dwaVERTLINEANNOTATIONCOLOR = 3222
    Public Const PEP_bSHOWGRAPHANNOTATIONS = 3223
    Public Const PEP_bGridShowXAxisANNOTATIONS = 3224
    Public Const PEP_bGridShowYAxisANNOTATIONS = 3226
    Public Const PEP_bSHOWHORZLINEANNOTATIONS = 3227
    Public Const PEP_bSHOWVERTLINEANNOTATIONS = 3228
    Public Const PEP_bALLOWGRAPHANNOTHOTSPOTS = 3229
    Public Const PEP_bALLOWXAXISANNOTHOTSPOTS = 3231
    Public Const PEP_bALLOWYAXISANNOTHOTSPOTS = 3232
    Public Const PEP_bALLOWHORZLINEANNOTHOTSPOTS = 3233
    Public Const PEP_bALLOWVERTLINEANNOTHOTSPOTS = 3234
    Public Const PEP_dwaGRAPHANNOTATIONCOLOR = 3236
    Public Const PEP_dwaXAXISANNOTATIONCOLOR = 3237
    Public Const PEP_dwaYAXISANNOTATIONCOLOR = 3238
    Public Const PEP_nGRAPHANNOTATIONTEXTSIZE = 3242
    Public Const PEP_nAXESANNOTATIONTEXTSIZE = 3243
    Public Const PEP_nLINEANNOTATIONTEXTSIZE = 3244
    Public Const PEP_naGRAPHANNOTATIONTYPE = 3246
    Public Const PEP_nZOOMINTERFACEONLY = 3247
    Public Const PEP_fZOOMMINX = 3248
    Public Const PEP_fZOOMMAXX = 3249
    Public Const PEP_nDATAHOTSPOTLIMIT = 3251
    Public Const PEP_nHOURGLASSTHRESHOLD = 3252
    Public Const PEP_nHORZSCROLLPOS = 3253
    Public Const PEP_bAllowArea = 3254
    Public Const PEP_bVERTORIENT90DEGREES = 3257
    Public Const PEP_dwaPOINTCOLORS = 3258
    Public Const PEP_naMULTIAXESSUBSETS = 3001
    Public Const PEP_naGRAPHANNOTATIONAXIS = 3002
    Public Const PEP_naHORZLINEANNOTATIONAXIS = 3003
    Public Const PEP_naYAXISANNOTATIONAXIS = 3004
    Public Const PEP_nWORKINGAXIS = 3006
    Public Const PEP_faMULTIAXESPROPORTIONS = 3007
    Public Const PEP_naLEGENDANNOTATIONAXIS = 3008
    Public Const PEP_bLOGSCALEEXPLABELS = 3009
    Public Const PEP_nMethodII = 3011
    Public Const PEP_nCMethodII = 3012
    Public Const PEP_faXDATAII = 3013
    Public Const PEP_faYDATAII = 3014
    Public Const PEP_bUSINGXDATAII = 3016
    Public Const PEP_bUSINGYDATAII = 3017
    Public Const PEP_nDATETIMEMODE = 3018
    Public Const PEP_fBARWIDTH = 3019
    Public Const PEP_nSPECIFICPLOTMODE = 3021
    Public Const PEP_bAllowBar = 3022
    ''' <summary>
    ''' PEP_structGRAPHLOC shares its stem with the GRAPHLOC structure below.
    ''' </summary>
    Public Const PEP_structGRAPHLOC = 3023
    Public Const PEP_faAPPENDYDATAII = 3024
    Public Const PEP_bYAXISONRIGHT = 3026
    Public Const PEP_nGridShowYAxis = 3027
    Public Const PEP_nSHOWRYAXIS = 3028
    Public Const PEP_nGridShowXAxis = 3029
    Public Const PEP_nGRIDSTYLE = 3032
    Public Const PEP_bINVERTEDYAXIS = 3033
    Public Const PEP_bINVERTEDRYAXIS = 3034
    Public Const PEP_dwYAXISCOLOR = 3036
    Public Const PEP_dwRYAXISCOLOR = 3037
    Public Const PEP_dwXAXISCOLOR = 3038
    Public Const PEP_fFONTSIZEAXISCNTL = 3041
    Public Const PEP_fSizeLegendCntl = 3042
    Public Const PEP_bYAXISLONGTICKS = 3043
    Public Const PEP_bRYAXISLONGTICKS = 3044
    Public Const PEP_nMULTIAXESSEPARATORS = 3046
    Public Const PEP_nZOOMMINAXIS = 3047
    Public Const PEP_nZOOMMAXAXIS = 3048
    Public Const PEP_rectGRAPH = 3049
    Public Const PEP_rectAXIS = 3051
    Public Const PEP_szLEFTMARGIN = 3052
    Public Const PEP_szTOPMARGIN = 3053
    Public Const PEP_szRIGHTMARGIN = 3054
    Public Const PEP_szBOTTOMMARGIN = 3056
    Public Const PEP_bAUTOSCALEDATA = 3057
    Public Const PEP_faBESTFITCOEFFS = 3058
    Public Const PEP_naOVERLAPMULTIAXES = 3059
    Public Const PEP_bNOHIDDENLINESINAREA = 3061
    Public Const PEP_bSPECIFICPLOTMODECOLOR = 3062
    Public Const PEP_nAutoMinMaxPadding = 3063
    Public Const PEP_nLOGICALLIMIT = 3064
    Public Const PEP_bGraphForeground = 3066
    Public Const PEP_bALLOWSTEP = 3067
    Public Const PEP_naSUBSETDEGREE = 3068
    Public Const PEP_bScrollingVertZoom = 3069
    Public Const PEP_szAXISFORMATY = 3071
    Public Const PEP_szAXISFORMATRY = 3072
    Public Const PEP_fZOOMMINRY = 3073
    Public Const PEP_fZOOMMAXRY = 3074
    Public Const PEP_n3DTHRESHOLD = 3076
    Public Const PEP_bXAXISLONGTICKS = 3078
    Public Const PEP_bTXAXISLONGTICKS = 3079
    Public Const PEP_nHOTSPOTSIZE = 3081
    Public Const PEP_nLegendLocation = 3082
    Public Const PEP_bALLOWAXISLABELHOTSPOTS = 3083
    Public Const PEP_bALLOWAXISHOTSPOTS = 3084
    Public Const PEP_bAPPENDWITHNOUPDATE = 3086
    Public Const PEP_bBESTFITFIX = 3087
    Public Const PEP_dwBOXPLOTCOLOR = 3088
    Public Const PEP_naGRAPHANNOTATIONHOTSPOT = 3089
    Public Const PEP_bALLOWRIBBON = 3091
    Public Const PEP_bGridLineMultiples = 3092
    Public Const PEP_nSPECIALSCALINGY = 3093
    Public Const PEP_nSPECIALSCALINGRY = 3094
    Public Const PEP_nDELTAX = 3096
    Public Const PEP_nDELTASPERDAY = 3097
    Public Const PEP_fSTARTTIME = 3098
    Public Const PEP_fENDTIME = 3099
    Public Const PEP_nLOGTICKTHRESHOLD = 3101
    Public Const PEP_nMINIMUMPOINTSIZE = 3102
    ''' <summary>
    ''' A new run starts at 3300, again stepping by 5 at first, with 3400 onward holding single-step
    ''' table and histogram identifiers.
    ''' </summary>
    Public Const PEP_naAUTOSTATSUBSETS = 3300
    Public Const PEP_bNOSTACKEDDATA = 3305
    Public Const PEP_nPOINTSTOGRAPHINIT = 3310
    Public Const PEP_nPOINTSTOGRAPHVERSION = 3315
    Public Const PEP_nCPOINTSTOGRAPHVERSION = 3320
    Public Const PEP_nPOINTSTOGRAPH = 3325
    Public Const PEP_nCPOINTSTOGRAPH = 3330
    Public Const PEP_naRANDOMPOINTSTOGRAPH = 3335
    Public Const PEP_naCRANDOMPOINTSTOGRAPH = 3340
    Public Const PEP_nFORCEVERTICALPOINTS = 3345
    Public Const PEP_nCFORCEVERTICALPOINTS = 3350
    Public Const PEP_nGRAPHPLUSTABLE = 3355
    Public Const PEP_nCGRAPHPLUSTABLE = 3360
    Public Const PEP_nTABLEWHAT = 3365
    Public Const PEP_nCTABLEWHAT = 3370
    Public Const PEP_bALLOWTABLEHOTSPOTS = 3400
    Public Const PEP_bALLOWHISTOGRAM = 3401
    Public Const PEP_naALTFREQUENCIES = 3403
    Public Const PEP_nTARGETPOINTSTOTABLE = 3404
    Public Const PEP_nALTFREQTHRESHOLD = 3405
    Public Const PEP_fMANUALSTACKEDMAXY = 3406
    Public Const PEP_nMAXPOINTSTOGRAPH = 3407
    Public Const PEP_bNORANDOMPOINTSTOGRAPH = 3408
    Public Const PEP_szMANUALMAXPOINTLABEL = 3409
    Public Const PEP_szMANUALMAXDATASTRING = 3410
    Public Const PEP_ballowBestFitlineII = 3413
    Public Const PEP_ballowBestFitCurveII = 3414
    Public Const PEP_bAPPENDTOEND = 3415
    Public Const PEP_bALLOWHORIZONTALBAR = 3416
    Public Const PEP_nFIRSTPTLABELOFFSET = 3417
    Public Const PEP_fMANUALSTACKEDMINY = 3418
    Public Const PEP_bALLOWHORZBARSTACKED = 3419
    Public Const PEP_bTABLECOMPARISONSUBSETS = 3420
    Public Const PEP_bFORMATTABLE = 3421
    Public Const PEP_bALLOWTABLE = 3422
    Public Const PEP_nAUTOXDATA = 3423
    ''' <summary>
    ''' The X-axis scale identifiers start at 3600 and step by 5 up to 3635. The TX-axis identifiers
    ''' 3661 to 3679 are single-step.
    ''' </summary>
    Public Const PEP_nINITIALSCALEFORXDATA = 3600
    Public Const PEP_nSCALEFORXDATA = 3605
    Public Const PEP_nXAXISSCALECONTROL = 3610
    Public Const PEP_nManualScaleControlX = 3615
    Public Const PEP_fManualMinX = 3620
    Public Const PEP_fManualMaxX = 3625
    Public Const PEP_bGraphDataLabels = 3630
    Public Const PEP_bCGraphDataLabels = 3635
    Public Const PEP_bALLOWBUBBLE = 3640
    Public Const PEP_nBUBBLESIZE = 3641
    Public Const PEP_nALLOWDATALABELS = 3642
    Public Const PEP_szaDATAPOINTLABELS = 3643
    Public Const PEP_bManualXAxisTicknLine = 3644
    Public Const PEP_fManualXAxisTick = 3645
    Public Const PEP_fManualXAxisLine = 3646
    Public Const PEP_bAllowstick = 3648
    Public Const PEP_bScrollingHorzZoom = 3652
    Public Const PEP_bNORANDOMPOINTSTOEXPORT = 3653
    Public Const PEP_bXAXISVERTNUMBERING = 3654
    Public Const PEP_bENGSTATIONFORMAT = 3655
    Public Const PEP_fNullDataValueYX = 3656
    Public Const PEP_bASSUMESEQDATA = 3657
    Public Const PEP_faAPPENDXDATA = 3658
    Public Const PEP_faAPPENDXDATAII = 3659
    Public Const PEP_nTXAXISCOMPARISONSUBSETS = 3661
    Public Const PEP_nTXAXISSCALECONTROL = 3662
    Public Const PEP_nINITIALSCALEFORTXDATA = 3663
    Public Const PEP_nMANUALSCALECONTROLTX = 3664
    Public Const PEP_fMANUALMINTX = 3665
    Public Const PEP_fMANUALMAXTX = 3666
    Public Const PEP_szTXAXISLABEL = 3667
    Public Const PEP_nSCALEFORTXDATA = 3668
    Public Const PEP_bMANUALTXAXISTICKNLINE = 3669
    Public Const PEP_fMANUALTXAXISTICK = 3670
    Public Const PEP_fMANUALTXAXISLINE = 3671
    Public Const PEP_bFORCETOPXAXIS = 3672
    Public Const PEP_bXAXISONTOP = 3673
    Public Const PEP_bGridInvertedXAxis = 3674
    Public Const PEP_bINVERTEDTXAXIS = 3675
    Public Const PEP_nSHOWTXAXIS = 3676
    Public Const PEP_dwTXAXISCOLOR = 3677
    Public Const PEP_szAXISFORMATX = 3678
    Public Const PEP_szAXISFORMATTX = 3679
    Public Const PEP_bAllowContourLines = 3680
    Public Const PEP_bAllowContourColors = 3681
    Public Const PEP_fManualMinZ = 3682
    Public Const PEP_fManualMaxZ = 3683
    Public Const PEP_nManualScaleControlZ = 3684
    Public Const PEP_fMANUALZAXISLINE = 3685
    Public Const PEP_nCONTOURLINELABELDENSITY = 3686
    Public Const PEP_bSPECIALDATETIMEMODE = 3687
    ''' <summary>
    ''' PEP_bsmithCHART and PEP_nsmithCHART share 3800, like the other n and b pairs above.
    ''' </summary>
    Public Const PEP_bsmithCHART = 3800
    Public Const PEP_nsmithCHART = 3800
    Public Const PEP_bsMARTGRID = 3801
    Public Const PEP_nSHOWPOLARGRID = 3802
    Public Const PEP_nZeroDegreeOffset = 3803
    ''' <summary>
    ''' The 3900 run pairs plain and C forms five apart (3900 and 3905, 3910 and 3915).
    ''' </summary>
    Public Const PEP_nGROUPINGPERCENT = 3900
    Public Const PEP_nCGROUPINGPERCENT = 3905
    Public Const PEP_nDATALABELTYPE = 3910
    Public Const PEP_nCDATALABELTYPE = 3915
    Public Const PEP_nAUTOEXPLODE = 3920
    ''' <summary>
    ''' From 4000 to 4054 the identifiers are single-step. PEP_bSURFACEPOLYGONBORDERS and
    ''' PEP_bNOSURFACEPOLYGONBORDERS both resolve to 4009.
    ''' </summary>
    Public Const PEP_szZAxisLabel = 4000
    Public Const PEP_nDEGREEOFROTATION = 4001
    Public Const PEP_bALLOWROTATION = 4002
    Public Const PEP_bAutoRotation = 4003
    Public Const PEP_nROTATIONINCREMENT = 4004
    Public Const PEP_nRotationDetail = 4005
    Public Const PEP_bHorzScrollBar = 4006
    Public Const PEP_bVertScrollBar = 4007
    Public Const PEP_nViewingHeight = 4008
    Public Const PEP_bSURFACEPOLYGONBORDERS = 4009
    Public Const PEP_bNOSURFACEPOLYGONBORDERS = 4009
    Public Const PEP_nShowBoundingBox = 4010
    Public Const PEP_nRotationSpeed = 4011
    Public Const PEP_bAddSkirts = 4012
    Public Const PEP_nPolyMode = 4013
    Public Const PEP_structPOLYDATA = 4014
    Public Const PEP_dwXZBackColor = 4015
    Public Const PEP_dwYBackColor = 4016
    Public Const PEP_dwZAXISCOLOR = 4017
    Public Const PEP_nGridShowZAxis = 4018
    Public Const PEP_bMANUALZAXISTICKNLINE = 4019
    Public Const PEP_fMANUALZAXISTICK = 4020
    Public Const PEP_bZAXISLONGTICKS = 4021
    Public Const PEP_fZDISTANCE = 4022
    Public Const PEP_bINVERTEDZAXIS = 4023
    Public Const PEP_nSHOWCONTOUR = 4024
    Public Const PEP_bALLOWCONTOURCONTROL = 4025
    Public Const PEP_bSHOWCONTOURLEGENDS = 4026
    Public Const PEP_fMANUALCONTOURLINE = 4027
    Public Const PEP_fMANUALCONTOURMIN = 4028
    Public Const PEP_fMANUALCONTOURMAX = 4029
    Public Const PEP_nMANUALCONTOURSCALECONTROL = 4030
    Public Const PEP_nSHADINGSTYLE = 4031
    Public Const PEP_bRESETGDICACHE = 4032
    Public Const PEP_bGridShowZAxisLINEANNOTATIONS = 4035
    Public Const PEP_faZAXISLINEANNOTATION = 4036
    Public Const PEP_szaZAXISLINEANNOTATIONTEXT = 4037
    Public Const PEP_naZAXISLINEANNOTATIONTYPE = 4038
    Public Const PEP_dwaZAXISLINEANNOTATIONCOLOR = 4039
    Public Const PEP_faGRAPHANNOTATIONZ = 4040
    Public Const PEP_bANNOTATIONSONSURFACES = 4041
    Public Const PEP_bALLOWWIREFRAME = 4042
    Public Const PEP_bALLOWSURFACE = 4043
    Public Const PEP_bALLOWSURFACESHADING = 4044
    Public Const PEP_bALLOWSURFACECONTOUR = 4045
    Public Const PEP_bALLOWSURFACEPIXEL = 4046
    Public Const PEP_bUSINGZDATAII = 4047
    Public Const PEP_faZDATAII = 4048
    Public Const PEP_faAPPENDZDATA = 4049
    Public Const PEP_fNullDataValueZ = 4050
    Public Const PEP_nINITIALSCALEFORZDATA = 4051
    Public Const PEP_nSCALEFORZDATA = 4052
    Public Const PEP_faAPPENDZDATAII = 4053
    Public Const PEP_bDEGREEPROMPTING = 4054

    ''' <summary>
    ''' The Declare uses VB's default Ansi character set and passes three 32-bit Integers by value.
    ''' The DLL is located and loaded at the first call, so a missing DLL surfaces as an exception
    ''' at that call, not at startup. The returned Integer is whatever the native function reports.
    ''' </summary>
    Declare Function PEresetimage Lib "PEGRP32C.DLL" (ByVal hObject As Integer, ByVal nLength As Integer, ByVal nHeight As Integer) As Integer
    ''' <summary>
    ''' This takes the same hObject handle as PEresetimage and also returns the native Integer
    ''' result unchanged.
    ''' </summary>
    Declare Function PElaunchmaximize Lib "PEGRP32C.DLL" (ByVal hObject As Integer) As Integer

    ''' <summary>
    ''' No StructLayout attribute is given, so the VB default of sequential layout applies to the
    ''' fields in declaration order.
    ''' </summary>
    Structure POLYGONDATA

        ''' <summary>
        ''' VBFixedArray(3) gives an upper bound of 3, so four POINT3D elements. The attribute only
        ''' shapes VB file I/O such as FilePut; the array field itself stays Nothing until
        ''' Initialize runs.
        ''' </summary>
        <VBFixedArray(3)> _
        Dim Vertices() As POINT3D

        Dim NumberOfVertices As Integer
        Dim PolyColor As Integer
        Dim dwReserved1 As Integer
        Dim dwReserved2 As Integer

        ''' <summary>
        ''' ReDim without Preserve allocates a new four-element array with all coordinates at zero.
        ''' Calling it again discards any vertices already stored.
        ''' </summary>
        Public Sub Initialize()
            ReDim Vertices(3)
        End Sub

    End Structure

    ''' <summary>
    ''' In a VB file record the layout is four Integers followed by the eight Integers of the fixed
    ''' array, 12 × 4 = 48 bytes, provided Initialize has allocated extra.
    ''' </summary>
    Structure PEFILEHDR

        Dim nMajVersion As Integer
        Dim nMinVersion As Integer
        Dim nObjectType As Integer
        Dim dwSize As Integer

        <VBFixedArray(7)> _
        Dim extra() As Integer

        ''' <summary>
        ''' ReDim extra(7) makes indices 0 to 7, matching the VBFixedArray(7) bound above. Without
        ''' this call, extra is Nothing.
        ''' </summary>
        Public Sub Initialize()
            ReDim extra(7)
        End Sub

    End Structure

    ''' <summary>
    ''' With Sequential layout, dNumber is 8-byte aligned at offset 8, straight after the two
    ''' Integers, and szData follows at 16. With the Ansi character set, the 48 chars become 48
    ''' single bytes, for a total of 4 + 4 + 8 + 48 = 64 bytes.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Charset:=CharSet.Ansi)> _
    Structure CUSTOMGRIDNUMBERS
        Dim nAxisType As Integer
        Dim nAxisIndex As Integer
        Dim dNumber As Double
        ''' <summary>
        ''' ByValArray embeds exactly 48 characters inline, not a pointer. There is no Initialize in
        ''' this structure, so the caller must assign the Char array before the structure is
        ''' marshaled.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, sizeconst:=48)> _
        <VBFixedString(48)> Dim szData() As Char
    End Structure

    ''' <summary>
    ''' Under the default sequential layout, the Integer nSize is followed by a Double, so 4 bytes
    ''' of padding sit after nSize to keep fMin on an 8-byte boundary.
    ''' </summary>
    Structure EXTRAAXIS
        Dim nSize As Integer
        Dim fMin As Double
        Dim fMax As Double
        ''' <summary>
        ''' szLabel is inline 64-character storage and szFormat is inline 16-character storage. Both
        ''' are Nothing until assigned, like every array field in a structure.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, sizeconst:=64)> _
        <VBFixedString(64)> Dim szLabel() As Char
        Dim fManualLine As Double
        Dim fManualTick As Double
        <MarshalAs(UnmanagedType.ByValArray, sizeconst:=16)> _
        <VBFixedString(16)> Dim szFormat() As Char
        ''' <summary>
        ''' The closing five members are plain Integers. bInvertedAxis and bLogScale are carried as
        ''' 32-bit values rather than VB Booleans, so they hold 0 or a nonzero value.
        ''' </summary>
        Dim nShowAxis As Integer
        Dim nShowTickMark As Integer
        Dim bInvertedAxis As Integer
        Dim bLogScale As Integer
        Dim dwColor As Integer
    End Structure

    ''' <summary>
    ''' The four title and font fields are declared as inline 48-character arrays, so the
    ''' structure's size depends on them and on the embedded Rect.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Charset:=CharSet.Ansi)> _
    Structure GLOBALPROPERTIES
        Dim nObjectType As Integer
        <MarshalAs(UnmanagedType.ByValArray, sizeconst:=48)> _
        <VBFixedString(48)> Dim szMainTitle() As Char
        <MarshalAs(UnmanagedType.ByValArray, sizeconst:=48)> _
        <VBFixedString(48)> Dim szSubTitle() As Char
        Dim nSubsets As Integer
        Dim nPoints As Integer
        Dim bMonoWithSymbols As Integer
        Dim nDefOrientation As Integer
        Dim nPrepareImages As Integer
        Dim b3dDialogs As Integer
        Dim bDataShadows As Integer
        Dim bCustomization As Integer
        Dim bAllowExporting As Integer
        Dim bAllowMaximization As Integer
        Dim bAllowPopup As Integer
        Dim nPageWidth As Integer
        Dim nPageHeight As Integer
        ''' <summary>
        ''' Rect is a structure, so rectLogicalLoc is stored inline as four Integers (16 bytes)
        ''' rather than as a reference.
        ''' </summary>
        Dim rectLogicalLoc As Rect
        Dim bCustom As Integer
        Dim nViewingStyle As Integer
        Dim nCViewingStyle As Integer
        Dim dwMonoDesk As Integer
        Dim dwMonoText As Integer
        Dim dwMonoShadow As Integer
        Dim dwMonoGraphForeground As Integer
        Dim dwMonoBack As Integer
        Dim dwMonoTableForeColor As Integer
        Dim dwMonoTableBackColor As Integer
        Dim dwCMonoDesk As Integer
        Dim dwCMonoText As Integer
        Dim dwCMonoShadow As Integer
        Dim dwCMonoGraphForeground As Integer
        Dim dwCMonoBack As Integer
        Dim dwCMonoTableForeColor As Integer
        Dim dwCMonoTableBackColor As Integer
        Dim dwDesk As Integer
        Dim dwText As Integer
        Dim dwShadow As Integer
        Dim dwGraphForeground As Integer
        Dim dwBack As Integer
        Dim dwTableForeColor As Integer
        Dim dwTableBackColor As Integer
        Dim dwCDesk As Integer
        Dim dwCText As Integer
        Dim dwCShadow As Integer
        Dim dwCGraphForeground As Integer
        Dim dwCBack As Integer
        Dim dwCTableForeColor As Integer
        Dim dwCTableBackColor As Integer
        Dim nDataPrecision As Integer
        Dim nCDataPrecision As Integer
        Dim nFontSize As Integer
        Dim nCFontSize As Integer
        <MarshalAs(UnmanagedType.ByValArray, sizeconst:=48)> _
        <VBFixedString(48)> Dim szMainTitleFont() As Char
        Dim bMainTitleBold As Integer
        Dim bMainTitleItalic As Integer
        Dim bMainTitleUnderline As Integer
        <MarshalAs(UnmanagedType.ByValArray, sizeconst:=48)> _
        <VBFixedString(48)> Dim szCMainTitleFont() As Char
        Dim bCMainTitleBold As Integer
        Dim bCMainTitleItalic As Integer
        Dim bCMainTitleUnderline As Integer
        Dim bSubTitleBold As Integer
        Dim bSubTitleItalic As Integer
        Dim bSubTitleUnderline As Integer
        Dim bCSubTitleBold As Integer
        Dim bCSubTitleItalic As Integer
        Dim bCSubTitleUnderline As Integer
        Dim bLabelBold As Integer
        Dim bLabelItalic As Integer
        Dim bLabelUnderline As Integer
        Dim bCLabelBold As Integer
        Dim bCLabelItalic As Integer
        Dim bCLabelUnderline As Integer
        ''' <summary>
        ''' These two font fields are plain Strings with no MarshalAs, unlike the fixed 48-character
        ''' font fields above, so they carry no fixed size of their own.
        ''' </summary>
        Dim szTableFont As String
        Dim szCTableFont As String
        Dim bAllowSubsetHotSpots As Integer
        Dim ballowPointHotSpots As Integer
    End Structure

    ''' <summary>
    ''' Sequential layout puts 4 bytes of padding after nAxis so the two Doubles stay 8-byte
    ''' aligned, giving 4 + 4 + 8 + 8 = 24 bytes.
    ''' </summary>
    Structure GRAPHLOC
        Dim nAxis As Integer
        Dim fXval As Double
        Dim fYval As Double
    End Structure

    ''' <summary>
    ''' The four edges are in left, top, right, bottom order, the same order as the Rect fields
    ''' below, followed by three Integers.
    ''' </summary>
    Structure HOTSPOTDATA
        Dim HotSpotL As Integer
        Dim HotSpotT As Integer
        Dim HotSpotR As Integer
        Dim HotSpotB As Integer
        Dim nHotSpotType As Integer
        Dim n1 As Integer
        Dim n2 As Integer
    End Structure

    ''' <summary>
    ''' KEYDOWNDATA is three 32-bit Integers, 12 bytes in total.
    ''' </summary>
    Structure KEYDOWNDATA
        Dim nChar As Integer
        Dim nRepCnt As Integer
        Dim nFlags As Integer
    End Structure

    ''' <summary>
    ''' POINT3D is three Singles of 4 bytes each, 12 bytes in total. It is the element type of
    ''' POLYGONDATA.Vertices.
    ''' </summary>
    Structure POINT3D
        Dim x As Single
        Dim y As Single
        Dim Z As Single
    End Structure

    ''' <summary>
    ''' POINTSTRUCT is two 32-bit Integers, 8 bytes, in x-then-y order.
    ''' </summary>
    Structure POINTSTRUCT
        Dim x As Integer
        Dim y As Integer
    End Structure

    ''' <summary>
    ''' The field order left, top, right, bottom matches the Win32 RECT layout of four 32-bit
    ''' Integers, 16 bytes.
    ''' </summary>
    Structure Rect
        Dim left_Renamed As Integer
        Dim top As Integer
        Dim right_Renamed As Integer
        Dim bottom As Integer
    End Structure

    ''' <summary>
    ''' The vertical minimum, maximum and position come first, then the horizontal ones in the same
    ''' order. Code that copies between the two halves relies on that matching order.
    ''' </summary>
    Structure SCROLLPARMS
        Dim nVmin As Integer
        Dim nVmax As Integer
        Dim nVpos As Integer
        Dim nHmin As Integer
        Dim nHmax As Integer
        Dim nHpos As Integer
    End Structure

    ''' <summary>
    ''' The eight Integers are ordered month, day, year, then hour, minute field, second, weekday
    ''' and year-day. Any positional copy to or from another date layout must follow exactly this
    ''' order.
    ''' </summary>
    Structure TM
        Dim nMonth As Integer
        Dim nDay As Integer
        Dim nYear As Integer
        Dim nHour As Integer
        Dim nMinpute As Integer
        Dim nSecond As Integer
        Dim nWeekDay As Integer
        Dim nYearDay As Integer
    End Structure

End Module
