Imports System.Runtime.InteropServices
Imports IPrileMex


<Guid("844A7575-B2D1-45A1-A427-F66B9EBB99F4"), _
ClassInterface(ClassInterfaceType.None), _
Microsoft.VisualBasic.ComClass(ClsNotaria.ClassId, ClsNotaria.InterfaceId, ClsNotaria.EventsId)> _
Public Class ClsNotaria
    Implements IPrileMex.INotaria

#Region "Interface"
    Public Const ClassId As String = "844A7575-B2D1-45A1-A427-F66B9EBB99F4"
    Public Const InterfaceId As String = "E217BDA2-6D44-408D-85DC-5C298BC207E0"
    Public Const EventsId As String = "B2500605-33CB-4086-9A84-8381E76FF0DB"
#End Region 'COMClass GUID

#Region "Privado"
    <System.Runtime.InteropServices.ComVisible(False)>
    Friend ReadOnly Property InisLorvivex As ClsInisLorvivex
        Get
            Return _inisLorvivex
        End Get
    End Property

    Private _inisLorvivex As ClsInisLorvivex = Nothing

#End Region 'Declaraciones privadas

#Region "Constructores"
    Friend Sub New(ByVal inisLorvivex As ClsInisLorvivex)
        MyBase.New()
        _inisLorvivex = inisLorvivex
    End Sub
#End Region 'Constructores

#Region "Interface pública"

    Public Property Nombre As String Implements INotaria.Nombre
        Get
            Return InisLorvivex.Lorvivex.ReadEntry("Notaria", "Nombre", "")
        End Get
        Set(ByVal value As String)
            InisLorvivex.Lorvivex.WriteEntry("Notaria", "Nombre", value)
        End Set
    End Property

    Public Property Direccion As String Implements INotaria.Direccion
        Get
            Return InisLorvivex.Lorvivex.ReadEntry("Notaria", "Direccion", "")
        End Get
        Set(ByVal value As String)
            InisLorvivex.Lorvivex.WriteEntry("Notaria", "Direccion", value)
        End Set
    End Property

    Public Property Telefono As String Implements INotaria.Telefono
        Get
            Return InisLorvivex.Lorvivex.ReadEntry("Notaria", "Telefono", "")
        End Get
        Set(ByVal value As String)
            InisLorvivex.Lorvivex.WriteEntry("Notaria", "Telefono", value)
        End Set
    End Property

    Public Property Fax As String Implements INotaria.Fax
        Get
            Return InisLorvivex.Lorvivex.ReadEntry("Notaria", "Fax", "")
        End Get
        Set(ByVal value As String)
            InisLorvivex.Lorvivex.WriteEntry("Notaria", "Fax", value)
        End Set
    End Property


    Public Property Localidad_Nombre As String Implements INotaria.Localidad_Nombre
        Get
            Return InisLorvivex.Lorvivex.ReadEntry("Localidad", "Localidad", "")
        End Get
        Set(ByVal value As String)
            InisLorvivex.Lorvivex.WriteEntry("Localidad", "Localidad", value)
        End Set
    End Property


    Public Property Localidad_CodigoINE As String Implements INotaria.Localidad_CodigoINE
        Get
            Return InisLorvivex.Lorvivex.ReadEntry("Localidad", "codmunicipio", "")
        End Get
        Set(ByVal value As String)
            InisLorvivex.Lorvivex.WriteEntry("Localidad", "codmunicipio", value)
        End Set
    End Property


    Public Property Localidad_CodigoPostal As String Implements INotaria.Localidad_CodigoPostal
        Get
            Return InisLorvivex.Lorvivex.ReadEntry("Localidad", "POSTAL", "")
        End Get
        Set(ByVal value As String)
            InisLorvivex.Lorvivex.WriteEntry("Localidad", "POSTAL", value)
        End Set
    End Property

    Public Property Provincia_Nombre As String Implements INotaria.Provincia_Nombre
        Get
            Return InisLorvivex.Lorvivex.ReadEntry("Provincia", "Provincia", "")
        End Get
        Set(ByVal value As String)
            InisLorvivex.Lorvivex.WriteEntry("Provincia", "Provincia", value)
        End Set
    End Property


    Public Property Provincia_CodigoINE As String Implements INotaria.Provincia_CodigoINE
        Get
            Return InisLorvivex.Lorvivex.ReadEntry("Provincia", "CODProvincia", "")
        End Get
        Set(ByVal value As String)
            InisLorvivex.Lorvivex.WriteEntry("Provincia", "CODProvincia", value)
        End Set
    End Property

    Public Property Barrio_Nombre As String Implements INotaria.Barrio_Nombre
        Get
            Return InisLorvivex.Lorvivex.ReadEntry("barrio", "barrio", "")
        End Get
        Set(ByVal value As String)
            InisLorvivex.Lorvivex.WriteEntry("barrio", "barrio", value)
        End Set
    End Property

    Public Property Barrio_Codigo As String Implements INotaria.Barrio_Codigo
        Get
            Return InisLorvivex.Lorvivex.ReadEntry("barrio", "codbarrio", "")
        End Get
        Set(ByVal value As String)
            InisLorvivex.Lorvivex.WriteEntry("barrio", "codbarrio", value)
        End Set
    End Property

    Public Property Colegio As String Implements INotaria.Colegio
        Get
            Return InisLorvivex.Lorvivex.ReadEntry("Colegio", "Colegio", "")
        End Get
        Set(ByVal value As String)
            InisLorvivex.Lorvivex.WriteEntry("Colegio", "Colegio", value)
        End Set
    End Property

#End Region 'Interface pública
End Class
