Option Compare Text

Imports PrileMex.ClsEnlaceNotarnet
Imports IPrileMex
Imports System

''' <summary>
''' Carpteas del Indice Unico
''' </summary>
<Microsoft.VisualBasic.ComClass("8951E60A-2301-46A4-8AF7-5B4422FE04A0", "EA9F6E5A-9C41-4FB8-8D35-C419C065B4D0", _
   "ED09D03F-A8E2-488B-9212-D36806AC38DB")> _
Public Class ClsCarpetasIndiceUnico
  Implements ICarpetasIndiceUnico


  Private _Parent As ClsEnlaceNotarnet = Nothing
  ''' <summary>
  ''' Friend, so COM clients reach this object only through its parent.
  ''' </summary>
  Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
    _Parent = parent
  End Sub

  <System.Runtime.InteropServices.ComVisible(False)> _
  Friend ReadOnly Property InisLorvivex() As ClsInisNotarnet
    Get
      Return _Parent.InisNotarnet
    End Get
  End Property

  ''' <summary>
  ''' Carpeta raiz del Indice Unico
  ''' </summary>
  ReadOnly Property Raiz() As String Implements ICarpetasIndiceUnico.Raiz
    Get
      ' Recomputed on every call, so a change to Carpetas.Datos shows at once. "D:\Datos" gives
      ' "D:\Datos\IndiceUnico", and every path below except PlantillasPDFSigno and Instalacion
      ' hangs from it.
      Return IO.Path.Combine( _
        _Parent.Carpetas.Datos, "IndiceUnico")
    End Get
  End Property

  ''' <summary>
  ''' Lookup order: CarpetaPuesto in the NiuServidor INI, then the Path of the NIU COM component,
  ''' then the Gestion folder. The setter writes only the INI entry, so writing "" brings back the
  ''' other two sources.
  ''' </summary>
  Property Puesto() As String Implements ICarpetasIndiceUnico.Puesto
    Get
      Dim strPuesto As String = ""

      'comprobamos en el INI de la Notaria
      strPuesto = InisLorvivex.NiuServidor.ReadEntry("Parametros", _
       "CarpetaPuesto", "")
      If strPuesto = "" Then
        ' Any failure to create the component or to read its Path is swallowed, so the next
        ' fallback still runs.
        Try
          'Leemos la carpeta puesto de la Gestion Local
          'intentando cargar el componente NIU
          strPuesto = CStr(CreateObject( _
             "NIU_Lorvivex.NIULorvivex").Path)
        Catch ex As Exception
        End Try
      End If

      ' A Nothing from CStr compares equal to "" in VB, so that case also falls through to
      ' Gestion.
      If strPuesto = "" Then
        strPuesto = _Parent.Carpetas.Gestion
      End If

      Return strPuesto
    End Get
    Set(ByVal Value As String)
      InisLorvivex.NiuServidor.WriteEntry( _
       "Parametros", "CarpetaPuesto", Value)
    End Set
  End Property

  ReadOnly Property Individualizado2006() As String _
    Implements ICarpetasIndiceUnico.Individualizado2006
    Get
      Return System.IO.Path.Combine( _
          Raiz, "Individualizado por Protocolo")
    End Get
  End Property

  ''' <summary>
  ''' Ruta del Esquema EnvioPolizas
  ''' </summary>
  ReadOnly Property Esquema2007Envio() As String _
    Implements ICarpetasIndiceUnico.Esquema2007Envio
    Get
      Return System.IO.Path.Combine( _
          Raiz, "Esquema2007Envio")
    End Get
  End Property

  ''' <summary>
  ''' Carpeta destino para los ficheros generados
  ''' por el servicio web.
  ''' </summary>
  ReadOnly Property Esquema2007Recepcion() As String _
  Implements ICarpetasIndiceUnico.Esquema2007Recepcion
    Get
      Return System.IO.Path.Combine( _
          Raiz, "Esquema2007Recepcion")
    End Get
  End Property


  ''' <summary>
  ''' Carpeta raiz de donde cuelgan las demas carpetas
  ''' del NIU
  ''' </summary>
  ReadOnly Property NIU() As String Implements ICarpetasIndiceUnico.NIU
    Get
      Return System.IO.Path.Combine( _
        Raiz, "NIU")
    End Get
  End Property

  ''' <summary>
  ''' Ruta del Esquema envio generado para el NIU
  ''' </summary>
  ReadOnly Property NiuEsquema() As String Implements ICarpetasIndiceUnico.NiuEsquema
    Get
      ' The embedded backslash makes this the NIU folder plus "EsquemaNIU", one level below NIU.
      Return System.IO.Path.Combine( _
        Raiz, "NIU\EsquemaNIU")
    End Get
  End Property

  ''' <summary>
  ''' Carpeta de salida de ficheros para el envio y
  ''' peticion al servicio web del NIU publico
  ''' </summary>
  ReadOnly Property NiuOutPut() As String Implements ICarpetasIndiceUnico.NiuOutPut
    Get
      Return System.IO.Path.Combine( _
        Raiz, "NIU\XMLs")
    End Get
  End Property


  ''' <summary>
  ''' Carpeta con donde se localizan las plantillas del PDF
  ''' con datos
  ''' </summary>
  ReadOnly Property PlantillasPDFSigno() As String _
  Implements ICarpetasIndiceUnico.PlantillasPDFSigno
    Get
      ' Hangs from Datos directly, not from Raiz.
      Return System.IO.Path.Combine( _
       _Parent.Carpetas.Datos, "PlantillasPDF_SIGNO")
    End Get
  End Property

  ''' <summary>
  ''' Carpeta actual para la instalacion de toda la parte
  ''' del servidor del IndiceUnico
  ''' </summary>
  ReadOnly Property Instalacion() As String _
   Implements ICarpetasIndiceUnico.Instalacion
    Get
      ' The trailing backslash is kept, so unlike the other paths this one ends with a separator.
      ' "S:\Srv" gives "S:\Srv\Instalar\Lorvivex\Gestion\NIU\".
      Return IO.Path.Combine( _
        _Parent.Carpetas.RaizServidor, _
        "Instalar\Lorvivex\Gestion\NIU\")
    End Get
  End Property
End Class
