' Stand-in for the enumerations of Microsoft.VisualBasic.PowerPacks, which no package registry serves.

''' <summary>
''' Solid and Transparent are negative; every other style is numbered from 0 in the order of, and
''' with the value of, the System.Drawing.Drawing2D.HatchStyle of the same name.
''' </summary>
Public Enum FillStyle
    Transparent = -2
    Solid = -1
    Horizontal = 0
    Vertical
    ForwardDiagonal
    BackwardDiagonal
    Cross
    DiagonalCross
    Percent05
    Percent10
    Percent20
    Percent25
    Percent30
    Percent40
    Percent50
    Percent60
    Percent70
    Percent75
    Percent80
    Percent90
    LightDownwardDiagonal
    LightUpwardDiagonal
    DarkDownwardDiagonal
    DarkUpwardDiagonal
    WideDownwardDiagonal
    WideUpwardDiagonal
    LightVertical
    LightHorizontal
    NarrowVertical
    NarrowHorizontal
    DarkVertical
    DarkHorizontal
    DashedDownwardDiagonal
    DashedUpwardDiagonal
    DashedHorizontal
    DashedVertical
    SmallConfetti
    LargeConfetti
    ZigZag
    Wave
    DiagonalBrick
    HorizontalBrick
    Weave
    Plaid
    Divot
    DottedGrid
    DottedDiamond
    Shingle
    Trellis
    Sphere
    SmallGrid
    SmallCheckerBoard
    LargeCheckerBoard
    OutlinedDiamond
    SolidDiamond
End Enum

Public Enum BackStyle
    Transparent = 0
    Opaque = 1
End Enum
