' Stand-in for GdPicture.NET 9 (not to be had): the enumerations the suite passes and reads.

''' <summary>Result of a call; OK is 0, as callers compare GetStat() with 0.</summary>
Public Enum GdPictureStatus
    OK = 0
    GenericError = 1
    InvalidParameter = 2
    FileNotFound = 10
    UnknownImageFormat = 13
    PdfPasswordRequired = 30
End Enum

''' <summary>Corner of the page that PDF coordinates are measured from, inwards.</summary>
Public Enum PdfOrigin
    PdfOriginTopLeft = 1
    PdfOriginTopRight = 2
    PdfOriginBottomRight = 3
    PdfOriginBottomLeft = 4
End Enum

Public Enum PdfMeasurementUnit
    PdfMeasurementUnitPoint = 0
    PdfMeasurementUnitMillimeter = 1
    PdfMeasurementUnitCentimeter = 2
    PdfMeasurementUnitInch = 3
End Enum

Public Enum PdfTextMode
    PdfTextModeFill = 0
End Enum

Public Enum TiffCompression
    TiffCompressionNONE = 1
    TiffCompressionCCITT3 = 3
    TiffCompressionCCITT4 = 4
    TiffCompressionLZW = 5
End Enum

''' <summary>Same values as System.Drawing.FontStyle.</summary>
<Flags>
Public Enum FontStyle
    FontStyleRegular = 0
    FontStyleBold = 1
    FontStyleItalic = 2
    FontStyleBoldItalic = 3
    FontStyleUnderline = 4
    FontStyleStrikeout = 8
End Enum
