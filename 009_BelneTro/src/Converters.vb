''' <summary>
''' Conversions between each interface version's types and this library's, and between this
''' library's and the core's (VelraNo). Enums keep their numeric value; path items copy their four
''' parts.
''' </summary>
Friend Module Converters

    ''' <summary>
    ''' Each enum overload is a plain CType on the underlying Integer, so the number passes through
    ''' unchanged with no range check: 3 stays 3 and takes whatever name this enum gives 3, and a
    ''' number with no member still converts.
    ''' </summary>
    Public Function AsTargetType(ByVal control As IBelneTro.ControlImagingEnum) As ControlImagingEnum
        Return CType(control, ControlImagingEnum)
    End Function
    Public Function AsTargetType(ByVal control As IVelraNo_3_0_0.ControlImagingEnum) As ControlImagingEnum
        Return CType(control, ControlImagingEnum)
    End Function
    Public Function AsTargetType(ByVal control As IVelraNo_3_0_1.ControlImagingEnum) As ControlImagingEnum
        Return CType(control, ControlImagingEnum)
    End Function
    Public Function AsTargetType(ByVal control As IVelraNo_3_0_2.ControlImagingEnum) As ControlImagingEnum
        Return CType(control, ControlImagingEnum)
    End Function
    ''' <summary>
    ''' The outbound enum conversion toward VelraNo keeps the number in the same way.
    ''' </summary>
    Public Function AsTargetType(ByVal control As ControlImagingEnum) As VelraNo.ControlImagingEnum
        Return CType(control, VelraNo.ControlImagingEnum)
    End Function

    ''' <summary>
    ''' Every inbound path overload reads Drive, Directory, FileName and Extension in that order and
    ''' passes them to NuevoClsPathItems as they are, with no trimming or joining.
    ''' </summary>
    Public Function AsTargetType(ByVal partes As IBelneTro.ClsPathItems) As ClsPathItems
        Return NuevoClsPathItems(partes.Drive, partes.Directory, partes.FileName, partes.Extension)
    End Function
    Public Function AsTargetType(ByVal partes As IVelraNo_3_0_0.IPathItems) As ClsPathItems
        Return NuevoClsPathItems(partes.Drive, partes.Directory, partes.FileName, partes.Extension)
    End Function
    Public Function AsTargetType(ByVal partes As IVelraNo_3_0_1.IPathItems) As ClsPathItems
        Return NuevoClsPathItems(partes.Drive, partes.Directory, partes.FileName, partes.Extension)
    End Function
    Public Function AsTargetType(ByVal partes As IVelraNo_3_0_2.IPathItems) As ClsPathItems
        Return NuevoClsPathItems(partes.Drive, partes.Directory, partes.FileName, partes.Extension)
    End Function
    Public Function AsTargetType(ByVal partes As VelraNo.ClsPathItems) As ClsPathItems
        Return NuevoClsPathItems(partes.Drive, partes.Directory, partes.FileName, partes.Extension)
    End Function
    ''' <summary>
    ''' The outbound item is built inline because NuevoClsPathItems returns this library's type, not
    ''' VelraNo's.
    ''' </summary>
    Public Function AsTargetType(ByVal partes As ClsPathItems) As VelraNo.ClsPathItems
        Dim items As New VelraNo.ClsPathItems
        items.Drive = partes.Drive
        items.Directory = partes.Directory
        items.FileName = partes.FileName
        items.Extension = partes.Extension
        Return items
    End Function

    ''' <summary>
    ''' Shared builder for the inbound overloads; it creates a new ClsPathItems on each call and
    ''' assigns the four parts in order.
    ''' </summary>
    Private Function NuevoClsPathItems(ByVal strDrive As String, ByVal strDirectory As String, ByVal strFileName As String, ByVal strExtension As String) As ClsPathItems
        Dim items As New ClsPathItems
        items.Drive = strDrive
        items.Directory = strDirectory
        items.FileName = strFileName
        items.Extension = strExtension
        Return items
    End Function

End Module
