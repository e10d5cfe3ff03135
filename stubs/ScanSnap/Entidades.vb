' Stand-in for the ScanSnap wrapper (not to be had): the scan profile, the result of a scan and the
' options that 029 hands from its TWAIN settings to its ScanSnap code.
Namespace Lorvivex.Data.ScanSnap.Entities

    Public Class ScanProfile
        Public Property Info As New ProfileInfo
        Public Property Launch As New ProfileLaunch
        Public Property Scanning As New ProfileScanning
    End Class

    Public Class ProfileInfo
        Public Property IFVersion As Integer
    End Class

    Public Class ProfileLaunch
        Public Property WithoutLaunch As EnumWithoutLaunch
        Public Property Label As String
    End Class

    Public Class ProfileScanning
        Public Property Device As EnumScanSnapDevices
        Public Property BlankPageSkip As EnumBlankPageSkip
        Public Property BWBrightness As EnumBWBrightness
        Public Property ColorMode As EnumColorMode
        Public Property ScanMode As EnumScanMode
        Public Property Compression As EnumCompression
        Public Property HighCompression As EnumHighCompression
        Public Property MultiFeedControl As EnumMultiFeedControl
        Public Property FileNameFormat As EnumFileNameFormat
        Public Property Format As EnumFormat
        Public Property PaperSize As EnumPaperSize
        Public Property ReduceBleedThrough As EnumReduceBleedThrough
        Public Property Rotation As EnumRotation
        Public Property Deskew As EnumDeskew
        Public Property PDFA As EnumPDFA
        Public Property TextOnlyDocument As EnumTextOnlyDocument
        Public Property OcrPage As EnumOcrPage
        Public Property Searchable As EnumSearchable
        Public Property SearchableLang As EnumSearchableLang
        Public Property ScanningSide As EnumScanningSide
        Public Property ContinueScan As EnumContinueScan
        Public Property MultiPreCorrection As EnumMultiPreCorrection
        Public Property PaperType As EnumPaperType
        ''' <summary>The name of the file to write, without its extension.</summary>
        Public Property FileName As String
        Public Property SaveFolder As String
    End Class

    Public Class ResulScan
        Public Property ResulCode As EnumResulScan
        Public Property Message As String = ""
        Public Property ScannedFiles As New List(Of String)
    End Class

    ''' <summary>
    ''' 029's colour (its EnumColorImagen) and paper source (its eEscanerOrigenPapel) for a ScanSnap scan,
    ''' held as the numbers of those enumerations, since this assembly can't name 029's types.
    ''' </summary>
    Public Class ScanConfigurationModel
        Public Property ColorImagen As Integer
        Public Property EpaperSuply As Integer
    End Class

End Namespace
