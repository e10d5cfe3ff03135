''' <summary>
''' Exposes file and text hashing, plus creation of a version file for an installer path, to COM
''' clients by forwarding every call to one VelraNo.ClsHash object built in the constructor. Only
''' the unsuffixed public members talk to that object. Each suffixed member exists to implement
''' IBelneTro.ClsHash or one of the three IVelraNo interfaces, and it just calls the matching
''' unsuffixed member. A behaviour change therefore belongs in the unsuffixed member, and every
''' interface entry point picks it up.
''' </summary>
<ComClass(ClsHash.ClassId, ClsHash.InterfaceId, ClsHash.EventsId)> _
Public Class ClsHash
    Implements IBelneTro.ClsHash
    Implements IVelraNo_3_0_0.IHash
    Implements IVelraNo_3_0_1.IHash
    Implements IVelraNo_3_0_2.IHash

    ''' <summary>
    ''' These are the fixed COM identities of the class, its default interface and its events
    ''' interface, and the ComClass attribute reads them. Changing any of them breaks clients
    ''' registered against the old values.
    ''' </summary>
    Public Const ClassId As String = "e88e1377-9aae-4af8-8c91-30ce02f782e6"
    Public Const InterfaceId As String = "b14d2f2b-1d7b-48d5-8880-d52029b7310d"
    Public Const EventsId As String = "ff0ca71e-8bc0-43f6-802b-829fe735136c"

    ''' <summary>
    ''' The constructor assigns this once and nothing replaces it. Every call on an instance
    ''' therefore reaches the same wrapped object and whatever state it keeps.
    ''' </summary>
    Private _obj As VelraNo.ClsHash

    Public Function ComputeSha1_2_0_1(ByVal strPath As String) As String Implements IBelneTro.ClsHash.ComputeSha1
        Return ComputeSha1(strPath)
    End Function

    Public Function GenerarArchivoVersion_2_0_1(ByVal strPathInstalador As String, Optional ByVal strNombreArchivoVersion As String = "version.ini") As Boolean Implements IBelneTro.ClsHash.GenerarArchivoVersion
        Return GenerarArchivoVersion(strPathInstalador, strNombreArchivoVersion)
    End Function

    ''' <summary>
    ''' COM can create the class only through a public parameterless constructor. That constructor
    ''' is also the only place the wrapped object is built, so no member can run before it exists.
    ''' </summary>
    Public Sub New()
        _obj = New VelraNo.ClsHash()
    End Sub

    Public Function ComputeSha1(strPath As String) As String
        Return _obj.ComputeSha1(strPath)
    End Function

    Public Function ComputeSha512(strPath As String) As String
        Return _obj.ComputeSha512(strPath)
    End Function

    ''' <summary>
    ''' The default file name is repeated in each GenerarArchivoVersion wrapper, and each wrapper
    ''' passes its own value on. The name used when the argument is omitted thus depends on the
    ''' entry point called, so keep all the defaults equal.
    ''' </summary>
    Public Function GenerarArchivoVersion(ByVal strPathInstalador As String, Optional ByVal strNombreArchivoVersion As String = "version.ini") As Boolean
        Return _obj.GenerarArchivoVersion(strPathInstalador, strNombreArchivoVersion)
    End Function

    Public Function ComputeStringSha1(ByVal strText As String) As String
        Return _obj.ComputeStringSha1(strText)
    End Function

    Public Function ComputeStringSha512(ByVal strText As String) As String
        Return _obj.ComputeStringSha512(strText)
    End Function

    Public Function ComputeSha1_3_0_0(ByVal strPath As String) As String Implements IVelraNo_3_0_0.IHash.ComputeSha1
        Return ComputeSha1(strPath)
    End Function

    Public Function GenerarArchivoVersion_3_0_0(ByVal strPathInstalador As String, Optional ByVal strNombreArchivoVersion As String = "version.ini") As Boolean Implements IVelraNo_3_0_0.IHash.GenerarArchivoVersion
        Return GenerarArchivoVersion(strPathInstalador, strNombreArchivoVersion)
    End Function

    Public Function ComputeSha1_3_0_1(ByVal strPath As String) As String Implements IVelraNo_3_0_1.IHash.ComputeSha1
        Return ComputeSha1(strPath)
    End Function

    Public Function GenerarArchivoVersion_3_0_1(ByVal strPathInstalador As String, Optional ByVal strNombreArchivoVersion As String = "version.ini") As Boolean Implements IVelraNo_3_0_1.IHash.GenerarArchivoVersion
        Return GenerarArchivoVersion(strPathInstalador, strNombreArchivoVersion)
    End Function

    Public Function ComputeSha1_3_0_2(ByVal strPath As String) As String Implements IVelraNo_3_0_2.IHash.ComputeSha1
        Return ComputeSha1(strPath)
    End Function

    ''' <summary>
    ''' ComputeSha512 and both string hashes are reachable only through IVelraNo_3_0_2 or the class
    ''' itself. IBelneTro.ClsHash, IVelraNo_3_0_0 and IVelraNo_3_0_1 expose just ComputeSha1 and
    ''' GenerarArchivoVersion.
    ''' </summary>
    Public Function ComputeSha512_3_0_2(ByVal strPath As String) As String Implements IVelraNo_3_0_2.IHash.ComputeSha512
        Return ComputeSha512(strPath)
    End Function

    Public Function GenerarArchivoVersion_3_0_2(ByVal strPathInstalador As String, Optional ByVal strNombreArchivoVersion As String = "version.ini") As Boolean Implements IVelraNo_3_0_2.IHash.GenerarArchivoVersion
        Return GenerarArchivoVersion(strPathInstalador, strNombreArchivoVersion)
    End Function

    Public Function ComputeStringSha1_3_0_2(ByVal strText As String) As String Implements IVelraNo_3_0_2.IHash.ComputeStringSha1
        Return ComputeStringSha1(strText)
    End Function

    Public Function ComputeStringSha512_3_0_2(ByVal strText As String) As String Implements IVelraNo_3_0_2.IHash.ComputeStringSha512
        Return ComputeStringSha512(strText)
    End Function
End Class
