''' <summary>
''' Gives COM clients downloading and option setting by forwarding to one VelraNo.ClsIsxdl object.
''' Downloads come either as one call per file with DescargarArchivo or through AddFile,
''' DownloadFiles and ClearFiles. The constructor creates that object once, and every entry point
''' shares it. Calls made through different interfaces on the same instance therefore act on one
''' object, and AddFile, DownloadFiles and ClearFiles may be mixed across interfaces. The suffixed
''' members implement IBelneTro.ClsIsxdl and the three IVelraNo interfaces. Each calls the
''' unsuffixed member, converting the option enum on the SetOption path.
''' </summary>
<ComClass(ClsIsxdl.ClassId, ClsIsxdl.InterfaceId, ClsIsxdl.EventsId)> _
Public Class ClsIsxdl
    Implements IBelneTro.ClsIsxdl
    Implements IVelraNo_3_0_0.IIsxdl
    Implements IVelraNo_3_0_1.IIsxdl
    Implements IVelraNo_3_0_2.IIsxdl

    Public Const ClassId As String = "36060357-4779-46dc-b7d9-69f0598a22ad"
    Public Const InterfaceId As String = "232b4c43-903d-4560-95cb-356c3a22fb13"
    Public Const EventsId As String = "f682591f-7c1d-467b-9ae0-cc434f3fcf65"

    ''' <summary>
    ''' Nothing replaces this after the constructor, so it carries any state kept between AddFile,
    ''' DownloadFiles and ClearFiles calls for the whole life of the instance.
    ''' </summary>
    Private _obj As VelraNo.ClsIsxdl

    Public Sub AddFile_2_0_1(ByVal strUrl As String, ByVal strPath As String) Implements IBelneTro.ClsIsxdl.AddFile
        AddFile(strUrl, strPath)
    End Sub

    Public Sub ClearFiles_2_0_1() Implements IBelneTro.ClsIsxdl.ClearFiles
        ClearFiles()
    End Sub

    Public Function DescargarArchivo_2_0_1(ByVal strUrl As String, ByVal strPath As String) As Boolean Implements IBelneTro.ClsIsxdl.DescargarArchivo
        Return DescargarArchivo(strUrl, strPath)
    End Function

    Public Function DownloadFiles_2_0_1() As Boolean Implements IBelneTro.ClsIsxdl.DownloadFiles
        Return DownloadFiles()
    End Function

    ''' <summary>
    ''' Each interface declares its own EnumIdxdlOption type, so the value first goes through
    ''' Converters.AsTargetType. The overload for that type must yield the EnumIdxdlOption that the
    ''' public SetOption accepts.
    ''' </summary>
    Public Function SetOption_2_0_1(ByVal OptionId As IBelneTro.EnumIdxdlOption, ByVal strValue As String) As Boolean Implements IBelneTro.ClsIsxdl.SetOption
        Return SetOption(Converters.AsTargetType(OptionId), strValue)
    End Function


    ''' <summary>
    ''' COM can only create the class through this public parameterless constructor, which also
    ''' builds the shared wrapped object.
    ''' </summary>
    Public Sub New()
        _obj = New VelraNo.ClsIsxdl()
    End Sub

    Public Function DescargarArchivo(strUrl As String, strPath As String) As Boolean
        Return _obj.DescargarArchivo(strUrl, strPath)
    End Function

    Public Sub ClearFiles()
        _obj.ClearFiles()
    End Sub

    ''' <summary>
    ''' This converts a second time, from this class's EnumIdxdlOption to whatever type the wrapped
    ''' object's SetOption takes. A call arriving through an interface therefore passes through two
    ''' conversions, and the Boolean result comes back unchanged.
    ''' </summary>
    Public Function SetOption(OptionId As EnumIdxdlOption, strValue As String) As Boolean
        Return _obj.SetOption(Converters.AsTargetType(OptionId), strValue)
    End Function

    Public Sub AddFile(ByVal strUrl As String, ByVal strPath As String)
        _obj.AddFile(strUrl, strPath)
    End Sub

    ''' <summary>
    ''' The wrapped object's result is returned as is. No error handling is added here, so any
    ''' exception it raises goes straight to the COM caller.
    ''' </summary>
    Public Function DownloadFiles() As Boolean
        Return _obj.DownloadFiles()
    End Function

    Public Sub AddFile_3_0_0(ByVal strUrl As String, ByVal strPath As String) Implements IVelraNo_3_0_0.IIsxdl.AddFile
        AddFile(strUrl, strPath)
    End Sub

    Public Sub ClearFiles_3_0_0() Implements IVelraNo_3_0_0.IIsxdl.ClearFiles
        ClearFiles()
    End Sub

    Public Function DescargarArchivo_3_0_0(ByVal strUrl As String, ByVal strPath As String) As Boolean Implements IVelraNo_3_0_0.IIsxdl.DescargarArchivo
        Return DescargarArchivo(strUrl, strPath)
    End Function

    Public Function DownloadFiles_3_0_0() As Boolean Implements IVelraNo_3_0_0.IIsxdl.DownloadFiles
        Return DownloadFiles()
    End Function

    ''' <summary>
    ''' This uses the same two-step conversion as SetOption_2_0_1, starting from the IVelraNo_3_0_0
    ''' enum. The 3_0_1 and 3_0_2 wrappers below differ only in the enum type they accept.
    ''' </summary>
    Public Function SetOption_3_0_0(ByVal OptionId As IVelraNo_3_0_0.EnumIdxdlOption, ByVal strValue As String) As Boolean Implements IVelraNo_3_0_0.IIsxdl.SetOption
        Return SetOption(Converters.AsTargetType(OptionId), strValue)
    End Function

    Public Sub AddFile_3_0_1(ByVal strUrl As String, ByVal strPath As String) Implements IVelraNo_3_0_1.IIsxdl.AddFile
        AddFile(strUrl, strPath)
    End Sub

    Public Sub ClearFiles_3_0_1() Implements IVelraNo_3_0_1.IIsxdl.ClearFiles
        ClearFiles()
    End Sub

    Public Function DescargarArchivo_3_0_1(ByVal strUrl As String, ByVal strPath As String) As Boolean Implements IVelraNo_3_0_1.IIsxdl.DescargarArchivo
        Return DescargarArchivo(strUrl, strPath)
    End Function

    Public Function DownloadFiles_3_0_1() As Boolean Implements IVelraNo_3_0_1.IIsxdl.DownloadFiles
        Return DownloadFiles()
    End Function

    Public Function SetOption_3_0_1(ByVal OptionId As IVelraNo_3_0_1.EnumIdxdlOption, ByVal strValue As String) As Boolean Implements IVelraNo_3_0_1.IIsxdl.SetOption
        Return SetOption(Converters.AsTargetType(OptionId), strValue)
    End Function

    Public Sub AddFile_3_0_2(ByVal strUrl As String, ByVal strPath As String) Implements IVelraNo_3_0_2.IIsxdl.AddFile
        AddFile(strUrl, strPath)
    End Sub

    Public Sub ClearFiles_3_0_2() Implements IVelraNo_3_0_2.IIsxdl.ClearFiles
        ClearFiles()
    End Sub

    Public Function DescargarArchivo_3_0_2(ByVal strUrl As String, ByVal strPath As String) As Boolean Implements IVelraNo_3_0_2.IIsxdl.DescargarArchivo
        Return DescargarArchivo(strUrl, strPath)
    End Function

    Public Function DownloadFiles_3_0_2() As Boolean Implements IVelraNo_3_0_2.IIsxdl.DownloadFiles
        Return DownloadFiles()
    End Function

    Public Function SetOption_3_0_2(ByVal OptionId As IVelraNo_3_0_2.EnumIdxdlOption, ByVal strValue As String) As Boolean Implements IVelraNo_3_0_2.IIsxdl.SetOption
        Return SetOption(Converters.AsTargetType(OptionId), strValue)
    End Function
End Class
