''' <summary>
''' Stores per-policy data in one ini file. ClsDatosPoliza opens the file at the given path and
''' passes the same ClsIni to ClsDatosTestimonio, so both classes read and write the same file.
''' Policy fields live in section "DatosPoliza" and testimony-issue fields in "ExpedTestimonio".
''' Each data property is a string that calls ReadEntry on every get, defaulting to "", and
''' WriteEntry on every set, so nothing is cached between accesses.
''' </summary>
Public Class ClsDatosPoliza
    Private _datosTestimonio As ClsDatosTestimonio
    Private _ini As ClsIni

    Public Sub New(ByVal strPathIni As String)
        ' The ini object must exist before the child is built, because the child keeps a reference
        ' to it.
        Me._ini = New ClsIni(strPathIni)
        Me._datosTestimonio = New ClsDatosTestimonio(Me, Me._ini)
    End Sub

    Public ReadOnly Property PathIni() As String
        Get
            ' Returns the path the ini object was opened with.
            Return Me._ini.Path
        End Get
    End Property

    Public ReadOnly Property DatosTestimonio() As ClsDatosTestimonio
        Get
            Return Me._datosTestimonio
        End Get
    End Property

    Public Property FechaFirma() As String
        Get
            ' Kept as text with no date parsing or validation; whatever string was written comes
            ' back unchanged.
            Return Me._ini.ReadEntry("DatosPoliza", "FechaFirma", "")
        End Get
        Set(ByVal Value As String)
            Me._ini.WriteEntry("DatosPoliza", "FechaFirma", Value)
        End Set
    End Property

    Public Property NumeroAsiento() As String
        Get
            ' A missing entry reads as "", so callers cannot tell an absent value from one set to
            ' empty.
            Return Me._ini.ReadEntry("DatosPoliza", "NumeroAsiento", "")
        End Get
        Set(ByVal Value As String)
            Me._ini.WriteEntry("DatosPoliza", "NumeroAsiento", Value)
        End Set
    End Property
End Class

''' <summary>
''' Holds the testimony-issue fields of a policy; the only instance shown is created by
''' ClsDatosPoliza, which passes in its own ini.
''' </summary>
Public Class ClsDatosTestimonio
    Private _parent As ClsDatosPoliza = Nothing
    Private _ini As ClsIni

    ''' <summary>
    ''' Takes the parent's ini instead of opening the file again, so writes through either class go
    ''' to the same file.
    ''' </summary>
    Public Sub New(ByVal parent As ClsDatosPoliza, ByVal ini As ClsIni)
        Me._parent = parent
        Me._ini = ini
    End Sub

    ' Parent
    Public ReadOnly Property Parent() As ClsDatosPoliza
        Get
            ' A back-reference that lets code holding only the testimony object reach the policy
            ' data and PathIni.
            Return Me._parent
        End Get
    End Property

    ' BorrarNota
    Public Property BorrarNota() As String
        Get
            ' A flag stored as text; any parsing into a Boolean is left to the caller.
            Return Me._ini.ReadEntry("ExpedTestimonio", "BorrarNota", "")
        End Get
        Set(ByVal Value As String)
            Me._ini.WriteEntry("ExpedTestimonio", "BorrarNota", Value)
        End Set
    End Property

    ' Fecha de expedición
    Public Property FechaExpedicion() As String
        Get
            Return Me._ini.ReadEntry("ExpedTestimonio", "FechaExpedicion", "")
        End Get
        Set(ByVal Value As String)
            Me._ini.WriteEntry("ExpedTestimonio", "FechaExpedicion", Value)
        End Set
    End Property

    Public Property InstanciasdeEjecutivo() As String
        Get
            ' Counters are also strings, so an unset counter reads as "" rather than 0.
            Return Me._ini.ReadEntry("ExpedTestimonio", "InstanciasdeEjecutivo", "")
        End Get
        Set(ByVal Value As String)
            Me._ini.WriteEntry("ExpedTestimonio", "InstanciasdeEjecutivo", Value)
        End Set
    End Property

    Public Property InstanciasdeNoEjecutivo() As String
        Get
            Return Me._ini.ReadEntry("ExpedTestimonio", "InstanciasdeNoEjecutivo", "")
        End Get
        Set(ByVal Value As String)
            Me._ini.WriteEntry("ExpedTestimonio", "InstanciasdeNoEjecutivo", Value)
        End Set
    End Property

    Public Property InstanciasdeSimples() As String
        Get
            Return Me._ini.ReadEntry("ExpedTestimonio", "InstanciasdeSimples", "")
        End Get
        Set(ByVal Value As String)
            Me._ini.WriteEntry("ExpedTestimonio", "InstanciasdeSimples", Value)
        End Set
    End Property

    Public Property NotarioSustituo() As String
        Get
            ' The key is spelled "NotarioSustituo" in the file; renaming it would stop existing
            ' files from being read.
            Return Me._ini.ReadEntry("ExpedTestimonio", "NotarioSustituo", "")
        End Get
        Set(ByVal Value As String)
            Me._ini.WriteEntry("ExpedTestimonio", "NotarioSustituo", Value)
        End Set
    End Property

    Public Property NumHoja() As String
        Get
            ' Page numbers are stored and returned as text; callers must parse them before doing
            ' arithmetic.
            Return Me._ini.ReadEntry("ExpedTestimonio", "NumHoja", "")
        End Get
        Set(ByVal Value As String)
            Me._ini.WriteEntry("ExpedTestimonio", "NumHoja", Value)
        End Set
    End Property

    Public Property NumSimples() As String
        Get
            Return Me._ini.ReadEntry("ExpedTestimonio", "NumSimples", "")
        End Get
        Set(ByVal Value As String)
            Me._ini.WriteEntry("ExpedTestimonio", "NumSimples", Value)
        End Set
    End Property

    Public Property NumTestEjecutivo() As String
        Get
            Return Me._ini.ReadEntry("ExpedTestimonio", "NumTestEjecutivo", "")
        End Get
        Set(ByVal Value As String)
            Me._ini.WriteEntry("ExpedTestimonio", "NumTestEjecutivo", Value)
        End Set
    End Property

    Public Property NumTestNoEjecutivo() As String
        Get
            Return Me._ini.ReadEntry("ExpedTestimonio", "NumTestNoEjecutivo", "")
        End Get
        Set(ByVal Value As String)
            Me._ini.WriteEntry("ExpedTestimonio", "NumTestNoEjecutivo", Value)
        End Set
    End Property

    Public Property BorrarFirmas() As String
        Get
            ' Shares section "ExpedTestimonio" with the other fields, so key names must stay
            ' unique within it.
            Return Me._ini.ReadEntry("ExpedTestimonio", "BorrarFirmas", "")
        End Get
        Set(ByVal Value As String)
            Me._ini.WriteEntry("ExpedTestimonio", "BorrarFirmas", Value)
        End Set
    End Property

    Public Property NumHojasFirmas() As String
        Get
            ' The last field of the section; as with the others, an empty string is written as-is.
            Return Me._ini.ReadEntry("ExpedTestimonio", "NumHojasFirmas", "")
        End Get
        Set(ByVal Value As String)
            Me._ini.WriteEntry("ExpedTestimonio", "NumHojasFirmas", Value)
        End Set
    End Property
End Class
