Imports IWelveMex

''' <summary>
''' Maps each property of the notary's office onto one key of the Notarnet ini file, grouped into
''' the sections Notaria, Localidad, Provincia, barrio and Colegio. Every getter reads with an empty
''' default, so a missing key reads as "".
''' </summary>
<ComClass()> _
Public Class ClsNotaria
    Implements IWelveMex.ClsNotaria

    ''' <summary>
    ''' The parent supplies the ini set through InisNotarnet on each access, so nothing is cached
    ''' here and a change made through another object is seen on the next read.
    ''' </summary>
    Private _parent As ClsEnlaceNotarnet = Nothing
    Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
        _parent = parent
    End Sub
    <System.Runtime.InteropServices.ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property
    ''' <summary>
    ''' The getter and setter of each property must name the same section and key; changing one side
    ''' alone makes reads miss values written earlier.
    ''' </summary>
    Public Property Nombre As String Implements IWelveMex.ClsNotaria.Nombre
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Notaria", "Nombre", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Notaria", "Nombre", value)
        End Set
    End Property
    ''' <summary>
    ''' Direccion, Telefono and Fax sit beside Nombre in section "Notaria". They are plain strings,
    ''' and nothing checks their format before writing.
    ''' </summary>
    Public Property Direccion As String Implements IWelveMex.ClsNotaria.Direccion
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Notaria", "Direccion", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Notaria", "Direccion", value)
        End Set
    End Property
    Public Property Telefono As String Implements IWelveMex.ClsNotaria.Telefono
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Notaria", "Telefono", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Notaria", "Telefono", value)
        End Set
    End Property
    Public Property Fax As String Implements IWelveMex.ClsNotaria.Fax
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Notaria", "Fax", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Notaria", "Fax", value)
        End Set
    End Property
    ''' <summary>
    ''' The three Localidad properties share one section, but their public names differ from the
    ''' stored keys: Nombre is "Localidad", CodigoINE is "codmunicipio" and CodigoPostal is
    ''' "POSTAL". Search the file by key, not by property name.
    ''' </summary>
    Public Property Localidad_Nombre As String Implements IWelveMex.ClsNotaria.Localidad_Nombre
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Localidad", "Localidad", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Localidad", "Localidad", value)
        End Set
    End Property
    Public Property Localidad_CodigoINE As String Implements IWelveMex.ClsNotaria.Localidad_CodigoINE
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Localidad", "codmunicipio", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Localidad", "codmunicipio", value)
        End Set
    End Property
    Public Property Localidad_CodigoPostal As String Implements IWelveMex.ClsNotaria.Localidad_CodigoPostal
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Localidad", "POSTAL", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Localidad", "POSTAL", value)
        End Set
    End Property
    ''' <summary>
    ''' The Provincia pair follows the same pattern, with keys "Provincia" and "CODProvincia" in
    ''' section "Provincia".
    ''' </summary>
    Public Property Provincia_Nombre As String Implements IWelveMex.ClsNotaria.Provincia_Nombre
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Provincia", "Provincia", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Provincia", "Provincia", value)
        End Set
    End Property
    Public Property Provincia_CodigoINE As String Implements IWelveMex.ClsNotaria.Provincia_CodigoINE
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Provincia", "CODProvincia", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Provincia", "CODProvincia", value)
        End Set
    End Property
    ''' <summary>
    ''' For the neighbourhood, the section and key are both the lower-case string "barrio", unlike
    ''' the capitalised sections around it. The strings are passed to the ini object exactly as
    ''' written.
    ''' </summary>
    Public Property Barrio_Nombre As String Implements IWelveMex.ClsNotaria.Barrio_Nombre
        Get
            Return InisNotarnet.Notarnet.ReadEntry("barrio", "barrio", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("barrio", "barrio", value)
        End Set
    End Property
    Public Property Barrio_Codigo As String Implements IWelveMex.ClsNotaria.Barrio_Codigo
        Get
            Return InisNotarnet.Notarnet.ReadEntry("barrio", "codbarrio", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("barrio", "codbarrio", value)
        End Set
    End Property
    ''' <summary>
    ''' The college name is the only entry in section "Colegio" and uses the same string as its key.
    ''' </summary>
    Public Property Colegio As String Implements IWelveMex.ClsNotaria.Colegio
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Colegio", "Colegio", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.Notarnet.WriteEntry("Colegio", "Colegio", value)
        End Set
    End Property
End Class
