Option Strict On

Imports System.Runtime.InteropServices

''' <summary>
''' proviene para tener un acceso unificado a DT.INI y DS_IDENTI.Mdb
''' </summary>
<ComClass(CarpetasPolizas.ClassId, CarpetasPolizas.InterfaceId, CarpetasPolizas.EventsId)> _
Public Class CarpetasPolizas

#Region "COM GUIDs"
    ''' <summary>
    ''' The class is CarpetasPolizas even though the file has another name. COM clients bind by
    ''' these GUIDs, not by file name.
    ''' </summary>
    Public Const ClassId As String = "c98c06ce-cf1d-4d97-b7de-feba26b50e72"
    Public Const InterfaceId As String = "a2d68ef2-2ceb-4ae9-bdf5-34e5bb8fabbf"
    Public Const EventsId As String = "79c76d7e-cd41-496b-aad3-bca9275bec6c"
#End Region

    ''' <summary>
    ''' Every member forwards to this object without a check, so passing Nothing to the constructor
    ''' makes each later call throw NullReferenceException.
    ''' </summary>
    Private _obj As PelleVan.ClsCarpetasPolizas

    ''' <summary>
    ''' Without a parameterless constructor COM cannot create this class. Clients get it through
    ''' another object's property.
    ''' </summary>
    Sub New(ByVal obj As PelleVan.ClsCarpetasPolizas)
        Me._obj = obj
    End Sub

    ''' <summary>
    ''' Lugar donde se encuentran los archivos DS_TODOS ... pero todo el rato Identidad
    ''' tiene que lanzarse sin necesidad de los archivos de ayuda, me parece, ¿no? Bueno,
    ''' ya sé qué pasa, que el de IDENTI HAY QUE PONERLO :)
    ''' Y NO ESTÁ EN RAIZ, SINO EN EBROK\AYUDA\IDENTI\DS_Todos 129 x 189.bas :)
    ''' Así el nombre será DS_Todos 129 x 189.bas porque es más fácil.
    ''' </summary>
    Property AyudaIdentidad() As String
        Get
            Return _obj.AyudaIdentidad
        End Get
        Set(ByVal Value As String)
            _obj.AyudaIdentidad = Value
        End Set
    End Property


    ''' <summary>
    ''' The index makes this a parameterized property on the COM interface. The name is passed
    ''' through untouched, so lookup rules for it are the library's.
    ''' </summary>
    Property Carpeta(ByVal strNombre As String) As String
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
    ''' Carpeta donde está instalado el escáner para pólizas. Es la que será cambiada al actualizar.
    ''' Se refiere a la DLL DIgesProjectIncAx.dll
    ''' Se coge del registry. (HK_LocalHost)
    ''' </summary>
    Property InstalacionEscan() As String
        Get
            Return _obj.InstalacionEscan
        End Get
        Set(ByVal Value As String)
            ' Settable from COM as well as readable. The value is stored through the library
            ' without checking that the folder exists.
            _obj.InstalacionEscan = Value
        End Set
    End Property

    ReadOnly Property Log() As String
        Get
            Return _obj.Log
        End Get
    End Property

    Property RutaAyudaEscan() As String
        Get
            Return _obj.RutaAyudaEscan
        End Get
        Set(ByVal Value As String)
            _obj.RutaAyudaEscan = Value
        End Set
    End Property

    Property RutaConfiguradorEscan() As String
        Get
            Return _obj.RutaConfiguradorEscan
        End Get
        Set(ByVal Value As String)
            _obj.RutaConfiguradorEscan = Value
        End Set
    End Property

    ''' <summary>
    ''' Lugar donde se almacenan los archivos INI de DT.INI.-
    ''' </summary>
    Public Property RutaFinal() As String
        Get
            Return _obj.RutaFinal
        End Get
        Set(ByVal Value As String)
            ' Same pass-through as the other paths: no trailing separator or existence check is
            ' added here.
            _obj.RutaFinal = Value
        End Set
    End Property


    ''' <summary>
    ''' Sirve para guardar las pólizas modelo. En principio la apriori es RutaEBrok\Modelos\Escaneo\ aunque es
    ''' una decisión de forma.
    ''' </summary>
    Property RutaPolizasModelos() As String
        Get
            Return _obj.RutaPolizasModelos
        End Get
        Set(ByVal Value As String)
            _obj.RutaPolizasModelos = Value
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
        ' Only the library's Boolean comes back. Any offer to create missing folders happens
        ' inside the library, not in this wrapper.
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
    Public Function VerificarCarpetasNoIU(ByRef resultError() As String, ByRef resultAviso() As String, _
                                          ByRef resultIgnorar() As String) As Boolean

        ' ByRef has to stay on all three arrays so the library's results reach the COM caller.
        ' Dropping it would leave the caller's arrays unchanged.
        Return _obj.VerificarCarpetasNoIU(resultError, resultAviso, resultIgnorar)

    End Function

    ''' <summary>
    ''' Aquí está en qué carpeta Windows de Microsoft está el directorio de archivos temporales
    ''' </summary>
    ''' <returns>Devuelve una cadena de texto(de la ruta completa). Puede ser una cadena vacía en
    ''' caso de no ser conocida la carpeta</returns>
    ReadOnly Property Windows() As String
        Get
            ' Read-only: COM callers cannot change it through this class.
            Return _obj.Windows
        End Get
    End Property


End Class
