''' <summary>
''' Reads and writes policy data as entries in an INI file whose path is given to the constructor.
''' The ini object is shared with the ClsDatosTestimonio created here, so both write to one file.
''' </summary>
<ComClass("25d400cf-1ca3-4265-a113-d47bfa4204fa", "60d2b37b-c052-4613-b69d-505e3ec5e4d0", "cf53bdf4-0402-44b6-bbe2-1cde2e3f97ee")> _
Public Class ClsDatosPoliza
    Implements IPrileMex.IDatosPoliza

    ''' <summary>
    ''' The testimony object receives this instance as its parent and the same ini handle.
    ''' </summary>
    Public Sub New(ByVal strPathIni As String)
        _ini = New ClsVelraNoFactory().NewClsIni(strPathIni)
        _datosTestimonio = New ClsDatosTestimonio(Me, _ini)
    End Sub

#Region "IDatosPoliza"
    Public ReadOnly Property PathIni() As String Implements IPrileMex.IDatosPoliza.PathIni
        Get
            Return _ini.Path
        End Get
    End Property

    Public ReadOnly Property DatosTestimonio() As IPrileMex.IDatostestimonio Implements IPrileMex.IDatosPoliza.DatosTestimonio
        Get
            Return _datosTestimonio
        End Get
    End Property

    ''' <summary>
    ''' Stored as text under DatosPoliza; an empty string is passed as the default value.
    ''' </summary>
    Public Property FechaFirma() As String Implements IPrileMex.IDatosPoliza.FechaFirma
        Get
            Return _ini.ReadEntry("DatosPoliza", "FechaFirma", "")
        End Get
        Set(ByVal Value As String)
            _ini.WriteEntry("DatosPoliza", "FechaFirma", Value)
        End Set
    End Property

    Public Property NumeroAsiento() As String Implements IPrileMex.IDatosPoliza.NumeroAsiento
        Get
            Return _ini.ReadEntry("DatosPoliza", "NumeroAsiento", "")
        End Get
        Set(ByVal Value As String)
            _ini.WriteEntry("DatosPoliza", "NumeroAsiento", Value)
        End Set
    End Property

#End Region

    Private _ini As IBelneTro.ClsIni
    Private _datosTestimonio As ClsDatosTestimonio
End Class
