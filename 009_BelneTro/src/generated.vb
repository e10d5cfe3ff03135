Imports System.Runtime.InteropServices

''' <summary>
''' COM clients locate this class through these three GUIDs, so they must stay fixed once
''' registered. Any public member added, removed or reordered changes the generated class
''' interface that early-bound clients were built against.
''' </summary>
<ComClass(ClsStrings.ClassId, ClsStrings.InterfaceId, ClsStrings.EventsId)>
Public Class ClsStrings
    Implements IBelneTro.ClsStrings
    Implements IVelraNo_3_0_0.IStrings
    Implements IVelraNo_3_0_1.IStrings
    Implements IVelraNo_3_0_2.IStrings

    ''' <summary>
    ''' If these values change, every client that registered or compiled against the old
    ''' identifiers can no longer create or bind to this class.
    ''' </summary>
    Public Const ClassId As String = "B604E06A-298B-4075-BB3C-3FCD99DE78B5"
    Public Const InterfaceId As String = "DC45CD87-1CFE-4C86-806B-A32C90512577"
    Public Const EventsId As String = "13E78A00-91DE-4321-94AB-CAEA5C45CBB4"

    ''' <summary>
    ''' Each wrapper instance owns its own library instance, created in the constructor. All
    ''' interface versions of one wrapper share that instance.
    ''' </summary>
    Private _obj As VelraNo.ClsStrings

    ''' <summary>
    ''' Each versioned method only forwards to the unsuffixed public method, so every interface
    ''' version behaves the same. Per-version behaviour belongs in these methods, not in the
    ''' shared one.
    ''' </summary>
    Public Function ContainsAny_2_0_1(ByVal strEntrada As String, ByVal strCaracteresBusqueda As String) As String Implements IBelneTro.ClsStrings.ContainsAny
        Return ContainsAny(strEntrada, strCaracteresBusqueda)
    End Function

    Public Function ContainsAny_3_0_0(ByVal strEntrada As String, ByVal strCaracteresBusqueda As String) As String Implements IVelraNo_3_0_0.IStrings.ContainsAny
        Return ContainsAny(strEntrada, strCaracteresBusqueda)
    End Function

    Public Function ContainsAny_3_0_1(ByVal strEntrada As String, ByVal strCaracteresBusqueda As String) As String Implements IVelraNo_3_0_1.IStrings.ContainsAny
        Return ContainsAny(strEntrada, strCaracteresBusqueda)
    End Function

    ''' <summary>
    ''' COM activation needs this public parameterless constructor. Because it creates the
    ''' library object, no member can see a null _obj.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        _obj = New VelraNo.ClsStrings()
    End Sub

    ''' <summary>
    ''' This is the single point where the call reaches the library. Inputs and results pass
    ''' through unchanged, so the library's handling of empty or null strings applies as is.
    ''' </summary>
    Public Function ContainsAny(ByVal strEntrada As String, ByVal strCaracteresBusqueda As String) As String
        Return _obj.ContainsAny(strEntrada, strCaracteresBusqueda)
    End Function

    Public Function ContainsAny_3_0_2(ByVal strEntrada As String, ByVal strCaracteresBusqueda As String) As String Implements IVelraNo_3_0_2.IStrings.ContainsAny
        Return ContainsAny(strEntrada, strCaracteresBusqueda)
    End Function

End Class

''' <summary>
''' These GUIDs, like those of the other classes, identify the type to COM clients and must not
''' change after registration.
''' </summary>
<ComClass(ClsVersionString.ClassId, ClsVersionString.InterfaceId, ClsVersionString.EventsId)>
Public Class ClsVersionString
    Implements IBelneTro.ClsVersionString
    Implements IVelraNo_3_0_0.IVersionString
    Implements IVelraNo_3_0_1.IVersionString
    Implements IVelraNo_3_0_2.IVersionString

    Public Const ClassId As String = "5EBB43BE-EC06-479F-99C1-3EE04CC36760"
    Public Const InterfaceId As String = "39498D1A-5910-4435-A004-855029E84157"
    Public Const EventsId As String = "2FD401B7-E2DE-427D-BDD7-BDF8BD1D69A8"

    Private _obj As VelraNo.ClsVersionString

    ''' <summary>
    ''' The 2_0_1 interface lists only the seven comparison members. GetFileVersion and
    ''' GetProductVersion are reachable only from the 3_0_1 interface onwards, or from the class
    ''' interface.
    ''' </summary>
    Public Function Comparar_2_0_1(ByVal strVersion1 As String, ByVal strVersion2 As String) As Integer Implements IBelneTro.ClsVersionString.Comparar
        Return Comparar(strVersion1, strVersion2)
    End Function

    Public Function DistintoDe_2_0_1(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean Implements IBelneTro.ClsVersionString.DistintoDe
        Return DistintoDe(strVersion1, strVersion2)
    End Function

    Public Function IgualQue_2_0_1(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean Implements IBelneTro.ClsVersionString.IgualQue
        Return IgualQue(strVersion1, strVersion2)
    End Function

    Public Function MayorIgualQue_2_0_1(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean Implements IBelneTro.ClsVersionString.MayorIgualQue
        Return MayorIgualQue(strVersion1, strVersion2)
    End Function

    Public Function MayorQue_2_0_1(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean Implements IBelneTro.ClsVersionString.MayorQue
        Return MayorQue(strVersion1, strVersion2)
    End Function

    Public Function MenorIgualQue_2_0_1(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean Implements IBelneTro.ClsVersionString.MenorIgualQue
        Return MenorIgualQue(strVersion1, strVersion2)
    End Function

    Public Function MenorQue_2_0_1(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean Implements IBelneTro.ClsVersionString.MenorQue
        Return MenorQue(strVersion1, strVersion2)
    End Function

    Public Function Comparar_3_0_0(ByVal strVersion1 As String, ByVal strVersion2 As String) As Integer Implements IVelraNo_3_0_0.IVersionString.Comparar
        Return Comparar(strVersion1, strVersion2)
    End Function

    Public Function DistintoDe_3_0_0(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean Implements IVelraNo_3_0_0.IVersionString.DistintoDe
        Return DistintoDe(strVersion1, strVersion2)
    End Function

    Public Function IgualQue_3_0_0(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean Implements IVelraNo_3_0_0.IVersionString.IgualQue
        Return IgualQue(strVersion1, strVersion2)
    End Function

    Public Function MayorIgualQue_3_0_0(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean Implements IVelraNo_3_0_0.IVersionString.MayorIgualQue
        Return MayorIgualQue(strVersion1, strVersion2)
    End Function

    Public Function MayorQue_3_0_0(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean Implements IVelraNo_3_0_0.IVersionString.MayorQue
        Return MayorQue(strVersion1, strVersion2)
    End Function

    Public Function MenorIgualQue_3_0_0(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean Implements IVelraNo_3_0_0.IVersionString.MenorIgualQue
        Return MenorIgualQue(strVersion1, strVersion2)
    End Function

    Public Function MenorQue_3_0_0(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean Implements IVelraNo_3_0_0.IVersionString.MenorQue
        Return MenorQue(strVersion1, strVersion2)
    End Function

    Public Function Comparar_3_0_1(ByVal strVersion1 As String, ByVal strVersion2 As String) As Integer Implements IVelraNo_3_0_1.IVersionString.Comparar
        Return Comparar(strVersion1, strVersion2)
    End Function

    Public Function DistintoDe_3_0_1(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean Implements IVelraNo_3_0_1.IVersionString.DistintoDe
        Return DistintoDe(strVersion1, strVersion2)
    End Function

    ''' <summary>
    ''' GetFileVersion is absent from the 2_0_1 and 3_0_0 interfaces. Clients bound to those
    ''' versions cannot call it through them.
    ''' </summary>
    Public Function GetFileVersion_3_0_1(ByVal strFilePath As String) As String Implements IVelraNo_3_0_1.IVersionString.GetFileVersion
        Return GetFileVersion(strFilePath)
    End Function

    Public Function GetProductVersion_3_0_1(ByVal strFilePath As String) As String Implements IVelraNo_3_0_1.IVersionString.GetProductVersion
        Return GetProductVersion(strFilePath)
    End Function

    Public Function IgualQue_3_0_1(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean Implements IVelraNo_3_0_1.IVersionString.IgualQue
        Return IgualQue(strVersion1, strVersion2)
    End Function

    Public Function MayorIgualQue_3_0_1(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean Implements IVelraNo_3_0_1.IVersionString.MayorIgualQue
        Return MayorIgualQue(strVersion1, strVersion2)
    End Function

    Public Function MayorQue_3_0_1(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean Implements IVelraNo_3_0_1.IVersionString.MayorQue
        Return MayorQue(strVersion1, strVersion2)
    End Function

    Public Function MenorIgualQue_3_0_1(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean Implements IVelraNo_3_0_1.IVersionString.MenorIgualQue
        Return MenorIgualQue(strVersion1, strVersion2)
    End Function

    Public Function MenorQue_3_0_1(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean Implements IVelraNo_3_0_1.IVersionString.MenorQue
        Return MenorQue(strVersion1, strVersion2)
    End Function

    Public Sub New()
        MyBase.New()
        _obj = New VelraNo.ClsVersionString()
    End Sub

    ''' <summary>
    ''' CInt converts the library result to the Integer the interfaces declare. If that result
    ''' is a wider type holding a value outside the Integer range, CInt throws an
    ''' OverflowException instead of truncating.
    ''' </summary>
    Public Function Comparar(ByVal strVersion1 As String, ByVal strVersion2 As String) As Integer
        Return CInt(_obj.Comparar(strVersion1, strVersion2))
    End Function

    Public Function DistintoDe(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean
        Return _obj.DistintoDe(strVersion1, strVersion2)
    End Function

    Public Function IgualQue(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean
        Return _obj.IgualQue(strVersion1, strVersion2)
    End Function

    Public Function MayorIgualQue(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean
        Return _obj.MayorIgualQue(strVersion1, strVersion2)
    End Function

    Public Function MayorQue(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean
        Return _obj.MayorQue(strVersion1, strVersion2)
    End Function

    Public Function MenorIgualQue(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean
        Return _obj.MenorIgualQue(strVersion1, strVersion2)
    End Function

    Public Function MenorQue(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean
        Return _obj.MenorQue(strVersion1, strVersion2)
    End Function

    Public Function GetFileVersion(ByVal strFilePath As String) As String
        Return _obj.GetFileVersion(strFilePath)
    End Function

    Public Function GetProductVersion(ByVal strFilePath As String) As String
        Return _obj.GetProductVersion(strFilePath)
    End Function

    Public Function Comparar_3_0_2(ByVal strVersion1 As String, ByVal strVersion2 As String) As Integer Implements IVelraNo_3_0_2.IVersionString.Comparar
        Return Comparar(strVersion1, strVersion2)
    End Function

    Public Function DistintoDe_3_0_2(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean Implements IVelraNo_3_0_2.IVersionString.DistintoDe
        Return DistintoDe(strVersion1, strVersion2)
    End Function

    Public Function GetFileVersion_3_0_2(ByVal strFilePath As String) As String Implements IVelraNo_3_0_2.IVersionString.GetFileVersion
        Return GetFileVersion(strFilePath)
    End Function

    Public Function GetProductVersion_3_0_2(ByVal strFilePath As String) As String Implements IVelraNo_3_0_2.IVersionString.GetProductVersion
        Return GetProductVersion(strFilePath)
    End Function

    Public Function IgualQue_3_0_2(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean Implements IVelraNo_3_0_2.IVersionString.IgualQue
        Return IgualQue(strVersion1, strVersion2)
    End Function

    Public Function MayorIgualQue_3_0_2(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean Implements IVelraNo_3_0_2.IVersionString.MayorIgualQue
        Return MayorIgualQue(strVersion1, strVersion2)
    End Function

    Public Function MayorQue_3_0_2(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean Implements IVelraNo_3_0_2.IVersionString.MayorQue
        Return MayorQue(strVersion1, strVersion2)
    End Function

    Public Function MenorIgualQue_3_0_2(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean Implements IVelraNo_3_0_2.IVersionString.MenorIgualQue
        Return MenorIgualQue(strVersion1, strVersion2)
    End Function

    Public Function MenorQue_3_0_2(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean Implements IVelraNo_3_0_2.IVersionString.MenorQue
        Return MenorQue(strVersion1, strVersion2)
    End Function

End Class

''' <summary>
''' This class implements only the 3_0_2 interface. Clients limited to older interface versions
''' reach it only through the class interface.
''' </summary>
<ComClass(ClsComputerInfo.ClassId, ClsComputerInfo.InterfaceId, ClsComputerInfo.EventsId)>
Public Class ClsComputerInfo
    Implements IVelraNo_3_0_2.IComputerInfo

    Public Const ClassId As String = "c717b5f9-ae46-421f-8f4d-dd2e607da60c"
    Public Const InterfaceId As String = "48ac7519-a241-45ab-89c2-fe8d3cc36fa7"
    Public Const EventsId As String = "9fcbd71b-5636-4ad9-984b-4b300909d5e9"

    Private _obj As VelraNo.ClsComputerInfo

    Public Function GetComputerInfoAsXml_3_0_2() As String Implements IVelraNo_3_0_2.IComputerInfo.GetComputerInfoAsXml
        Return GetComputerInfoAsXml()
    End Function

    Public Function GetUniqueID_3_0_2() As String Implements IVelraNo_3_0_2.IComputerInfo.GetUniqueID
        Return GetUniqueID()
    End Function

    ''' <summary>
    ''' The library object is created once per wrapper, and both GetUniqueID and
    ''' GetComputerInfoAsXml reuse it.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        _obj = New VelraNo.ClsComputerInfo()
    End Sub

    Public Function GetUniqueID() As String
        Return _obj.GetUniqueID()
    End Function

    Public Function GetComputerInfoAsXml() As String
        Return _obj.GetComputerInfoAsXml()
    End Function

End Class

''' <summary>
''' This GUID fixes the enum's identity in the type library. Member names and values are what
''' COM clients pass, so existing numbers must not be reassigned.
''' </summary>
<Guid("56B6928C-3281-4A6B-841A-0D2F6DA45020")>
Public Enum ControlImagingEnum As Integer

    ''' <summary>
    ''' The values run 1 to 6 in sequence even though they are written in hex, so they are not
    ''' bit flags. For example, Scan (3) equals Admin Or Edit (1 Or 2), so combining members
    ''' gives ambiguous results.
    ''' </summary>
    Admin = &H1

    Edit = &H2

    Scan = &H3

    Annotation = &H4

    Thumbnail = &H5

    OCR = &H6

End Enum

''' <summary>
''' The numeric values are what clients send across COM. Reordering or renumbering members
''' silently changes what existing callers mean.
''' </summary>
<Guid("165CBDDE-666B-4ED2-A38B-57670D3E9F60")>
Public Enum EnumIdxdlOption As Integer

    ''' <summary>
    ''' Title is 0, so it is the value an uninitialised variable of this enum holds.
    ''' </summary>
    Title = 0

    Simple = 1

    Label = 2

    Description = 3

    Language = 4

    Smallwizardimage = 5

End Enum
