Imports Microsoft.Win32

''' <summary>
''' The Imaging ActiveX controls. Numbering starts at 1.
''' </summary>
Public Enum ControlImagingEnum
    Admin = 1
    Edit = 2
    Scan = 3
    Annotation = 4
    Thumbnail = 5
    OCR = 6
End Enum

''' <summary>
''' Whether Internet Explorer and Office may load each Imaging control: a control is compatible
''' while the kill bit (&amp;H400) of its "Compatibility Flags" under ActiveX Compatibility is not set.
''' Activating clears that bit, deactivating sets it. Each method returns whether the registry
''' could be read or written; a control that is not registered gives False.
''' </summary>
Public Class ClsControlesImaging

    Private Const RamaCompatibilidad As String = "SOFTWARE\Microsoft\Internet Explorer\ActiveX Compatibility\"
    Private Const ValorFlags As String = "Compatibility Flags"
    Private Const KillBit As UInt32 = &H400UI

    Private ReadOnly _reg As New ClsRegistroWindows

    ''' <summary>
    ''' ProgID of each control, whose CLSID names its compatibility key.
    ''' </summary>
    Private Function ProgID(ByVal control As ControlImagingEnum) As String
        Select Case control
            Case ControlImagingEnum.Admin : Return "Imaging.AdminCtrl"
            Case ControlImagingEnum.Edit : Return "Imaging.EditCtrl"
            Case ControlImagingEnum.Scan : Return "Imaging.ScanCtrl"
            Case ControlImagingEnum.Annotation : Return "Imaging.AnnotationCtrl"
            Case ControlImagingEnum.Thumbnail : Return "Imaging.ThumbCtrl"
            Case ControlImagingEnum.OCR : Return "Imaging.OcrCtrl"
            Case Else : Throw New ArgumentException("Control no válido")
        End Select
    End Function

    Private Function RamaControl(ByVal control As ControlImagingEnum, ByRef strRama As String) As Boolean
        Dim strCLSID As String = String.Empty
        If Not _reg.RegEntry_GetValueSZ(RegistryHive.ClassesRoot, ProgID(control) & "\CLSID", "", strCLSID, RegistryView.Default) Then Return False
        strRama = RamaCompatibilidad & strCLSID
        Return True
    End Function

    Private Function LeerFlags(ByVal strRama As String, ByRef flags As UInt32) As Boolean
        Dim bExiste As Boolean = False
        flags = 0
        If Not _reg.RegEntry_Exists(RegistryHive.LocalMachine, strRama, ValorFlags, bExiste, RegistryView.Default) Then Return False
        Return Not bExiste OrElse _reg.RegEntry_GetValueDWORD(RegistryHive.LocalMachine, strRama, ValorFlags, flags, RegistryView.Default)
    End Function

    Public Function EsCompatible(ByVal control As ControlImagingEnum, ByRef bCompatible As Boolean) As Boolean
        Dim strRama As String = String.Empty, flags As UInt32
        If Not RamaControl(control, strRama) OrElse Not LeerFlags(strRama, flags) Then Return False
        bCompatible = ((flags And KillBit) = 0)
        Return True
    End Function

    Private Function PonerKillBit(ByVal control As ControlImagingEnum, ByVal bActivo As Boolean) As Boolean
        Dim strRama As String = String.Empty, flags As UInt32
        If Not RamaControl(control, strRama) OrElse Not LeerFlags(strRama, flags) Then Return False
        flags = If(bActivo, flags Or KillBit, flags And Not KillBit)
        Return _reg.RegEntry_SetValueDWORD(RegistryHive.LocalMachine, strRama, ValorFlags, flags, RegistryView.Default)
    End Function

    Public Function ActivarCompatibilidad(ByVal control As ControlImagingEnum) As Boolean
        Return PonerKillBit(control, False)
    End Function

    Public Function DesactivarCompatibilidad(ByVal control As ControlImagingEnum) As Boolean
        Return PonerKillBit(control, True)
    End Function

    Private Function Todos() As ControlImagingEnum()
        Return CType([Enum].GetValues(GetType(ControlImagingEnum)), ControlImagingEnum())
    End Function

    ''' <summary>
    ''' bCompatible is True only when every control is; False is returned if any check fails.
    ''' </summary>
    Public Function TodosCompatibles(ByRef bCompatible As Boolean) As Boolean
        bCompatible = True
        For Each control As ControlImagingEnum In Todos()
            Dim bEste As Boolean = False
            If Not EsCompatible(control, bEste) Then Return False
            bCompatible = bCompatible AndAlso bEste
        Next
        Return True
    End Function

    Public Function ActivarCompatibilidadTodos() As Boolean
        Return Todos().All(Function(c) ActivarCompatibilidad(c))
    End Function

    Public Function DesactivarCompatibilidadTodos() As Boolean
        Return Todos().All(Function(c) DesactivarCompatibilidad(c))
    End Function

End Class
