' Stand-in for the ScanSnap wrapper (not to be had): the enumerations of a scan profile that 029 sets.
' Only the members it names; the profile's choices change nothing in the stand-in but the colour mode.
Namespace Lorvivex.Data.ScanSnap.Entities

    Public Enum EnumScanSnapDevices
        Other
        IX500
        IX100
        SV600
        S1100
        S1300
        S1500
        S300
    End Enum

    Public Enum EnumResulScan
        Seccessfull
        Cancelled
        [Error]
    End Enum

    Public Enum EnumWithoutLaunch
        Windows
    End Enum

    Public Enum EnumBlankPageSkip
        CategorizeIt
    End Enum

    Public Enum EnumBWBrightness
        Normal
    End Enum

    Public Enum EnumColorMode
        Color
        Gray
        Bw
    End Enum

    Public Enum EnumScanMode
        Color
        BW
    End Enum

    Public Enum EnumCompression
        Lexnet
    End Enum

    Public Enum EnumHighCompression
        Normal
    End Enum

    Public Enum EnumFileNameFormat
        ReplaceFileName
    End Enum

    Public Enum EnumFormat
        Multipage
    End Enum

    Public Enum EnumPaperSize
        None
    End Enum

    Public Enum EnumReduceBleedThrough
        None
    End Enum

    Public Enum EnumRotation
        ExifInfo
    End Enum

    Public Enum EnumDeskew
        Do_deskew
    End Enum

    Public Enum EnumPDFA
        PDFA_standard
    End Enum

    Public Enum EnumOcrPage
        Disable
        Use_only_text_to_make_pdf_file_searchable
    End Enum

    Public Enum EnumSearchable
        CreateSearchablePdf
    End Enum

    Public Enum EnumSearchableLang
        Spanish
    End Enum

    Public Enum EnumScanningSide
        [Single]
        [Double]
    End Enum

    Public Enum EnumContinueScan
        Disabled
        Enable
    End Enum

    Public Enum EnumMultiPreCorrection
        Disable
    End Enum

    Public Enum EnumPaperType
        Normal
    End Enum

    Public Enum EnumMultiFeedControl
        Disable
        Use_together
    End Enum

    Public Enum EnumTextOnlyDocument
        Reduce_the_quality
    End Enum

End Namespace
