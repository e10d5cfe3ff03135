Option Strict On

Imports System.Runtime.InteropServices

''' <summary>
''' Clase de acceso a los archivos de parámetros de Identidad.
'''
''' Base de datos de Identidad.
'''
''' Documentos INI que almacenan info adicional respecto a los documentos:
''' DatosTestimonio.
''' La idea es encapsular al máximo posible los nombres de los documentos y carpetas, así como
''' el formato en que la información está dentro de los archivos usados.
''' </summary>
<ComClass(CarpetasIdentidad.ClassId, CarpetasIdentidad.InterfaceId, CarpetasIdentidad.EventsId)> _
Public Class CarpetasIdentidad

#Region "COM GUIDs"
    ''' <summary>
    ''' These three GUIDs are the COM identity of the class, its interface and its events.
    ''' Registered clients bind to them, so changing any of them breaks existing callers.
    ''' </summary>
    Public Const ClassId As String = "ec28d72a-7a8f-48bc-abd6-81d0b33719d5"
    Public Const InterfaceId As String = "a77df9ec-e171-493b-b225-81b6f558d0b6"
    Public Const EventsId As String = "019d809d-33a2-41fc-9770-8066240e099b"
#End Region

    ''' <summary>
    ''' Every member forwards to this object without a check, so a wrapper built with Nothing throws
    ''' NullReferenceException on first use.
    ''' </summary>
    Private _obj As PelleVan.ClsCarpetasIdentidad

    ''' <summary>
    ''' This constructor takes an argument, so COM clients cannot create the class themselves. They
    ''' receive instances through properties of other objects.
    ''' </summary>
    Public Sub New(ByVal obj As PelleVan.ClsCarpetasIdentidad)
        _obj = obj
    End Sub

    ''' <summary>
    ''' The folder name goes to the library unchanged. What happens with an empty or unknown name is
    ''' decided there.
    ''' </summary>
    Public Property Carpeta(ByVal strNombre As String) As String
        Get
            Return _obj.Carpeta(strNombre)
        End Get
        Set(ByVal value As String)
            _obj.Carpeta(strNombre) = value
        End Set
    End Property
    ReadOnly Property Carpetas_ComoArray() As String()
        Get
            Return _obj.Carpetas_ComoArray
        End Get
    End Property
    ''' <summary>
    ''' Optional arguments stay optional on the COM interface, so callers that omit it get ";" as
    ''' separator.
    ''' </summary>
    ReadOnly Property Carpetas_ComoLista(Optional ByVal strSeparador As String = ";") As String
        Get
            Return _obj.Carpetas_ComoLista(strSeparador)
        End Get
    End Property

    ReadOnly Property DocUni() As CarpetasDocUni
        Get
            Return CastCacheHelper.CastCache(_obj.DocUni)
        End Get
    End Property

    ''' <summary>
    ''' Carpeta donde está instalado Digital Identity. Es decir, la DLL IdentInj.DLL
    ''' </summary>
    Property InstalacionDI() As String
        Get
            Return _obj.InstalacionDI
        End Get
        Set(ByVal Value As String)
            _obj.InstalacionDI = Value
        End Set
    End Property

    ReadOnly Property Log() As String
        Get
            Return _obj.Log
        End Get
    End Property

    ''' <summary>
    ''' Lugar donde se almacenan los archivos INI de DatosTestimonio y demás.-
    ''' </summary>
    Public Property RutaFinal() As String
        Get
            Return _obj.RutaFinal
        End Get
        Set(ByVal Value As String)
            _obj.RutaFinal = Value
        End Set
    End Property

    Property Textos() As String
        Get
            Return _obj.Textos
        End Get
        Set(ByVal Value As String)
            _obj.Textos = Value
        End Set
    End Property

    Property TextosInicioWord() As String
        Get
            Return _obj.TextosInicioWord
        End Get
        Set(ByVal Value As String)
            _obj.TextosInicioWord = Value
        End Set
    End Property

    ''' <summary>
    ''' Verifica si las carpetas existen. Caso de NO existir te permite crearlas.
    ''' </summary>
    ''' <returns>True: es que existen todas. False: Que NO existe alguna. Pero al NO existir te da opción
    ''' a crearla</returns>
    Public Function VerificarCarpetas() As Boolean
        Return _obj.VerificarCarpetas()
    End Function

    ''' <summary>
    ''' Esta verificación es interesante para ejecutarse desde procesos NO interactivos. O sea
    ''' ajenos a la interface de usuario (User Interface).
    ''' </summary>
    ''' <param name="resultError">Contiene la secuencia de carpetas inexistentes, Y QUE DEBEN existir;
    ''' de lo contrario no se podrán alcanzar objetivos. Si no existe el archivo resultError será
    ''' la cadena vacía ""</param>
    ''' <param name="resultAviso">Contiene la secuencia de carpetas NO configuradas. Aún. Ya que luego ya
    ''' serán utilizadas, u omitidas, a necesidad de la función que las usa. Si no existe el
    ''' archivo resultAviso será la cadena vacía ""</param>
    ''' <param name="resultIgnorar">Si debe ignorarse las carpetas no configuradas se devuelve en
    ''' esta variable.</param>
    Public Function VerificarCarpetasNoIU(ByRef resultError() As String, ByRef resultAviso() As String, ByRef resultIgnorar() As String) As Boolean

        ' The ByRef arrays are needed so whatever the library assigns reaches the COM caller. With
        ' ByVal, the caller's variables would stay as they were.
        Return _obj.VerificarCarpetasNoIU(resultError, resultAviso, resultIgnorar)

    End Function


    ''' <summary>
    ''' Aquí está en qué carpeta Windows de Microsoft está el directorio de archivos temporales
    ''' </summary>
    ''' <returns>Devuelve una cadena de texto(de la ruta completa). Puede ser una cadena vacía en
    ''' caso de no ser conocida la carpeta</returns>
    ReadOnly Property Windows() As String
        Get
            Return _obj.Windows
        End Get
    End Property
End Class
