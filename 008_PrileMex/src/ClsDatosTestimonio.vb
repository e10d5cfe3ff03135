''' <summary>
''' Exposes data for issuing a testimony, stored in the ExpedTestimonio section of an INI file. Each
''' property reads and writes one key of the same name as text, with an empty string passed as the
''' default value. Counts and flags are therefore neither parsed nor validated here. The ini handle
''' and parent come from ClsDatosPoliza, so these entries share a file with the policy's own data.
''' </summary>
<ComClass("4e92eb9e-6ac9-469f-a392-5ce213a353c2", "594235b3-338a-439d-a4fc-e63016d7f6b2", "cc870275-9202-4884-98ce-60cf712833e2")> _
Public Class ClsDatosTestimonio
    Implements IPrileMex.IDatostestimonio

    ''' <summary>
    ''' Opens nothing itself; it only keeps the references, so the caller must supply a ready ini
    ''' object.
    ''' </summary>
    Public Sub New(ByVal parent As IPrileMex.IDatosPoliza, ByVal ini As IBelneTro.ClsIni)
        _parent = parent
        _ini = ini
    End Sub

#Region "ClsDatosTestimonio"
    ''' <summary>
    ''' Returns the owner given to the constructor, letting callers get from testimony data back to
    ''' the policy.
    ''' </summary>
    Public ReadOnly Property Parent() As IPrileMex.IDatosPoliza Implements IPrileMex.IDatostestimonio.Parent
        Get
            Return _parent
        End Get
    End Property

    ''' <summary>
    ''' Kept as text; any value written is stored as is, with no conversion to a boolean.
    ''' </summary>
    Public Property BorrarNota() As String Implements IPrileMex.IDatostestimonio.BorrarNota
        Get
            Return _ini.ReadEntry("ExpedTestimonio", "BorrarNota", "")
        End Get
        Set(ByVal Value As String)
            _ini.WriteEntry("ExpedTestimonio", "BorrarNota", Value)
        End Set
    End Property

    Public Property FechaExpedicion() As String Implements IPrileMex.IDatostestimonio.FechaExpedicion
        Get
            Return _ini.ReadEntry("ExpedTestimonio", "FechaExpedicion", "")
        End Get
        Set(ByVal Value As String)
            _ini.WriteEntry("ExpedTestimonio", "FechaExpedicion", Value)
        End Set
    End Property

    ''' <summary>
    ''' The three Instancias keys are independent entries; nothing here keeps them consistent with
    ''' the Num counts.
    ''' </summary>
    Public Property InstanciasdeEjecutivo() As String Implements IPrileMex.IDatostestimonio.InstanciasdeEjecutivo
        Get
            Return _ini.ReadEntry("ExpedTestimonio", "InstanciasdeEjecutivo", "")
        End Get
        Set(ByVal Value As String)
            _ini.WriteEntry("ExpedTestimonio", "InstanciasdeEjecutivo", Value)
        End Set
    End Property

    Public Property InstanciasdeNoEjecutivo() As String Implements IPrileMex.IDatostestimonio.InstanciasdeNoEjecutivo
        Get
            Return _ini.ReadEntry("ExpedTestimonio", "InstanciasdeNoEjecutivo", "")
        End Get
        Set(ByVal Value As String)
            _ini.WriteEntry("ExpedTestimonio", "InstanciasdeNoEjecutivo", Value)
        End Set
    End Property

    Public Property InstanciasdeSimples() As String Implements IPrileMex.IDatostestimonio.InstanciasdeSimples
        Get
            Return _ini.ReadEntry("ExpedTestimonio", "InstanciasdeSimples", "")
        End Get
        Set(ByVal Value As String)
            _ini.WriteEntry("ExpedTestimonio", "InstanciasdeSimples", Value)
        End Set
    End Property

    Public Property NotarioSustituo() As String Implements IPrileMex.IDatostestimonio.NotarioSustituo
        Get
            Return _ini.ReadEntry("ExpedTestimonio", "NotarioSustituo", "")
        End Get
        Set(ByVal Value As String)
            _ini.WriteEntry("ExpedTestimonio", "NotarioSustituo", Value)
        End Set
    End Property

    ''' <summary>
    ''' Page numbers are strings, so callers must convert them and handle an empty value.
    ''' </summary>
    Public Property NumHoja() As String Implements IPrileMex.IDatostestimonio.NumHoja
        Get
            Return _ini.ReadEntry("ExpedTestimonio", "NumHoja", "")
        End Get
        Set(ByVal Value As String)
            _ini.WriteEntry("ExpedTestimonio", "NumHoja", Value)
        End Set
    End Property

    Public Property NumSimples() As String Implements IPrileMex.IDatostestimonio.NumSimples
        Get
            Return _ini.ReadEntry("ExpedTestimonio", "NumSimples", "")
        End Get
        Set(ByVal Value As String)
            _ini.WriteEntry("ExpedTestimonio", "NumSimples", Value)
        End Set
    End Property

    Public Property NumTestEjecutivo() As String Implements IPrileMex.IDatostestimonio.NumTestEjecutivo
        Get
            Return _ini.ReadEntry("ExpedTestimonio", "NumTestEjecutivo", "")
        End Get
        Set(ByVal Value As String)
            _ini.WriteEntry("ExpedTestimonio", "NumTestEjecutivo", Value)
        End Set
    End Property

    Public Property NumTestNoEjecutivo() As String Implements IPrileMex.IDatostestimonio.NumTestNoEjecutivo
        Get
            Return _ini.ReadEntry("ExpedTestimonio", "NumTestNoEjecutivo", "")
        End Get
        Set(ByVal Value As String)
            _ini.WriteEntry("ExpedTestimonio", "NumTestNoEjecutivo", Value)
        End Set
    End Property

    ''' <summary>
    ''' Stored alongside BorrarNota in the same section.
    ''' </summary>
    Public Property BorrarFirmas() As String Implements IPrileMex.IDatostestimonio.BorrarFirmas
        Get
            Return _ini.ReadEntry("ExpedTestimonio", "BorrarFirmas", "")
        End Get
        Set(ByVal Value As String)
            _ini.WriteEntry("ExpedTestimonio", "BorrarFirmas", Value)
        End Set
    End Property

    Public Property NumHojasFirmas() As String Implements IPrileMex.IDatostestimonio.NumHojasFirmas
        Get
            Return _ini.ReadEntry("ExpedTestimonio", "NumHojasFirmas", "")
        End Get
        Set(ByVal Value As String)
            _ini.WriteEntry("ExpedTestimonio", "NumHojasFirmas", Value)
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Set once in the constructor and never replaced, so Parent always returns the same owner.
    ''' </summary>
    Private _parent As IPrileMex.IDatosPoliza = Nothing
    ''' <summary>
    ''' The same handle held by the parent ClsDatosPoliza, shared rather than opened per object.
    ''' </summary>
    Private _ini As IBelneTro.ClsIni
End Class
