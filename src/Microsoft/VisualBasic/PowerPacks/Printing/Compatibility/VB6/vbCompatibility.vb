'The Microsoft Windows Printing Compatibility
'VB 6.0 Runtime library is intended to ease porting of printing code from VB 6.0 to Visual Basic NET.
'Please note that this library will not account for all changes, so post conversion
'changes may be necessary.

Option Explicit On 

Imports CrawlNotes
Imports System.Drawing.Printing

Namespace Global.Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
''' <summary>
''' Color constants.  Not complete, see VB6 docs.
''' </summary>
''' <remarks>Scale constants not needed they come from Drawing.Unit enum</remarks>
Public Module ColorConstants
    ''' <summary>
    ''' Values use the VB6 color layout &amp;H00BBGGRR, with red in the low byte and blue in the
    ''' third, which System.Drawing.ColorTranslator.FromWin32 or FromOle reads; the % suffix types
    ''' the shorter literals as Integer.
    ''' </summary>
    Public Const vbBlack As Integer = &H0%
    Public Const vbRed As Integer = &HFF%
    Public Const vbGreen As Integer = &HFF00%
    ''' <summary>
    ''' Mixed colors add their channel bytes: yellow is red &amp;HFF plus green &amp;HFF00, giving
    ''' &amp;HFFFF.
    ''' </summary>
    Public Const vbYellow As Integer = &HFFFF%
    Public Const vbBlue As Integer = &HFF0000
    Public Const vbMagenta As Integer = &HFF00FF
    Public Const vbCyan As Integer = &HFFFF00
    ''' <summary>
    ''' White sets all three channel bytes to &amp;HFF; the top byte stays zero for every color in
    ''' this module, unlike the system colors below.
    ''' </summary>
    Public Const vbWhite As Integer = &HFFFFFF
End Module

''' <summary>
''' Draw style constants
''' </summary>
''' <remarks></remarks>
Public Module DrawStyleConstants
    ''' <summary>
    ''' Values 0 to 4 follow the same order as System.Drawing.Drawing2D.DashStyle, so a number in
    ''' this range names the matching dash pattern there.
    ''' </summary>
    Public Const vbSolid As Short = 0
    Public Const vbDash As Short = 1
    Public Const vbDot As Short = 2
    Public Const vbDashDot As Short = 3
    Public Const vbDashDotDot As Short = 4
End Module

''' <summary>
''' Fill style constants
''' </summary>
''' <remarks></remarks>
Public Module FillStyleConstants
    ''' <summary>
    ''' 0 and 1 choose a solid or an empty interior; 2 to 7 name hatch patterns.
    ''' </summary>
    Public Const vbFSSolid As Short = 0
    Public Const vbFSTransparent As Short = 1
    Public Const vbHorizontalLine As Short = 2
    Public Const vbVerticalLine As Short = 3
    Public Const vbUpwardDiagonal As Short = 4
    Public Const vbDownwardDiagonal As Short = 5
    Public Const vbCross As Short = 6
    Public Const vbDiagonalCross As Short = 7
End Module

''' <summary>
''' Printer constants
''' </summary>
Public Module PrinterObjectConstants
    ''' <summary>
    ''' Color mode, duplex, orientation, bin and paper codes reuse small numbers, so a value means
    ''' something only together with the printer setting it is given to: 1 is monochrome here but
    ''' simplex, portrait, the upper bin or letter paper below.
    ''' </summary>
    Public Const vbPRCMMonochrome As Short = 1
    Public Const vbPRCMColor As Short = 2
    Public Const vbPRDPSimplex As Short = 1
    Public Const vbPRDPHorizontal As Short = 2
    Public Const vbPRDPVertical As Short = 3
    Public Const vbPRORPortrait As Short = 1
    Public Const vbPRORLandscape As Short = 2
    ''' <summary>
    ''' Bin numbers match System.Drawing.Printing.PaperSourceKind, which has no 12 or 13, hence the
    ''' jump to 14 for the cassette.
    ''' </summary>
    Public Const vbPRBNUpper As Short = 1
    Public Const vbPRBNLower As Short = 2
    Public Const vbPRBNMiddle As Short = 3
    Public Const vbPRBNManual As Short = 4
    Public Const vbPRBNEnvelope As Short = 5
    Public Const vbPRBNEnvManual As Short = 6
    Public Const vbPRBNAuto As Short = 7
    Public Const vbPRBNTractor As Short = 8
    Public Const vbPRBNSmallFmt As Short = 9
    Public Const vbPRBNLargeFmt As Short = 10
    Public Const vbPRBNLargeCapacity As Short = 11
    Public Const vbPRBNCassette As Short = 14
    ''' <summary>
    ''' Paper size numbers match System.Drawing.Printing.PaperKind, for example 9 for A4.
    ''' </summary>
    Public Const vbPRPSLetter As Short = 1
    Public Const vbPRPSLetterSmall As Short = 2
    Public Const vbPRPSTabloid As Short = 3
    Public Const vbPRPSLedger As Short = 4
    Public Const vbPRPSLegal As Short = 5
    Public Const vbPRPSStatement As Short = 6
    Public Const vbPRPSExecutive As Short = 7
    Public Const vbPRPSA3 As Short = 8
    Public Const vbPRPSA4 As Short = 9
    Public Const vbPRPSA4Small As Short = 10
    Public Const vbPRPSA5 As Short = 11
    Public Const vbPRPSB4 As Short = 12
    Public Const vbPRPSB5 As Short = 13
    Public Const vbPRPSFolio As Short = 14
    Public Const vbPRPSQuarto As Short = 15
    Public Const vbPRPS10x14 As Short = 16
    Public Const vbPRPS11x17 As Short = 17
    Public Const vbPRPSNote As Short = 18
    Public Const vbPRPSEnv9 As Short = 19
    Public Const vbPRPSEnv10 As Short = 20
    Public Const vbPRPSEnv11 As Short = 21
    Public Const vbPRPSEnv12 As Short = 22
    Public Const vbPRPSEnv14 As Short = 23
    Public Const vbPRPSCSheet As Short = 24
    Public Const vbPRPSDSheet As Short = 25
    Public Const vbPRPSESheet As Short = 26
    Public Const vbPRPSEnvDL As Short = 27
    Public Const vbPRPSEnvC3 As Short = 29
    Public Const vbPRPSEnvC4 As Short = 30
    ''' <summary>
    ''' The C envelopes are listed out of numeric order: C5 is 28, below C3 at 29.
    ''' </summary>
    Public Const vbPRPSEnvC5 As Short = 28
    Public Const vbPRPSEnvC6 As Short = 31
    Public Const vbPRPSEnvC65 As Short = 32
    Public Const vbPRPSEnvB4 As Short = 33
    Public Const vbPRPSEnvB5 As Short = 34
    Public Const vbPRPSEnvB6 As Short = 35
    Public Const vbPRPSEnvItaly As Short = 36
    Public Const vbPRPSEnvMonarch As Short = 37
    Public Const vbPRPSEnvPersonal As Short = 38
    Public Const vbPRPSFanfoldUS As Short = 39
    Public Const vbPRPSFanfoldStdGerman As Short = 40
    Public Const vbPRPSFanfoldLglGerman As Short = 41
    ''' <summary>
    ''' 256 lies above every predefined size, marking a size set by the user.
    ''' </summary>
    Public Const vbPRPSUser As Short = 256
    ''' <summary>
    ''' Quality values run from -1 to -4.
    ''' </summary>
    Public Const vbPRPQDraft As Short = -1
    ''' <summary>
    ''' Because they are negative, these quality codes cannot be mistaken for a positive resolution
    ''' in dots per inch; their order matches PrinterResolutionKind Draft through High.
    ''' </summary>
    Public Const vbPRPQLow As Short = -2
    Public Const vbPRPQMedium As Short = -3
    Public Const vbPRPQHigh As Short = -4
End Module

''' <summary>
''' ScaleMode constants ( see Drawing.GraphicsUnit for equivalents )
''' </summary>
''' <remarks></remarks>
Public Module ScaleModeConstants
    ''' <summary>
    ''' 0 means a scale defined by the user rather than a fixed unit.
    ''' </summary>
    Public Const vbUser As Short = 0
    ''' <summary>
    ''' Among the fixed units, one inch is 1440 twips, 72 points, 25.4 millimeters, 2.54 centimeters
    ''' or 2540 himetric units, so dividing twips by 20 gives points.
    ''' </summary>
    Public Const vbTwips As Short = 1
    Public Const vbPoints As Short = 2
    Public Const vbPixels As Short = 3
    Public Const vbCharacters As Short = 4
    Public Const vbInches As Short = 5
    Public Const vbMillimeters As Short = 6
    Public Const vbCentimeters As Short = 7
    Public Const vbHimetric As Short = 8
End Module

''' <summary>
''' Only a few System.Drawing.SystemColors are equivalent to the VB6 system color constants.
''' </summary>
Public Module SystemColorConstants
    ''' <summary>
    ''' The high bit makes each system color negative as an Integer (&amp;H80000000 is -2147483648),
    ''' so it never equals an RGB value, which lies between 0 and &amp;HFFFFFF; the low byte is the
    ''' Windows system color index.
    ''' </summary>
    Public Const vbScrollBars As Integer = &H80000000
    Public Const vbDesktop As Integer = &H80000001
    Public Const vbActiveTitleBar As Integer = &H80000002
    Public Const vbInactiveTitleBar As Integer = &H80000003
    Public Const vbMenuBar As Integer = &H80000004
    Public Const vbWindowBackground As Integer = &H80000005
    Public Const vbWindowFrame As Integer = &H80000006
    Public Const vbMenuText As Integer = &H80000007
    Public Const vbWindowText As Integer = &H80000008
    Public Const vbActiveTitleBarText As Integer = &H80000009
    ''' <summary>
    ''' Some names are aliases that share one value, such as vbTitleBarText and
    ''' vbActiveTitleBarText, so a lookup by value cannot tell them apart.
    ''' </summary>
    Public Const vbTitleBarText As Integer = &H80000009
    Public Const vbActiveBorder As Integer = &H8000000A
    Public Const vbInactiveBorder As Integer = &H8000000B
    Public Const vbApplicationWorkspace As Integer = &H8000000C
    ''' <summary>
    ''' For example &amp;H8000000D carries index 13, the highlight color.
    ''' </summary>
    Public Const vbHighlight As Integer = &H8000000D
    Public Const vbHighlightText As Integer = &H8000000E
    Public Const vbButtonFace As Integer = &H8000000F
    Public Const vb3DFace As Integer = &H8000000F
    Public Const vb3DShadow As Integer = &H80000010
    Public Const vbButtonShadow As Integer = &H80000010
    Public Const vbGrayText As Integer = &H80000011
    Public Const vbButtonText As Integer = &H80000012
    Public Const vbInactiveCaptionText As Integer = &H80000013
    Public Const vbInactiveTitleBarText As Integer = &H80000013
    Public Const vb3DHighlight As Integer = &H80000014
    Public Const vb3DDKShadow As Integer = &H80000015
    Public Const vb3DLight As Integer = &H80000016
    Public Const vbInfoText As Integer = &H80000017
    Public Const vbInfoBackground As Integer = &H80000018
End Module
End Namespace
