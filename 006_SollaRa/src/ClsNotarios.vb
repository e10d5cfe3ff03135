Imports ISollaRa

''' <summary>
''' Fixed COM class, interface and event GUIDs; registered COM clients depend on them.
''' </summary>
<ComClass("D39824B3-ACD1-4319-A4F6-0669BDE38E1A", "690129A3-91D3-44ED-A58D-7935F738FA76", "87A17EFD-7A21-4A2C-8D59-8F42AA1DF514")> _
Public Class ClsNotarios
    Implements ISollaRa.ClsNotarios

    Private _parent As ClsEnlaceLorvivex = Nothing
    ''' <summary>
    ''' Only keeps the parent; notary data is addressed by a 1-based number and read from the
    ''' "Notarios" section on each access.
    ''' </summary>
    Friend Sub New(ByVal parent As ClsEnlaceLorvivex)
        _parent = parent
    End Sub
    <System.Runtime.InteropServices.ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet As ClsInisNotarnet
        Get
            Return _parent.InisLorvivex
        End Get
    End Property
    <System.Runtime.InteropServices.ComVisible(False)> _
    Public ReadOnly Property NtnLibFactory As ClsVelraNoFactory
        Get
            Return _parent.NtnLibFactory
        End Get
    End Property
    ''' <summary>
    ''' Counts consecutive entries "Notario 1", "Notario 2" and so on, stopping at the first missing
    ''' one: with entries 1, 2 and 4 present it returns 2, and with no "Notario 1" it returns 0.
    ''' </summary>
    Public ReadOnly Property NumeroNotarios As Integer Implements ISollaRa.ClsNotarios.NumeroNotarios
        Get
            Dim intNumNotarios As Integer = 0
            While InisNotarnet.Notarnet.ExisteEntrada("Notarios", "Notario " & intNumNotarios + 1)
                intNumNotarios += 1
            End While
            Return intNumNotarios
        End Get
    End Property
    ''' <summary>
    ''' The full-name key has a space ("Notario 3"), and it is the key NumeroNotarios probes; the
    ''' other per-notary keys below have no space, e.g. "Notario3corto" or "Notario3fax".
    ''' </summary>
    Public Property Nombre(intNumNotario As Integer) As String Implements ISollaRa.ClsNotarios.Nombre
        Get
            Return _parent.InisLorvivex.Notarnet.ReadEntry("Notarios", "Notario " & intNumNotario, "")
        End Get
        Set(ByVal value As String)
            _parent.InisLorvivex.Notarnet.WriteEntry("Notarios", "Notario " & intNumNotario, value)
        End Set
    End Property
    Public Property NombreCorto(intNumNotario As Integer) As String Implements ISollaRa.ClsNotarios.NombreCorto
        Get
            Return _parent.InisLorvivex.Notarnet.ReadEntry("Notarios", "Notario" & intNumNotario & "corto", "")
        End Get
        Set(ByVal value As String)
            _parent.InisLorvivex.Notarnet.WriteEntry("Notarios", "Notario" & intNumNotario & "corto", value)
        End Set
    End Property
    Public Property Direccion(intNumNotario As Integer) As String Implements ISollaRa.ClsNotarios.Direccion
        Get
            Return _parent.InisLorvivex.Notarnet.ReadEntry("Notarios", "Notario" & intNumNotario & "direccion", "")
        End Get
        Set(ByVal value As String)
            _parent.InisLorvivex.Notarnet.WriteEntry("Notarios", "Notario" & intNumNotario & "direccion", value)
        End Set
    End Property
    Public Property Telefono(intNumNotario As Integer) As String Implements ISollaRa.ClsNotarios.Telefono
        Get
            Return _parent.InisLorvivex.Notarnet.ReadEntry("Notarios", "Notario" & intNumNotario & "telefono", "")
        End Get
        Set(ByVal value As String)
            _parent.InisLorvivex.Notarnet.WriteEntry("Notarios", "Notario" & intNumNotario & "telefono", value)
        End Set
    End Property
    Public Property Fax(intNumNotario As Integer) As String Implements ISollaRa.ClsNotarios.Fax
        Get
            Return _parent.InisLorvivex.Notarnet.ReadEntry("Notarios", "Notario" & intNumNotario & "fax", "")
        End Get
        Set(ByVal value As String)
            _parent.InisLorvivex.Notarnet.WriteEntry("Notarios", "Notario" & intNumNotario & "fax", value)
        End Set
    End Property
    ''' <summary>
    ''' Sex uses its own prefix, "sex" followed by the number, e.g. "sex2" for the second notary.
    ''' </summary>
    Public Property Sexo(intNumNotario As Integer) As String Implements ISollaRa.ClsNotarios.Sexo
        Get
            Return _parent.InisLorvivex.Notarnet.ReadEntry("Notarios", "sex" & intNumNotario, "")
        End Get
        Set(ByVal value As String)
            _parent.InisLorvivex.Notarnet.WriteEntry("Notarios", "sex" & intNumNotario, value)
        End Set
    End Property
    ''' <summary>
    ''' Looks for "sello&lt;n&gt;.bmp" first in the Textos folder, then in the Fax folder, returning
    ''' the first that exists; if neither exists it returns an empty string, so callers must test
    ''' for that before loading an image.
    ''' </summary>
    Public ReadOnly Property RutaSello(intNumNotario As Integer) As String Implements ISollaRa.ClsNotarios.RutaSello
        Get
            Dim pathLib As IBelneTro.ClsPath = NtnLibFactory.NewClsPath()

            Dim pathSello = pathLib.Combinar2(_parent.Carpetas.Textos, "sello" & intNumNotario & ".bmp")
            If IO.File.Exists(pathSello) = True Then
                Return pathSello
            End If

            pathSello = pathLib.Combinar2(_parent.Carpetas.Fax, "sello" & intNumNotario & ".bmp")
            If IO.File.Exists(pathSello) = True Then
                Return pathSello
            End If

            Return ""
        End Get
    End Property
End Class
