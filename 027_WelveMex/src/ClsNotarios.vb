Imports IWelveMex

''' <summary>
''' Reads and writes per-notary data held in section "Notarios" of the Notarnet ini file, addressed
''' by a notary number, and locates each notary's seal image on disk.
''' </summary>
<ComClass()> _
Public Class ClsNotarios
    Implements IWelveMex.ClsNotarios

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
    <System.Runtime.InteropServices.ComVisible(False)> _
    Public ReadOnly Property NtnLibFactory As ClsVelraNoFactory
        Get
            Return _parent.NtnLibFactory
        End Get
    End Property
    ''' <summary>
    ''' Counts upward from 1 while key "Notario n" exists and stops at the first gap, so entries 1,
    ''' 2 and 4 give 2. Only the name keys are tested, so the other per-notary keys do not affect
    ''' the count.
    ''' </summary>
    Public ReadOnly Property NumeroNotarios As Integer Implements IWelveMex.ClsNotarios.NumeroNotarios
        Get
            Dim intNumNotarios As Integer = 0
            While InisNotarnet.Notarnet.ExisteEntrada("Notarios", "Notario " & intNumNotarios + 1)
                intNumNotarios += 1
            End While
            Return intNumNotarios
        End Get
    End Property
    ''' <summary>
    ''' The name key has a space, "Notario 2" for notary 2, while the other per-notary keys have
    ''' none, such as "Notario2corto". Changing this key also changes what NumeroNotarios counts.
    ''' </summary>
    Public Property Nombre(intNumNotario As Integer) As String Implements IWelveMex.ClsNotarios.Nombre
        Get
            Return _parent.InisNotarnet.Notarnet.ReadEntry("Notarios", "Notario " & intNumNotario, "")
        End Get
        Set(ByVal value As String)
            _parent.InisNotarnet.Notarnet.WriteEntry("Notarios", "Notario " & intNumNotario, value)
        End Set
    End Property
    ''' <summary>
    ''' The number is not checked against NumeroNotarios, so any value, including 0 or a negative,
    ''' builds a key, and a key that is absent reads as "".
    ''' </summary>
    Public Property NombreCorto(intNumNotario As Integer) As String Implements IWelveMex.ClsNotarios.NombreCorto
        Get
            Return _parent.InisNotarnet.Notarnet.ReadEntry("Notarios", "Notario" & intNumNotario & "corto", "")
        End Get
        Set(ByVal value As String)
            _parent.InisNotarnet.Notarnet.WriteEntry("Notarios", "Notario" & intNumNotario & "corto", value)
        End Set
    End Property
    Public Property Direccion(intNumNotario As Integer) As String Implements IWelveMex.ClsNotarios.Direccion
        Get
            Return _parent.InisNotarnet.Notarnet.ReadEntry("Notarios", "Notario" & intNumNotario & "direccion", "")
        End Get
        Set(ByVal value As String)
            _parent.InisNotarnet.Notarnet.WriteEntry("Notarios", "Notario" & intNumNotario & "direccion", value)
        End Set
    End Property
    Public Property Telefono(intNumNotario As Integer) As String Implements IWelveMex.ClsNotarios.Telefono
        Get
            Return _parent.InisNotarnet.Notarnet.ReadEntry("Notarios", "Notario" & intNumNotario & "telefono", "")
        End Get
        Set(ByVal value As String)
            _parent.InisNotarnet.Notarnet.WriteEntry("Notarios", "Notario" & intNumNotario & "telefono", value)
        End Set
    End Property
    Public Property Fax(intNumNotario As Integer) As String Implements IWelveMex.ClsNotarios.Fax
        Get
            Return _parent.InisNotarnet.Notarnet.ReadEntry("Notarios", "Notario" & intNumNotario & "fax", "")
        End Get
        Set(ByVal value As String)
            _parent.InisNotarnet.Notarnet.WriteEntry("Notarios", "Notario" & intNumNotario & "fax", value)
        End Set
    End Property
    ''' <summary>
    ''' Sex uses its own prefix instead of "Notario", so notary 2 maps to key "sex2".
    ''' </summary>
    Public Property Sexo(intNumNotario As Integer) As String Implements IWelveMex.ClsNotarios.Sexo
        Get
            Return _parent.InisNotarnet.Notarnet.ReadEntry("Notarios", "sex" & intNumNotario, "")
        End Get
        Set(ByVal value As String)
            _parent.InisNotarnet.Notarnet.WriteEntry("Notarios", "sex" & intNumNotario, value)
        End Set
    End Property
    ''' <summary>
    ''' Looks for "sello" plus the number plus ".bmp", first in the Textos folder and then in the
    ''' Fax folder, and returns the first file that exists. Notary 3 checks sello3.bmp in each
    ''' folder in that order.
    ''' </summary>
    Public ReadOnly Property RutaSello(intNumNotario As Integer) As String Implements IWelveMex.ClsNotarios.RutaSello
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

            ' An empty string means no seal file was found in either folder.
            Return ""
        End Get
    End Property
End Class
