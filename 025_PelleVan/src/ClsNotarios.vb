Imports IVelraNo_3_0_2

Public Class ClsNotarios
    Private _inisNotarnet As ClsInisNotarnet = Nothing
    ''' <summary>
    ''' Factory from IVelraNo_3_0_2, created once per instance; in this class it only supplies the
    ''' path helper used by RutaSello.
    ''' </summary>
    Private _ntnLibFactory As ClsFactory
    Friend Sub New(inisNotarnet As ClsInisNotarnet)
        _inisNotarnet = inisNotarnet
        _ntnLibFactory = New ClsFactory
    End Sub

    Friend ReadOnly Property InisNotarnet As ClsInisNotarnet
        Get
            Return _inisNotarnet
        End Get
    End Property

    ''' <summary>
    ''' Counts notaries by probing keys Notario 1, Notario 2 and so on in section Notarios, stopping
    ''' at the first missing one. With keys 1, 2 and 4 present the result is 2, so numbering must
    ''' stay contiguous from 1.
    ''' </summary>
    Public ReadOnly Property NumeroNotarios As Integer
        Get
            Dim intNumNotarios As Integer = 0
            Dim bContinuar As Boolean = _inisNotarnet.Notarnet.ExisteEntrada("Notarios", "Notario " & intNumNotarios + 1)
            While bContinuar
                intNumNotarios += 1
                bContinuar = _inisNotarnet.Notarnet.ExisteEntrada("Notarios", "Notario " & intNumNotarios + 1)
            End While

            Return intNumNotarios
        End Get
    End Property

    ''' <summary>
    ''' Default property, so notarios(2) reads key Notario 2, with a space. The number is not
    ''' validated: 0 or a number past NumeroNotarios just returns the empty default, and writing to
    ''' it creates the key.
    ''' </summary>
    Default Public Property Nombre(intNumNotario As Integer) As String
        Get
            Return _inisNotarnet.Notarnet.ReadEntry("Notarios", "Notario " & intNumNotario, "")

        End Get
        Set(value As String)
            _inisNotarnet.Notarnet.WriteEntry("Notarios", "Notario " & intNumNotario, value)
        End Set
    End Property

    ''' <summary>
    ''' Sirve tanto para leer como para escribir valores
    ''' </summary>
    ''' <value>string que contiene el nombre corto del notario. El nombre corto se utiliza para determinadas facturas y documentos antiguos en los que no cabía el nombre completo</value>
    ''' <param name="intNumNotario">Número del notario</param>
    Public Property NombreCorto(intNumNotario As Integer) As String
        Get
            ' Unlike the name key, the detail keys have no space: notary 2 uses Notario2corto,
            ' Notario2direccion and so on.
            Return _inisNotarnet.Notarnet.ReadEntry("Notarios", "Notario" & intNumNotario & "corto", "")
        End Get
        Set(value As String)
            _inisNotarnet.Notarnet.WriteEntry("Notarios", "Notario" & intNumNotario & "corto", value)
        End Set
    End Property

    Public Property Direccion(intNumNotario As Integer) As String
        Get
            Return _inisNotarnet.Notarnet.ReadEntry("Notarios", "Notario" & intNumNotario & "direccion", "")
        End Get
        Set(value As String)
            _inisNotarnet.Notarnet.WriteEntry("Notarios", "Notario" & intNumNotario & "direccion", value)
        End Set
    End Property


    Public Property Telefono(intNumNotario As Integer) As String
        Get
            Return _inisNotarnet.Notarnet.ReadEntry("Notarios", "Notario" & intNumNotario & "telefono", "")
        End Get
        Set(value As String)
            _inisNotarnet.Notarnet.WriteEntry("Notarios", "Notario" & intNumNotario & "telefono", value)
        End Set
    End Property

    Public Property Fax(intNumNotario As Integer) As String
        Get
            Return _inisNotarnet.Notarnet.ReadEntry("Notarios", "Notario" & intNumNotario & "fax", "")
        End Get
        Set(value As String)
            _inisNotarnet.Notarnet.WriteEntry("Notarios", "Notario" & intNumNotario & "fax", value)
        End Set
    End Property


    Public Property Sexo(intNumNotario As Integer) As String
        Get
            ' This property uses its own key pattern, sex followed by the number, for example
            ' sex2.
            Return _inisNotarnet.Notarnet.ReadEntry("Notarios", "sex" & intNumNotario, "")
        End Get
        Set(value As String)
            _inisNotarnet.Notarnet.WriteEntry("Notarios", "sex" & intNumNotario, value)
        End Set
    End Property

    ''' <summary>
    ''' Looks for sello plus the number plus .bmp, first in RutaConsejo and then in RutaFax, both
    ''' from Notarnet.ini; notary 1 gives sello1.bmp. The first file that exists wins, and an empty
    ''' string means neither exists.
    ''' </summary>
    Public ReadOnly Property RutaSello(intNumNotario As Integer) As String
        Get
            Dim ipath As IPath = _ntnLibFactory.NewClsPath

            Dim strPathSello As String = ipath.Combinar2(_inisNotarnet.Notarnet.Otros.RutaConsejo, "sello" & intNumNotario & ".bmp")
            If IO.File.Exists(strPathSello) Then
                Return strPathSello
            Else
                strPathSello = ipath.Combinar2(_inisNotarnet.Notarnet.Otros.RutaFax, "sello" & intNumNotario & ".bmp")
                If IO.File.Exists(strPathSello) Then
                    Return strPathSello
                Else
                    Return ""
                End If
            End If
        End Get
    End Property

    Public Property Residencia(intNumNotario As Integer) As String
        Get
            Return _inisNotarnet.Notarnet.ReadEntry("Notarios", "Notario" & intNumNotario & "Residencia", "")
        End Get
        Set(value As String)
            _inisNotarnet.Notarnet.WriteEntry("Notarios", "Notario" & intNumNotario & "Residencia", value)
        End Set
    End Property


End Class
