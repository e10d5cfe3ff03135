Imports System.Runtime.InteropServices
Imports IPrileMex


''' <summary>
''' COM clients bind to this class through the identifiers below, so they must stay stable.
''' </summary>
<Microsoft.VisualBasic.ComClass(ClsNotaria.ClassId, ClsNotaria.InterfaceId, ClsNotaria.EventsId)> _
Public Class ClsNotaria
    Implements IPrileMex.INotaria

#Region "Interface"
    Public Const ClassId As String = "844A7575-B2D1-45A1-A427-F66B9EBB99F4"
    Public Const InterfaceId As String = "E217BDA2-6D44-408D-85DC-5C298BC207E0"
    Public Const EventsId As String = "B2500605-33CB-4086-9A84-8381E76FF0DB"
#End Region 'COMClass GUID

#Region "Privado"
    ''' <summary>
    ''' Hidden from COM. It returns the settings object given to the constructor, and every property
    ''' here reads and writes through its Notarnet member.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(False)>
    Friend ReadOnly Property InisLorvivex As ClsInisNotarnet
        Get
            Return _inisLorvivex
        End Get
    End Property

    Private _inisLorvivex As ClsInisNotarnet = Nothing

#End Region 'Declaraciones privadas

#Region "Constructores"
    ''' <summary>
    ''' Keeps the shared settings object. The class holds no other state, so every value lives in
    ''' the Notarnet settings.
    ''' </summary>
    Friend Sub New(ByVal inisLorvivex As ClsInisNotarnet)
        MyBase.New()
        _inisLorvivex = inisLorvivex
    End Sub
#End Region 'Constructores

#Region "Interface pública"

    ''' <summary>
    ''' Nombre, Direccion, Telefono and Fax map to same-named keys in section "Notaria". Each getter
    ''' returns the empty string for a missing entry, and each setter writes the text unchanged.
    ''' </summary>
    Public Property Nombre As String Implements INotaria.Nombre
        Get
            Return InisLorvivex.Notarnet.ReadEntry("Notaria", "Nombre", "")
        End Get
        Set(ByVal value As String)
            InisLorvivex.Notarnet.WriteEntry("Notaria", "Nombre", value)
        End Set
    End Property

    Public Property Direccion As String Implements INotaria.Direccion
        Get
            Return InisLorvivex.Notarnet.ReadEntry("Notaria", "Direccion", "")
        End Get
        Set(ByVal value As String)
            InisLorvivex.Notarnet.WriteEntry("Notaria", "Direccion", value)
        End Set
    End Property

    Public Property Telefono As String Implements INotaria.Telefono
        Get
            Return InisLorvivex.Notarnet.ReadEntry("Notaria", "Telefono", "")
        End Get
        Set(ByVal value As String)
            InisLorvivex.Notarnet.WriteEntry("Notaria", "Telefono", value)
        End Set
    End Property

    Public Property Fax As String Implements INotaria.Fax
        Get
            Return InisLorvivex.Notarnet.ReadEntry("Notaria", "Fax", "")
        End Get
        Set(ByVal value As String)
            InisLorvivex.Notarnet.WriteEntry("Notaria", "Fax", value)
        End Set
    End Property


    ''' <summary>
    ''' The Localidad_ properties use section "Localidad", but the keys differ from the property
    ''' names: Nombre is "Localidad", CodigoINE is "codmunicipio" and CodigoPostal is "POSTAL".
    ''' </summary>
    Public Property Localidad_Nombre As String Implements INotaria.Localidad_Nombre
        Get
            Return InisLorvivex.Notarnet.ReadEntry("Localidad", "Localidad", "")
        End Get
        Set(ByVal value As String)
            InisLorvivex.Notarnet.WriteEntry("Localidad", "Localidad", value)
        End Set
    End Property


    Public Property Localidad_CodigoINE As String Implements INotaria.Localidad_CodigoINE
        Get
            Return InisLorvivex.Notarnet.ReadEntry("Localidad", "codmunicipio", "")
        End Get
        Set(ByVal value As String)
            InisLorvivex.Notarnet.WriteEntry("Localidad", "codmunicipio", value)
        End Set
    End Property


    ''' <summary>
    ''' These string literals are the only link between a property and its stored entry. Renaming
    ''' one leaves values already written under the old key unreachable.
    ''' </summary>
    Public Property Localidad_CodigoPostal As String Implements INotaria.Localidad_CodigoPostal
        Get
            Return InisLorvivex.Notarnet.ReadEntry("Localidad", "POSTAL", "")
        End Get
        Set(ByVal value As String)
            InisLorvivex.Notarnet.WriteEntry("Localidad", "POSTAL", value)
        End Set
    End Property

    ''' <summary>
    ''' Province data sits in section "Provincia", with the name under key "Provincia" and the code
    ''' under "CODProvincia".
    ''' </summary>
    Public Property Provincia_Nombre As String Implements INotaria.Provincia_Nombre
        Get
            Return InisLorvivex.Notarnet.ReadEntry("Provincia", "Provincia", "")
        End Get
        Set(ByVal value As String)
            InisLorvivex.Notarnet.WriteEntry("Provincia", "Provincia", value)
        End Set
    End Property


    Public Property Provincia_CodigoINE As String Implements INotaria.Provincia_CodigoINE
        Get
            Return InisLorvivex.Notarnet.ReadEntry("Provincia", "CODProvincia", "")
        End Get
        Set(ByVal value As String)
            InisLorvivex.Notarnet.WriteEntry("Provincia", "CODProvincia", value)
        End Set
    End Property

    ''' <summary>
    ''' Neighbourhood entries use the lowercase section "barrio", with key "barrio" for the name and
    ''' "codbarrio" for the code.
    ''' </summary>
    Public Property Barrio_Nombre As String Implements INotaria.Barrio_Nombre
        Get
            Return InisLorvivex.Notarnet.ReadEntry("barrio", "barrio", "")
        End Get
        Set(ByVal value As String)
            InisLorvivex.Notarnet.WriteEntry("barrio", "barrio", value)
        End Set
    End Property

    Public Property Barrio_Codigo As String Implements INotaria.Barrio_Codigo
        Get
            Return InisLorvivex.Notarnet.ReadEntry("barrio", "codbarrio", "")
        End Get
        Set(ByVal value As String)
            InisLorvivex.Notarnet.WriteEntry("barrio", "codbarrio", value)
        End Set
    End Property

    ''' <summary>
    ''' Stored in its own section "Colegio" under a key of the same name. Like every property here,
    ''' it is plain text with no format check.
    ''' </summary>
    Public Property Colegio As String Implements INotaria.Colegio
        Get
            Return InisLorvivex.Notarnet.ReadEntry("Colegio", "Colegio", "")
        End Get
        Set(ByVal value As String)
            InisLorvivex.Notarnet.WriteEntry("Colegio", "Colegio", value)
        End Set
    End Property

#End Region 'Interface pública
End Class
