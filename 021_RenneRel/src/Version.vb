''' <summary>
''' Inside RenneRel this class hides System.Version, so the framework type must be written as
''' System.Version, as in New(ver). A bare Version parameter means this class.
''' </summary>
<ComClass(Version.ClassId, Version.InterfaceId, Version.EventsId)> _
Public Class Version
    Dim _obj As VelraNo.ClsVersion = Nothing
#Region "COM GUIDs"
    ' These  GUIDs provide the COM identity for this class 
    ' and its COM interfaces. If you change them, existing 
    ' clients will no longer be able to access the class.
    Public Const ClassId As String = "05d90f74-063c-45d9-87ef-ff845a299959"
    Public Const InterfaceId As String = "9d8907ce-71a1-4053-9515-e128e8a97e98"
    Public Const EventsId As String = "d8f15426-a1d4-4fe0-97f4-5fd0ad81b640"
#End Region

    ' A creatable COM class must have a Public Sub New() 
    ' with no parameters, otherwise, the class will not be 
    ' registered in the COM registry and cannot be created 
    ' via CreateObject.
    Public Sub New()
        MyBase.New()
        _obj = New VelraNo.ClsVersion()
    End Sub
    ''' <summary>
    ''' COM clients can only use the parameterless constructor. They set a value through FromString
    ''' or the properties.
    ''' </summary>
    Public Sub New(ver As System.Version)
        _obj = New VelraNo.ClsVersion(ver)
    End Sub
    Public Sub New(versionString As String)
        _obj = New VelraNo.ClsVersion(versionString)
    End Sub

    ''' <summary>
    ''' Setters write straight to the inner ClsVersion, and any range checks belong to it.
    ''' </summary>
    Property Major() As Integer
        Get
            Return _obj.Major
        End Get
        Set(ByVal value As Integer)
            _obj.Major = value
        End Set
    End Property

    Property Minor() As Integer
        Get
            Return _obj.Minor
        End Get
        Set(ByVal value As Integer)
            _obj.Minor = value
        End Set
    End Property

    Property Build() As Integer
        Get
            Return _obj.Build
        End Get
        Set(ByVal value As Integer)
            _obj.Build = value
        End Set
    End Property

    Property Revision() As Integer
        Get
            Return _obj.Revision
        End Get
        Set(ByVal value As Integer)
            _obj.Revision = value
        End Set
    End Property


    Public Sub FromString(ByVal versionString As String)
        _obj.FromString(versionString)
    End Sub

    ''' <summary>
    ''' The …1 comparisons rebuild the other version from this text, so it must parse back through
    ''' ClsVersion(String) to the same value.
    ''' </summary>
    Overrides Function ToString() As String
        Return _obj.ToString()
    End Function

    Public Function IgualQue1(ByVal v As Version) As Boolean
        ' Each comparison has a Version form (…1) and a string form (…2). Passing Nothing here
        ' throws NullReferenceException at v.ToString().
        Return _obj.IgualQue(New VelraNo.ClsVersion(v.ToString()))
    End Function
    Public Function IgualQue2(ByVal versionString As String) As Boolean
        Return _obj.IgualQue(versionString)
    End Function
    Public Function Distinto1(ByVal v As Version) As Boolean
        Return _obj.DistintoDe(New VelraNo.ClsVersion(v.ToString()))
    End Function
    Public Function Distinto2(ByVal versionString As String) As Boolean
        Return _obj.DistintoDe(versionString)
    End Function

    Public Function MayorQue1(ByVal v As Version) As Boolean
        Return _obj.MayorQue(New VelraNo.ClsVersion(v.ToString()))
    End Function
    Public Function MayorQue2(ByVal versionString As String) As Boolean
        Return _obj.MayorQue(versionString)
    End Function
    Public Function MayorIgualQue1(ByVal v As Version) As Boolean
        Return _obj.MayorIgualQue(New VelraNo.ClsVersion(v.ToString()))
    End Function
    Public Function MayorIgualQue2(ByVal versionString As String) As Boolean
        Return _obj.MayorIgualQue(versionString)
    End Function


    Public Function MenorQue1(ByVal v As Version) As Boolean
        Return _obj.MenorQue(New VelraNo.ClsVersion(v.ToString()))
    End Function
    Public Function MenorQue2(ByVal stringVersion As String) As Boolean
        Return _obj.MenorQue(stringVersion)
    End Function
    Public Function MenorIgualQue1(ByVal v As Version) As Boolean
        Return _obj.MenorIgualQue(New VelraNo.ClsVersion(v.ToString()))
    End Function
    Public Function MenorIgualQue2(ByVal versionString As String) As Boolean
        Return _obj.MenorIgualQue(versionString)
    End Function
End Class
