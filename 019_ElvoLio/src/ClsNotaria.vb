' Exposes the notary office's identification data as COM read and write properties: its name,
' address, phone, fax, locality, province, neighbourhood and association. Each property maps to a
' fixed section and key in the Notarnet ini of the parent's ini set. Getters pass an empty default
' and setters write at once. This class keeps no copy of any value, so every access goes back to
' that ini object.
Imports System.Runtime.InteropServices
Imports System.Environment

#Region "Comentarios del desarrollador"
'*******************************************************************************************************************************************************
'EXPLICACIÓN
'*******************************************************************************************************************************************************
'Configuracion de notarnet: Permite acceder a la configuración de la plataforma
'*******************************************************************************************************************************************************
#End Region

''' <summary>
''' These GUIDs fix the COM identity of this class, and registered COM clients depend on them
''' staying unchanged.
''' </summary>
<ComClass(ClsNotaria.ClassId, ClsNotaria.InterfaceId, ClsNotaria.EventsId)> _
Public Class ClsNotaria

#Region "ENCAPSULACION COM"
    Public Const ClassId As String = "D8971824-11D5-4AF0-B81C-A4B92152B719"
    Public Const InterfaceId As String = "8378691B-AFBE-4505-86C6-2C51EFB80FDF"
    Public Const EventsId As String = "47E00571-E326-4A5B-8210-A247DE157C6E"
#End Region

#Region "EncapsulaciOn"
    ''' <summary>
    ''' Set only by the constructor; every property reaches the ini through it, so a Nothing parent
    ''' makes each access fail with a NullReferenceException.
    ''' </summary>
    Private _parent As EnlaceNotarnet = Nothing
    <ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property
#End Region

#Region "Constructores"
    Friend Sub New(ByVal parent As EnlaceNotarnet)
        _parent = parent
    End Sub
#End Region

#Region "Parametros de configuracion"
    ''' <summary>
    ''' Name, address, telephone and fax all live in section Notaria, with the property name used as
    ''' the key.
    ''' </summary>
    Public Overloads Property Nombre() As String
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Notaria", "Nombre", value)
        End Set
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Notaria", "Nombre", "")
        End Get
    End Property
    Public Overloads Property Direccion() As String
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Notaria", "Direccion", value)
        End Set
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Notaria", "Direccion", "")
        End Get
    End Property

    Public Overloads Property Telefono() As String
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Notaria", "Telefono", value)
        End Set
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Notaria", "Telefono", "")
        End Get
    End Property

    Public Overloads Property Fax() As String
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Notaria", "Fax", value)
        End Set
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Notaria", "Fax", "")
        End Get
    End Property

    ''' <summary>
    ''' Locality, province and neighbourhood each have their own section, and their keys differ from
    ''' the property names; for example, Localidad_CodigoINE uses key codmunicipio and
    ''' Localidad_CodigoPostal uses key POSTAL. Values already stored sit under these exact strings,
    ''' so a property can be renamed, but changing a key string leaves the old value unreachable.
    ''' </summary>
    Public Overloads Property Localidad_Nombre() As String
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Localidad", "Localidad", value)
        End Set
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Localidad", "Localidad", "")
        End Get
    End Property

    Public Overloads Property Localidad_CodigoINE() As String
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Localidad", "codmunicipio", value)
        End Set
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Localidad", "codmunicipio", "")
        End Get
    End Property

    Public Overloads Property Localidad_CodigoPostal() As String
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Localidad", "POSTAL", value)
        End Set
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Localidad", "POSTAL", "")
        End Get
    End Property

    Public Overloads Property Provincia_Nombre() As String
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Provincia", "Provincia", value)
        End Set
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Provincia", "Provincia", "")
        End Get
    End Property

    ''' <summary>
    ''' The province code shares section Provincia with the province name, under key CODProvincia
    ''' rather than Provincia.
    ''' </summary>
    Public Overloads Property Provincia_CodigoINE() As String
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Provincia", "CODProvincia", value)
        End Set
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Provincia", "CODProvincia", "")
        End Get
    End Property

    ''' <summary>
    ''' The neighbourhood name uses section and key barrio, and its code sits in the same section
    ''' under key codbarrio.
    ''' </summary>
    Public Overloads Property Barrio_Nombre() As String
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("barrio", "barrio", value)
        End Set
        Get
            Return InisNotarnet.Notarnet.ReadEntry("barrio", "barrio", "")
        End Get
    End Property

    Public Overloads Property Barrio_Codigo() As String
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("barrio", "codbarrio", value)
        End Set
        Get
            Return InisNotarnet.Notarnet.ReadEntry("barrio", "codbarrio", "")
        End Get
    End Property

    ''' <summary>
    ''' Section and key are both Colegio; reading an unset entry gives the empty default.
    ''' </summary>
    Public Overloads Property Colegio() As String
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Colegio", "Colegio", value)
        End Set
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Colegio", "Colegio", "")
        End Get
    End Property

#End Region

End Class
