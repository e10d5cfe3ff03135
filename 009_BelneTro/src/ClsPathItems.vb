''' <summary>
''' Holds four parts of a path as plain strings for COM clients. There is no parsing or validation:
''' whatever is assigned is returned unchanged. Each of the four interface groups forwards to the
''' public property of the same name, which reads or writes the private field, so all contracts
''' share one set of values. Parts can be assigned in any order, and nothing keeps them consistent
''' with one another.
''' </summary>
<ComClass("98F71A28-D538-45A6-9D88-3BE1C54F1B49", "15377116-2572-4A17-818C-868342135491", "6C2F0731-29B5-4A41-9B99-ED82F08ABD16")>
Public Class ClsPathItems
    '				... Directory:  Directorio en el cual se encuentra el archivo o directorio. 
    '				... FileName:  Nombre del archivo, sin incluir su extensión. 
    '				... Extension:  Extensión del archivo que se encuentra en la ruta. 
    '				... Drive:  Directorio base. 
    Implements IBelneTro.ClsPathItems, IVelraNo_3_0_0.IPathItems, IVelraNo_3_0_1.IPathItems, IVelraNo_3_0_2.IPathItems

    ''' <summary>
    ''' Backing fields. Only the public properties below touch them directly; every interface member
    ''' goes through those properties.
    ''' </summary>
    Private _Drive As String
    Private _Directory As String
    Private _FileName As String
    Private _Extension As String

#Region "Implementación de la Interface"
    ''' <summary>
    ''' These properties go through the public property of the same name rather than the field, so
    ''' any rule later added to that property also applies through this interface.
    ''' </summary>
    Public Property Directory_2_0_1() As String Implements IBelneTro.ClsPathItems.Directory
        Get
            Return Directory
        End Get
        Set(ByVal value As String)
            Directory = value
        End Set
    End Property
    Public Property Drive_2_0_1() As String Implements IBelneTro.ClsPathItems.Drive
        Get
            Return Drive
        End Get
        Set(ByVal value As String)
            Drive = value
        End Set
    End Property
    Public Property Extension_2_0_1() As String Implements IBelneTro.ClsPathItems.Extension
        Get
            Return Extension
        End Get
        Set(ByVal value As String)
            Extension = value
        End Set
    End Property
    Public Property FileName_2_0_1() As String Implements IBelneTro.ClsPathItems.FileName
        Get
            Return FileName
        End Get
        Set(ByVal value As String)
            FileName = value
        End Set
    End Property

    ''' <summary>
    ''' Same delegation for IVelraNo_3_0_0.IPathItems. The version suffix only keeps the explicit
    ''' implementations apart, since their names would otherwise clash.
    ''' </summary>
    Public Property Directory_3_0_0() As String Implements IVelraNo_3_0_0.IPathItems.Directory
        Get
            Return Directory
        End Get
        Set(ByVal value As String)
            Directory = value
        End Set
    End Property
    Public Property Drive_3_0_0() As String Implements IVelraNo_3_0_0.IPathItems.Drive
        Get
            Return Drive
        End Get
        Set(ByVal value As String)
            Drive = value
        End Set
    End Property
    Public Property Extension_3_0_0() As String Implements IVelraNo_3_0_0.IPathItems.Extension
        Get
            Return Extension
        End Get
        Set(ByVal value As String)
            Extension = value
        End Set
    End Property
    Public Property FileName_3_0_0() As String Implements IVelraNo_3_0_0.IPathItems.FileName
        Get
            Return FileName
        End Get
        Set(ByVal value As String)
            FileName = value
        End Set
    End Property

    ''' <summary>
    ''' Same delegation for IVelraNo_3_0_1.IPathItems. A value set here is visible through every
    ''' other interface and the public properties.
    ''' </summary>
    Public Property Directory_3_0_1() As String Implements IVelraNo_3_0_1.IPathItems.Directory
        Get
            Return Directory
        End Get
        Set(ByVal value As String)
            Directory = value
        End Set
    End Property
    Public Property Drive_3_0_1() As String Implements IVelraNo_3_0_1.IPathItems.Drive
        Get
            Return Drive
        End Get
        Set(ByVal value As String)
            Drive = value
        End Set
    End Property
    Public Property Extension_3_0_1() As String Implements IVelraNo_3_0_1.IPathItems.Extension
        Get
            Return Extension
        End Get
        Set(ByVal value As String)
            Extension = value
        End Set
    End Property
    Public Property FileName_3_0_1() As String Implements IVelraNo_3_0_1.IPathItems.FileName
        Get
            Return FileName
        End Get
        Set(ByVal value As String)
            FileName = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Drive, Directory and FileName start as empty strings. _Extension is not assigned here, so
    ''' Extension returns Nothing, not an empty string, until a value is set.
    ''' </summary>
    Public Sub New()
        _Drive = ""
        _Directory = ""
        _FileName = ""
    End Sub

    ''' <summary>
    ''' Stored exactly as given, including Nothing. Nothing here trims the value, adds a separator,
    ''' or checks it against Directory.
    ''' </summary>
    Public Property Drive() As String
        Get
            Return _Drive
        End Get
        Set(ByVal value As String)
            _Drive = value
        End Set
    End Property

    ''' <summary>
    ''' Directory is kept separate from Drive and FileName. Combining the parts into a full path is
    ''' left to the caller.
    ''' </summary>
    Public Property Directory() As String
        Get
            Return _Directory
        End Get
        Set(ByVal value As String)
            _Directory = value
        End Set
    End Property

    ''' <summary>
    ''' FileName holds the name without its extension, as the header comment notes. Nothing here
    ''' strips a dot or extension if one is included.
    ''' </summary>
    Public Property FileName() As String
        Get
            Return _FileName
        End Get
        Set(ByVal value As String)
            _FileName = value
        End Set
    End Property

    ''' <summary>
    ''' Extension is returned as stored. Whether it carries a leading dot depends only on what the
    ''' caller assigned.
    ''' </summary>
    Public Property Extension() As String
        Get
            Return _Extension
        End Get
        Set(ByVal value As String)
            _Extension = value
        End Set
    End Property

#Region "Implementación de la Interface"
    ''' <summary>
    ''' The IVelraNo_3_0_2 members sit after the public properties but work the same way, going
    ''' through those properties to the shared fields.
    ''' </summary>
    Public Property Directory_3_0_2() As String Implements IVelraNo_3_0_2.IPathItems.Directory
        Get
            Return Directory
        End Get
        Set(ByVal value As String)
            Directory = value
        End Set
    End Property
    Public Property Drive_3_0_2() As String Implements IVelraNo_3_0_2.IPathItems.Drive
        Get
            Return Drive
        End Get
        Set(ByVal value As String)
            Drive = value
        End Set
    End Property
    Public Property Extension_3_0_2() As String Implements IVelraNo_3_0_2.IPathItems.Extension
        Get
            Return Extension
        End Get
        Set(ByVal value As String)
            Extension = value
        End Set
    End Property
    Public Property FileName_3_0_2() As String Implements IVelraNo_3_0_2.IPathItems.FileName
        Get
            Return FileName
        End Get
        Set(ByVal value As String)
            FileName = value
        End Set
    End Property
#End Region

End Class
