''' <summary>
''' Exposes version-string comparison and file-version lookup to COM clients through one class that
''' serves four interface generations. All work is done by a private VelraNo.ClsVersionString built
''' in the constructor. The unsuffixed public methods forward their arguments to it, and each method
''' suffixed _2_0_1, _3_0_0, _3_0_1 or _3_0_2 implements one interface member by calling the
''' matching unsuffixed method. Only the 3_0_1 and 3_0_2 interfaces are bound to GetFileVersion and
''' GetProductVersion here, while the IBelneTro and 3_0_0 ones get just the seven comparisons. A
''' behaviour change belongs in the unsuffixed method, where every interface picks it up.
''' </summary>
<ComClass(ClsVersionString.ClassId, ClsVersionString.InterfaceId, ClsVersionString.EventsId)>
Public Class ClsVersionString
    Implements IBelneTro.ClsVersionString, IVelraNo_3_0_0.IVersionString, IVelraNo_3_0_1.IVersionString, IVelraNo_3_0_2.IVersionString

    ''' <summary>
    ''' These are fixed COM identities passed to the ComClass attribute, and clients registered
    ''' against these GUIDs stop resolving the class if they change.
    ''' </summary>
    Public Const ClassId As String = "a34eab4d-2c7f-4afd-84f7-812f62c3d862"
    Public Const InterfaceId As String = "6f3d6c0a-ea42-4dc7-b704-ecd5587549b9"
    Public Const EventsId As String = "91b2cc45-6fb4-4491-980a-63a5ecca508c"

    Dim _obj As VelraNo.ClsVersionString

    ''' <summary>
    ''' The seven _2_0_1 methods implement the IBelneTro.ClsVersionString members, whose names match
    ''' the class's own unsuffixed methods. They add nothing beyond the call to that method.
    ''' </summary>
    Public Function Comparar_2_0_1(strVersion1 As String, strVersion2 As String) As Integer Implements IBelneTro.ClsVersionString.Comparar
        Return Comparar(strVersion1, strVersion2)
    End Function

    Public Function DistintoDe_2_0_1(strVersion1 As String, strVersion2 As String) As Boolean Implements IBelneTro.ClsVersionString.DistintoDe
        Return DistintoDe(strVersion1, strVersion2)
    End Function

    Public Function IgualQue_2_0_1(strVersion1 As String, strVersion2 As String) As Boolean Implements IBelneTro.ClsVersionString.IgualQue
        Return IgualQue(strVersion1, strVersion2)
    End Function

    Public Function MayorIgualQue_2_0_1(strVersion1 As String, strVersion2 As String) As Boolean Implements IBelneTro.ClsVersionString.MayorIgualQue
        Return MayorIgualQue(strVersion1, strVersion2)
    End Function

    Public Function MayorQue_2_0_1(strVersion1 As String, strVersion2 As String) As Boolean Implements IBelneTro.ClsVersionString.MayorQue
        Return MayorQue(strVersion1, strVersion2)
    End Function

    Public Function MenorIgualQue_2_0_1(strVersion1 As String, strVersion2 As String) As Boolean Implements IBelneTro.ClsVersionString.MenorIgualQue
        Return MenorIgualQue(strVersion1, strVersion2)
    End Function

    Public Function MenorQue_2_0_1(strVersion1 As String, strVersion2 As String) As Boolean Implements IBelneTro.ClsVersionString.MenorQue
        Return MenorQue(strVersion1, strVersion2)
    End Function

    ''' <summary>
    ''' COM activation needs a public parameterless constructor. The VelraNo object made here is
    ''' kept for the whole life of this instance and shared by all interface versions.
    ''' </summary>
    Public Sub New()
        _obj = New VelraNo.ClsVersionString()
    End Sub

    ''' <summary>
    ''' Comparar is the one comparison that converts VelraNo's result, using CInt to produce the
    ''' Integer the interfaces declare. If VelraNo returns a wider numeric type and the value lies
    ''' outside Integer range, CInt throws OverflowException rather than truncating. If it already
    ''' returns Integer, the conversion changes nothing.
    ''' </summary>
    Public Function Comparar(strVersion1 As String, strVersion2 As String) As Integer
        Return CInt(_obj.Comparar(strVersion1, strVersion2))
    End Function

    ''' <summary>
    ''' Both strings pass through unchanged. How null, empty or malformed version strings are
    ''' treated is decided by VelraNo.
    ''' </summary>
    Public Function DistintoDe(strVersion1 As String, strVersion2 As String) As Boolean
        Return _obj.DistintoDe(strVersion1, strVersion2)
    End Function

    ''' <summary>
    ''' IgualQue and DistintoDe are separate VelraNo calls, and neither is computed from the other
    ''' here, so any link between their results depends on VelraNo.
    ''' </summary>
    Public Function IgualQue(strVersion1 As String, strVersion2 As String) As Boolean
        Return _obj.IgualQue(strVersion1, strVersion2)
    End Function

    ''' <summary>
    ''' Each of the four ordering tests forwards to its own VelraNo method with the arguments in the
    ''' order given. Swapping strVersion1 and strVersion2 at a call site therefore changes the
    ''' question asked of VelraNo.
    ''' </summary>
    Public Function MayorIgualQue(strVersion1 As String, strVersion2 As String) As Boolean
        Return _obj.MayorIgualQue(strVersion1, strVersion2)
    End Function

    Public Function MayorQue(strVersion1 As String, strVersion2 As String) As Boolean
        Return _obj.MayorQue(strVersion1, strVersion2)
    End Function

    Public Function MenorIgualQue(strVersion1 As String, strVersion2 As String) As Boolean
        Return _obj.MenorIgualQue(strVersion1, strVersion2)
    End Function

    Public Function MenorQue(strVersion1 As String, strVersion2 As String) As Boolean
        Return _obj.MenorQue(strVersion1, strVersion2)
    End Function

    ''' <summary>
    ''' GetFileVersion and GetProductVersion are the only members here that take a file path.
    ''' Neither is bound to the IBelneTro or 3_0_0 interfaces, so clients using those can reach them
    ''' only through the class interface that ComClass generates from the public members.
    ''' </summary>
    Public Function GetFileVersion(strFilePath As String) As String
        Return _obj.GetFileVersion(strFilePath)
    End Function

    ''' <summary>
    ''' The path passes through unchanged, so a missing or unreadable file is handled by
    ''' VelraNo.
    ''' </summary>
    Public Function GetProductVersion(strFilePath As String) As String
        Return _obj.GetProductVersion(strFilePath)
    End Function

    ''' <summary>
    ''' The 3_0_0 block maps the same seven comparisons as the IBelneTro block; only the interface
    ''' named in each Implements clause differs.
    ''' </summary>
    Public Function Comparar_3_0_0(strVersion1 As String, strVersion2 As String) As Integer Implements IVelraNo_3_0_0.IVersionString.Comparar
        Return Comparar(strVersion1, strVersion2)
    End Function

    Public Function DistintoDe_3_0_0(strVersion1 As String, strVersion2 As String) As Boolean Implements IVelraNo_3_0_0.IVersionString.DistintoDe
        Return DistintoDe(strVersion1, strVersion2)
    End Function

    Public Function IgualQue_3_0_0(strVersion1 As String, strVersion2 As String) As Boolean Implements IVelraNo_3_0_0.IVersionString.IgualQue
        Return IgualQue(strVersion1, strVersion2)
    End Function

    Public Function MayorIgualQue_3_0_0(strVersion1 As String, strVersion2 As String) As Boolean Implements IVelraNo_3_0_0.IVersionString.MayorIgualQue
        Return MayorIgualQue(strVersion1, strVersion2)
    End Function

    Public Function MayorQue_3_0_0(strVersion1 As String, strVersion2 As String) As Boolean Implements IVelraNo_3_0_0.IVersionString.MayorQue
        Return MayorQue(strVersion1, strVersion2)
    End Function

    Public Function MenorIgualQue_3_0_0(strVersion1 As String, strVersion2 As String) As Boolean Implements IVelraNo_3_0_0.IVersionString.MenorIgualQue
        Return MenorIgualQue(strVersion1, strVersion2)
    End Function

    Public Function MenorQue_3_0_0(strVersion1 As String, strVersion2 As String) As Boolean Implements IVelraNo_3_0_0.IVersionString.MenorQue
        Return MenorQue(strVersion1, strVersion2)
    End Function

    ''' <summary>
    ''' From 3_0_1 onward, each interface also carries the two file-path methods, giving nine
    ''' members per block. They are listed alphabetically, so the file methods sit between
    ''' DistintoDe and IgualQue.
    ''' </summary>
    Public Function Comparar_3_0_1(strVersion1 As String, strVersion2 As String) As Integer Implements IVelraNo_3_0_1.IVersionString.Comparar
        Return Comparar(strVersion1, strVersion2)
    End Function

    Public Function DistintoDe_3_0_1(strVersion1 As String, strVersion2 As String) As Boolean Implements IVelraNo_3_0_1.IVersionString.DistintoDe
        Return DistintoDe(strVersion1, strVersion2)
    End Function

    ''' <summary>
    ''' Forwarding through GetFileVersion rather than straight to _obj keeps a single place where
    ''' the file-version call is made for every interface.
    ''' </summary>
    Public Function GetFileVersion_3_0_1(strFilePath As String) As String Implements IVelraNo_3_0_1.IVersionString.GetFileVersion
        Return GetFileVersion(strFilePath)
    End Function

    Public Function GetProductVersion_3_0_1(strFilePath As String) As String Implements IVelraNo_3_0_1.IVersionString.GetProductVersion
        Return GetProductVersion(strFilePath)
    End Function

    Public Function IgualQue_3_0_1(strVersion1 As String, strVersion2 As String) As Boolean Implements IVelraNo_3_0_1.IVersionString.IgualQue
        Return IgualQue(strVersion1, strVersion2)
    End Function

    Public Function MayorIgualQue_3_0_1(strVersion1 As String, strVersion2 As String) As Boolean Implements IVelraNo_3_0_1.IVersionString.MayorIgualQue
        Return MayorIgualQue(strVersion1, strVersion2)
    End Function

    Public Function MayorQue_3_0_1(strVersion1 As String, strVersion2 As String) As Boolean Implements IVelraNo_3_0_1.IVersionString.MayorQue
        Return MayorQue(strVersion1, strVersion2)
    End Function

    Public Function MenorIgualQue_3_0_1(strVersion1 As String, strVersion2 As String) As Boolean Implements IVelraNo_3_0_1.IVersionString.MenorIgualQue
        Return MenorIgualQue(strVersion1, strVersion2)
    End Function

    Public Function MenorQue_3_0_1(strVersion1 As String, strVersion2 As String) As Boolean Implements IVelraNo_3_0_1.IVersionString.MenorQue
        Return MenorQue(strVersion1, strVersion2)
    End Function

    ''' <summary>
    ''' The 3_0_2 block repeats the 3_0_1 mapping member for member, so a client moving from 3_0_1
    ''' to 3_0_2 gets identical results.
    ''' </summary>
    Public Function Comparar_3_0_2(strVersion1 As String, strVersion2 As String) As Integer Implements IVelraNo_3_0_2.IVersionString.Comparar
        Return Comparar(strVersion1, strVersion2)
    End Function

    Public Function DistintoDe_3_0_2(strVersion1 As String, strVersion2 As String) As Boolean Implements IVelraNo_3_0_2.IVersionString.DistintoDe
        Return DistintoDe(strVersion1, strVersion2)
    End Function

    Public Function GetFileVersion_3_0_2(strFilePath As String) As String Implements IVelraNo_3_0_2.IVersionString.GetFileVersion
        Return GetFileVersion(strFilePath)
    End Function

    Public Function GetProductVersion_3_0_2(strFilePath As String) As String Implements IVelraNo_3_0_2.IVersionString.GetProductVersion
        Return GetProductVersion(strFilePath)
    End Function

    Public Function IgualQue_3_0_2(strVersion1 As String, strVersion2 As String) As Boolean Implements IVelraNo_3_0_2.IVersionString.IgualQue
        Return IgualQue(strVersion1, strVersion2)
    End Function

    Public Function MayorIgualQue_3_0_2(strVersion1 As String, strVersion2 As String) As Boolean Implements IVelraNo_3_0_2.IVersionString.MayorIgualQue
        Return MayorIgualQue(strVersion1, strVersion2)
    End Function

    Public Function MayorQue_3_0_2(strVersion1 As String, strVersion2 As String) As Boolean Implements IVelraNo_3_0_2.IVersionString.MayorQue
        Return MayorQue(strVersion1, strVersion2)
    End Function

    Public Function MenorIgualQue_3_0_2(strVersion1 As String, strVersion2 As String) As Boolean Implements IVelraNo_3_0_2.IVersionString.MenorIgualQue
        Return MenorIgualQue(strVersion1, strVersion2)
    End Function

    ''' <summary>
    ''' Supporting another interface version means adding a block of wrappers like this one and
    ''' listing that interface in the class's Implements clause, while the unsuffixed methods stay
    ''' as they are.
    ''' </summary>
    Public Function MenorQue_3_0_2(strVersion1 As String, strVersion2 As String) As Boolean Implements IVelraNo_3_0_2.IVersionString.MenorQue
        Return MenorQue(strVersion1, strVersion2)
    End Function

End Class
