'------------------------------------------------------------ 
' Module Name: ClsFormato.vb
'
' Description:
' Clase de formato
'------------------------------------------------------------

<System.Runtime.InteropServices.ComVisible(False)> _
Public Class ClsFormato
    Inherits Object

#Region " Variables "
    ''' <summary>
    ''' Section name that every property below uses for its reads and writes; only the constructor
    ''' sets it, so each instance stays bound to one section.
    ''' </summary>
    Protected _Seccion As String = ""
#End Region

#Region " Propiedades "

#Region " Propiedades Friend de Solo Lectura "

    <System.Runtime.InteropServices.ComVisibleAttribute(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            ' The path is resolved through the parent on every access, so the parent given to the
            ' constructor must not be Nothing before any property is used.
            Return Me._parent.InisNotarnet
        End Get
    End Property

#End Region

#Region " Propiedades Publicas de Lectura Escritura "

    Public Overridable Property Configurado() As String
        Get
            ' Reads the Configurado key from the section held in _Seccion, passing an empty string
            ' as the third argument to ReadEntry.
            Return Me.InisNotarnet.Notarnet.ReadEntry(_Seccion, "Configurado", "")
        End Get
        Set(ByVal Value As String)
            ' Writes straight through to the Notarnet store; this object keeps no copy of the
            ' value.
            Me.InisNotarnet.Notarnet.WriteEntry(_Seccion, "Configurado", Value)
        End Set
    End Property

    ''' <summary>
    ''' Mayusculas, Negrita, Subrayado and Cursiva follow the same pattern as Configurado, differing
    ''' only in the key name; every value stays a string.
    ''' </summary>
    Public Overridable Property Mayusculas() As String
        Get
            Return Me.InisNotarnet.Notarnet.ReadEntry(_Seccion, "Mayusculas", "")
        End Get
        Set(ByVal Value As String)
            Me.InisNotarnet.Notarnet.WriteEntry(_Seccion, "Mayusculas", Value)
        End Set
    End Property

    Public Overridable Property Negrita() As String
        Get
            Return Me.InisNotarnet.Notarnet.ReadEntry(_Seccion, "Negrita", "")
        End Get
        Set(ByVal Value As String)
            Me.InisNotarnet.Notarnet.WriteEntry(_Seccion, "Negrita", Value)
        End Set
    End Property

    Public Overridable Property Subrayado() As String
        Get
            Return Me.InisNotarnet.Notarnet.ReadEntry(_Seccion, "Subrayado", "")
        End Get
        Set(ByVal Value As String)
            Me.InisNotarnet.Notarnet.WriteEntry(_Seccion, "Subrayado", Value)
        End Set
    End Property

    Public Overridable Property Cursiva() As String
        Get
            Return Me.InisNotarnet.Notarnet.ReadEntry(_Seccion, "Cursiva", "")
        End Get
        Set(ByVal Value As String)
            Me.InisNotarnet.Notarnet.WriteEntry(_Seccion, "Cursiva", Value)
        End Set
    End Property

#End Region

#End Region

#Region " Parent "
    'Esta variable no debe hacerse publica
    Private _parent As ClsEnlaceNotarnet = Nothing
    ''' <summary>
    ''' Only code in the same assembly can create instances, each tied to one parent and one section
    ''' name.
    ''' </summary>
    Friend Sub New(ByVal parent As ClsEnlaceNotarnet, ByVal strNombreSeccion As String)

        MyBase.New()
        _parent = parent

        ' The section name is stored as given, with no check for an empty or Nothing value.
        Me._Seccion = strNombreSeccion

    End Sub
#End Region

End Class
