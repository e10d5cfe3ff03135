''' <summary>
''' Exposes the notary office's name, contact data, location and college as string properties stored
''' in Notarnet.ini, reached through the ClsInisNotarnet passed to the constructor. Each getter
''' reads one key of one section (Notaria, Localidad, Provincia, barrio or Colegio), with an empty
''' string as default. Each setter writes that same key, so nothing is cached here.
''' InisNotarnet.Notarnet is fetched on every access, so changing the directory in the shared
''' ClsInisNotarnet redirects all later reads and writes.
''' </summary>
Public Class ClsNotaria
    Private _inisNotarnet As ClsInisNotarnet = Nothing

    ''' <summary>
    ''' Only code in the same assembly can create it. The argument is stored as given, so a Nothing
    ''' here only fails later, as a NullReferenceException on the first property access.
    ''' </summary>
    Friend Sub New(inisNotarnet As ClsInisNotarnet)
        _inisNotarnet = inisNotarnet
    End Sub

    Friend ReadOnly Property InisNotarnet As ClsInisNotarnet
        Get
            Return _inisNotarnet
        End Get
    End Property

    Public Property Nombre() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Notaria", "Nombre", "")

        End Get
        Set(value As String)
            InisNotarnet.Notarnet.WriteEntry("Notaria", "Nombre", value)
        End Set
    End Property

    Public Property Direccion() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Notaria", "Direccion", "")
        End Get
        Set(value As String)
            InisNotarnet.Notarnet.WriteEntry("Notaria", "Direccion", value)
        End Set
    End Property

    Public Property Telefono() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Notaria", "Telefono", "")
        End Get
        Set(value As String)
            InisNotarnet.Notarnet.WriteEntry("Notaria", "Telefono", value)
        End Set
    End Property


    Public Property Fax() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Notaria", "Fax", "")

        End Get
        Set(value As String)
            InisNotarnet.Notarnet.WriteEntry("Notaria", "Fax", value)

        End Set
    End Property

    '[Localidad]
    Public Property Localidad_Nombre() As String
        Get
            ' Key names do not always match property names: the town name uses key Localidad, its
            ' municipal code uses codmunicipio and the postal code uses POSTAL. Changing a key
            ' string makes the property read a different entry and leaves values written under the
            ' old key untouched.
            Return InisNotarnet.Notarnet.ReadEntry("Localidad", "Localidad", "")
        End Get
        Set(value As String)
            InisNotarnet.Notarnet.WriteEntry("Localidad", "Localidad", value)
        End Set
    End Property


    Public Property Localidad_CodigoINE() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Localidad", "codmunicipio", "")
        End Get
        Set(value As String)
            InisNotarnet.Notarnet.WriteEntry("Localidad", "codmunicipio", value)
        End Set
    End Property

    Public Property Localidad_CodigoPostal() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Localidad", "POSTAL", "")
        End Get
        Set(value As String)
            InisNotarnet.Notarnet.WriteEntry("Localidad", "POSTAL", value)
        End Set
    End Property

    '[Provincia]
    Public Property Provincia_Nombre() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Provincia", "Provincia", "")
        End Get
        Set(value As String)
            InisNotarnet.Notarnet.WriteEntry("Provincia", "Provincia", value)
        End Set
    End Property

    Public Property Provincia_CodigoINE() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Provincia", "CODProvincia", "")
        End Get
        Set(value As String)
            InisNotarnet.Notarnet.WriteEntry("Provincia", "CODProvincia", value)
        End Set
    End Property


    '[barrio]
    Public Property Barrio_Nombre() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("barrio", "barrio", "")
        End Get
        Set(value As String)
            InisNotarnet.Notarnet.WriteEntry("barrio", "barrio", value)
        End Set
    End Property
    Public Property Barrio_Codigo() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("barrio", "codbarrio", "")
        End Get
        Set(value As String)
            InisNotarnet.Notarnet.WriteEntry("barrio", "codbarrio", value)
        End Set
    End Property

    '[Colegio]
    Public Property Colegio() As String
        Get
            Return InisNotarnet.Notarnet.ReadEntry("Colegio", "Colegio", "")
        End Get
        Set(value As String)
            InisNotarnet.Notarnet.WriteEntry("Colegio", "Colegio", value)
        End Set
    End Property
End Class
