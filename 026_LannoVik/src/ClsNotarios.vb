Imports Microsoft.VisualBasic.ApplicationServices
Imports System.IO
Imports LorvaRa
Imports System.Runtime.InteropServices
''' <summary>
''' Permite acceder a los datos de los notarios que deben ser sellados cuyos datos se almacenan
''' en el archivo Notarnet.ini
''' </summary>
<ComClass(ClsNotarios.ClassId, ClsNotarios.InterfaceId, ClsNotarios.EventsId)> _
Public Class ClsNotarios
    Public Const ClassId As String = "FF501B72-1DCD-45BA-A03F-145864F90929"
    Public Const InterfaceId As String = "A6342B7A-2070-481A-ADBE-85F7A15E3CE5"
    Public Const EventsId As String = "787CEC29-8B0A-48C6-B3C8-D5A8E51294D5"

    Private _parent As EnlaceNotarnet = Nothing

    Friend Sub New(ByVal parent As EnlaceNotarnet)
        _Parent = parent
    End Sub
    ''' <summary>
    ''' Permite acceder a la clase que gestiona el archivo notarnet.ini
    ''' </summary>
    <ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return Me._Parent.InisNotarnet
        End Get
    End Property
    ''' <summary>
    ''' Obtiene el número de notarios que deben ser sellados
    ''' </summary>
    Public ReadOnly Property NumeroNotarios As Integer
        Get
            Dim intContador As Integer = 0
            Dim intNumNotario As Integer = 0
            Do
                intContador = intNumNotario + 1
                If Me.InisNotarnet.Notarnet.ExisteEntrada("Notarios", "Notario " & intContador) = True Then
                    intNumNotario = intContador
                Else
                    Exit Do
                End If
                intContador = intContador + 1
            Loop
            Return intNumNotario
        End Get
    End Property
    
    ''' <summary>
    '''  Obtiene el nombre del notario en el sistema
    ''' </summary>
    ''' <param name="intNumNotario">Índice del notario que se está solicitando</param>
    ''' <value>Nombre del notario</value>
    ''' <returns>Nombre del notario</returns>
    Property Nombre(ByVal intNumNotario As Integer) As String
        Get
            Return Me._Parent.InisNotarnet.Notarnet.ReadEntry("Notarios", "Notario " & intNumNotario, "")
        End Get
        Set(ByVal value As String)
            Me._Parent.InisNotarnet.Notarnet.WriteEntry("Notarios", "Notario " & intNumNotario, value)
        End Set
    End Property
   
    ''' <summary>
    ''' Obtiene el nombre corto del notario en el sistema
    ''' </summary>
    ''' <param name="intNumNotario">Índice del notario que se está solicitando</param>
    ''' <value>Nombre corto del notario</value>
    ''' <returns>Nombre corto del notario</returns>
    Public Property NombreCorto(ByVal intNumNotario As Integer) As String
        Get
            Return Me._Parent.InisNotarnet.Notarnet.ReadEntry("Notarios", "Notario" & intNumNotario & "corto", "")
        End Get
        Set(ByVal value As String)
            Me._Parent.InisNotarnet.Notarnet.WriteEntry("Notarios", "Notario" & intNumNotario & "corto", value)
        End Set
    End Property

    ''' <summary>
    ''' Obtiene la dirección del notario
    ''' </summary>
    ''' <param name="intNumNotario">Índice del notario que se está solicitando</param>
    ''' <returns>La dirección del notario</returns>
    Public Property Direccion(ByVal intNumNotario As Integer) As String
        Get
            Return Me._Parent.InisNotarnet.Notarnet.ReadEntry("Notarios", "Notario" & intNumNotario & "direccion", "")
        End Get
        Set(ByVal value As String)
            Me._Parent.InisNotarnet.Notarnet.WriteEntry("Notarios", "Notario" & intNumNotario & "direccion", value)
        End Set
    End Property
    
    ''' <summary>
    ''' Obtiene el teléfono del notario
    ''' </summary>
    ''' <param name="intNumNotario">Índice del notario que se está solicitando</param>
    ''' <value>El teléfono del notario</value>
    ''' <returns>El teléfono del notario</returns>
    Public Property Telefono(ByVal intNumNotario As Integer) As String
        Get
            Return Me._Parent.InisNotarnet.Notarnet.ReadEntry("Notarios", "Notario" & intNumNotario & "telefono", "")
        End Get
        Set(ByVal value As String)
            Me._Parent.InisNotarnet.Notarnet.WriteEntry("Notarios", "Notario" & intNumNotario & "telefono", value)
        End Set
    End Property
    
    ''' <summary>
    ''' Obtiene el fax del notario
    ''' </summary>
    ''' <param name="intNumNotario">Índice del notario que se está solicitando</param>
    ''' <value>El fax del Notario</value>
    ''' <returns>El fax del Notario</returns>
    Public Property Fax(ByVal intNumNotario As Integer) As String
        Get
            Return Me._Parent.InisNotarnet.Notarnet.ReadEntry("Notarios", "Notario" & intNumNotario & "fax", "")
        End Get
        Set(ByVal value As String)
            Me._Parent.InisNotarnet.Notarnet.WriteEntry("Notarios", "Notario" & intNumNotario & "fax", value)
        End Set
    End Property
   
    ''' <summary>
    ''' Obtiene el sexo del notario, M o F
    ''' </summary>
    ''' <param name="intNumNotario">Índice del notario que se está solicitando</param>
    ''' <value>El sexo del Notario</value>
    Public Property Sexo(ByVal intNumNotario As Integer) As String
        Get
            Return Me._Parent.InisNotarnet.Notarnet.ReadEntry("Notarios", "sex" & intNumNotario, "")
        End Get
        Set(ByVal value As String)
            Me._Parent.InisNotarnet.Notarnet.WriteEntry("Notarios", "sex" & intNumNotario, value)
        End Set
    End Property
    
    ''' <summary>
    ''' Devuelve la ruta donde está almacenado el sello de notario
    ''' </summary>
    ''' <param name="intNumNotario">Índice del notario que se está solicitando</param>
    ''' <returns>La ruta del sello de notario</returns>
    Public ReadOnly Property RutaSello(ByVal intNumNotario As Integer) As String
        Get
            Dim strRutaRelativa As String = ClsPath.Combinar2(Me._Parent.Carpetas.Textos, "sello" & intNumNotario & ".bmp")
            If File.Exists(strRutaRelativa) = True Then
                Return strRutaRelativa
            End If
            strRutaRelativa = ClsPath.Combinar2(Me._Parent.Carpetas.Fax, "sello" & intNumNotario & ".bmp")
            If File.Exists(strRutaRelativa) = True Then
                Return strRutaRelativa
            End If
            Return ""
        End Get
    End Property
    
End Class
