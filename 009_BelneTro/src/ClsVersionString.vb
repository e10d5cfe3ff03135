Imports System.Runtime.InteropServices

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

    ''' <summary>
    ''' Wraps one library version-string object and exposes its comparisons and file-version reads
    ''' to COM through four interface versions and the class interface. Every suffixed method only
    ''' forwards to the unsuffixed public method of the same name, and only those unsuffixed methods
    ''' call _obj, so every interface version gets the same behaviour. Arguments reach the library
    ''' unchanged, and Comparar is the only method that alters the result, converting it with CInt.
    ''' The library object is created in the constructor and shared by all interface versions of one
    ''' wrapper.
    ''' </summary>
    Public Const ClassId As String = "5EBB43BE-EC06-479F-99C1-3EE04CC36760"
    Public Const InterfaceId As String = "39498D1A-5910-4435-A004-855029E84157"
    Public Const EventsId As String = "2FD401B7-E2DE-427D-BDD7-BDF8BD1D69A8"

    ''' <summary>
    ''' This field is assigned only in the constructor, which runs before any member can be called,
    ''' so every forwarding method finds it set. One instance serves all calls on this wrapper, so
    ''' any state the library object keeps is shared across interface versions.
    ''' </summary>
    Private _obj As VelraNo.ClsVersionString

    ''' <summary>
    ''' The 2_0_1 interface lists only the seven comparison members. GetFileVersion and
    ''' GetProductVersion are reachable only from the 3_0_1 interface onwards, or from the class
    ''' interface.
    ''' </summary>
    Public Function Comparar_2_0_1(ByVal strVersion1 As String, ByVal strVersion2 As String) As Integer Implements IBelneTro.ClsVersionString.Comparar
        ' Each 2_0_1 forwarder passes both strings in the order received, so its result matches a
        ' direct call of the unsuffixed method with the same arguments.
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

    ''' <summary>
    ''' The 3_0_0 group maps the same seven comparison members as 2_0_1 and forwards them the same
    ''' way, so the two versions cannot behave differently unless these bodies change.
    ''' </summary>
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

    ''' <summary>
    ''' From 3_0_1 on, the class maps nine members to each interface: the seven comparisons plus
    ''' GetFileVersion and GetProductVersion.
    ''' </summary>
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

    ''' <summary>
    ''' This member takes a file path rather than two version strings. The path reaches the library
    ''' as given, so relative paths and missing files are handled however the library handles them.
    ''' </summary>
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
        ' Creating the library object here, before any interface method can run, keeps _obj from
        ' being Nothing in the forwarding methods.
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

    ''' <summary>
    ''' The Boolean comparisons return the library result with no conversion, unlike Comparar. No
    ''' relation between them, such as IgualQue being the negation of DistintoDe, is enforced here.
    ''' </summary>
    Public Function DistintoDe(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean
        Return _obj.DistintoDe(strVersion1, strVersion2)
    End Function

    Public Function IgualQue(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean
        Return _obj.IgualQue(strVersion1, strVersion2)
    End Function

    ''' <summary>
    ''' strVersion1 is always passed first and strVersion2 second. Swapping them in any forwarder
    ''' would change which version the library treats as the first operand of the ordered
    ''' comparisons.
    ''' </summary>
    Public Function MayorIgualQue(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean
        Return _obj.MayorIgualQue(strVersion1, strVersion2)
    End Function

    Public Function MayorQue(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean
        Return _obj.MayorQue(strVersion1, strVersion2)
    End Function

    ''' <summary>
    ''' MenorIgualQue is a separate library call and is not built here from MenorQue and IgualQue,
    ''' so its result is exactly the library's.
    ''' </summary>
    Public Function MenorIgualQue(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean
        Return _obj.MenorIgualQue(strVersion1, strVersion2)
    End Function

    Public Function MenorQue(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean
        Return _obj.MenorQue(strVersion1, strVersion2)
    End Function

    ''' <summary>
    ''' GetFileVersion and GetProductVersion are separate library calls. This class does not fall
    ''' back from one to the other when one returns an empty value.
    ''' </summary>
    Public Function GetFileVersion(ByVal strFilePath As String) As String
        Return _obj.GetFileVersion(strFilePath)
    End Function

    Public Function GetProductVersion(ByVal strFilePath As String) As String
        Return _obj.GetProductVersion(strFilePath)
    End Function

    ''' <summary>
    ''' The 3_0_2 group mirrors 3_0_1 member for member. Any later interface version would need
    ''' another such group of forwarders pointing at the shared unsuffixed methods.
    ''' </summary>
    Public Function Comparar_3_0_2(ByVal strVersion1 As String, ByVal strVersion2 As String) As Integer Implements IVelraNo_3_0_2.IVersionString.Comparar
        Return Comparar(strVersion1, strVersion2)
    End Function

    Public Function DistintoDe_3_0_2(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean Implements IVelraNo_3_0_2.IVersionString.DistintoDe
        Return DistintoDe(strVersion1, strVersion2)
    End Function

    ''' <summary>
    ''' The 3_0_2 file-version members forward to the same methods as their 3_0_1 counterparts, so
    ''' the library call is identical whichever interface a client holds.
    ''' </summary>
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

    ''' <summary>
    ''' This is the last forwarder of the 3_0_2 group. Because every suffixed method is a one-line
    ''' call, a change to the shared MenorQue reaches all four interface versions at once.
    ''' </summary>
    Public Function MenorQue_3_0_2(ByVal strVersion1 As String, ByVal strVersion2 As String) As Boolean Implements IVelraNo_3_0_2.IVersionString.MenorQue
        Return MenorQue(strVersion1, strVersion2)
    End Function

End Class
