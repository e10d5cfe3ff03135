' Exposes the joined-documents folders, each stored in the DocUni settings file under a fixed
' section and key, and read back as "" when the key is missing. With Option Compare Text, every
' string comparison here ignores case. Identidad is built differently. It first asks the
' LorvivexEscanDI.ClsOpciones component for its image folder and copies that folder into the
' setting. If that gives nothing, it takes the stored path when that folder exists. Failing that,
' it uses an Identidad subfolder of the root when one exists and saves it. Identidad_SoloLectura
' checks whether that same component is present, and the Identidad setter uses it to refuse
' changes.
Option Compare Text
Imports System
Imports System.IO
Imports System.Runtime.InteropServices

Imports ISollaRa

<ComClass("CA01BED5-B735-4E1E-81E6-590CCF4124E2", "C293A26C-25D7-444D-9DA4-8DCAA4DEEAC1", "F804D91B-3630-4527-A567-C1826F287D44")> _
Public Class ClsCarpetasDocUni
    Implements ISollaRa.ClsCarpetasDocUni

    Friend Sub New(ByVal parent As ClsEnlaceLorvivex)
        Me._Parent = parent
    End Sub

    <ComVisible(False)> _
    Friend ReadOnly Property InisLorvivex() As SollaRa.ClsInisNotarnet
        Get
            InisLorvivex = Me._Parent.InisLorvivex
        End Get
    End Property
    Private _Parent As SollaRa.ClsEnlaceLorvivex = Nothing

    Public Property Raiz() As String Implements ISollaRa.ClsCarpetasDocUni.Raiz
        Get
            ' The root key sits in its own section, Raiz. The properties below use Otros, except
            ' DocumentosAdjuntos. None of them check the disk.
            Return InisLorvivex.DocUni.ReadEntry("Raiz", "RutaRaizDocUnidos", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.DocUni.WriteEntry("Raiz", "RutaRaizDocUnidos", Value)
        End Set
    End Property

    Public Property DocumentosUnidos() As String Implements ISollaRa.ClsCarpetasDocUni.DocumentosUnidos
        Get
            Return InisLorvivex.DocUni.ReadEntry("Otros", "RutaDocUnidos", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.DocUni.WriteEntry("Otros", "RutaDocUnidos", Value)
        End Set
    End Property

    Public Property Testimonios() As String Implements ISollaRa.ClsCarpetasDocUni.Testimonios
        Get
            Return InisLorvivex.DocUni.ReadEntry("Otros", "RutaTestimonios", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.DocUni.WriteEntry("Otros", "RutaTestimonios", Value)
        End Set
    End Property

    Public Property Polizas() As String Implements ISollaRa.ClsCarpetasDocUni.Polizas
        Get
            Return InisLorvivex.DocUni.ReadEntry("Otros", "RutaPolizas", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.DocUni.WriteEntry("Otros", "RutaPolizas", Value)
        End Set
    End Property

    Public Property ProtDigital() As String Implements ISollaRa.ClsCarpetasDocUni.ProtDigital
        Get
            Return InisLorvivex.DocUni.ReadEntry("Otros", "RutaProtocolos", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.DocUni.WriteEntry("Otros", "RutaProtocolos", Value)
        End Set
    End Property
    Public Property ProtocolosDesde() As String Implements ISollaRa.ClsCarpetasDocUni.ProtocolosDesde
        Get
            ' The key is RutaProtocolosDesdeCD, which does not match the property name; the key
            ' name is what is stored on disk.
            Return InisLorvivex.DocUni.ReadEntry("Otros", "RutaProtocolosDesdeCD", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.DocUni.WriteEntry("Otros", "RutaProtocolosDesdeCD", Value)
        End Set
    End Property

    Public Property DocumentosAdjuntos() As String Implements ISollaRa.ClsCarpetasDocUni.DocumentosAdjuntos
        Get
            ' Section Documentosadjuntos has its own casing. Lookups in ReadEntry may depend on
            ' that casing, so keep it as written.
            Return InisLorvivex.DocUni.ReadEntry("Documentosadjuntos", "RutaDocAdjuntos", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.DocUni.WriteEntry("Documentosadjuntos", "RutaDocAdjuntos", Value)
        End Set
    End Property

    Public Property Identidad() As String Implements ISollaRa.ClsCarpetasDocUni.Identidad
        Get
            Dim strCarpetaEscan As String = ""
            ' GetTypeFromProgID returns Nothing when the ProgID is not registered, so a missing
            ' component skips the call entirely.
            Dim tipoOpciones As System.Type = System.Type.GetTypeFromProgID("LorvivexEscanDI.ClsOpciones")
            If Not (tipoOpciones Is Nothing) Then
                Try
                    ' Late-bound call on an Object. Any COM or binding error is treated as "no
                    ' folder reported".
                    strCarpetaEscan = CStr(Activator.CreateInstance(tipoOpciones).GetCarpetaImagenesNtn)
                Catch ex As Exception
                    strCarpetaEscan = ""
                End Try
            End If
            Dim strRuta As String = InisLorvivex.DocUni.ReadEntry("Otros", "RutaIdentidad", "")
            If strCarpetaEscan <> "" Then
                ' With Option Compare Text, a path that differs only in case does not trigger a
                ' rewrite.
                If strRuta <> strCarpetaEscan Then
                    InisLorvivex.DocUni.WriteEntry("Otros", "RutaIdentidad", strCarpetaEscan)
                End If
                Identidad = strCarpetaEscan
            ElseIf Directory.Exists(strRuta) Then
                Identidad = strRuta
            ElseIf Not Directory.Exists(Me._Parent.Carpetas.DocUni.Raiz) Then
                Identidad = "" 'Si no existe la carpeta raíz de los docs unidos en el servidor no hay ruta válida
            Else
                ' For example, a Raiz of D:\DocUni gives D:\DocUni\Identidad.
                Dim strRutaIdentidad As String = Path.Combine(Me._Parent.Carpetas.DocUni.Raiz, "Identidad")
                If Not Directory.Exists(strRutaIdentidad) Then
                    Identidad = "" 'Si no existe la carpeta de identidad
                Else
                    ' Saving the found folder means later reads take the stored-path branch.
                    ' Reading this property can therefore write to the settings file.
                    InisLorvivex.DocUni.WriteEntry("Otros", "RutaIdentidad", strRutaIdentidad)
                    Identidad = strRutaIdentidad
                End If
            End If
        End Get
        Set(ByVal Value As String)
            ' Each check creates a new component instance, so a set costs one COM activation
            ' before the write.
            If Me.Identidad_SoloLectura Then
                Throw New Exception("No se permite modificar el directorio de imágenes del módulo identidad desde la librería de configuración cuando el módulo se encuentra instalado")
            End If
            InisLorvivex.DocUni.WriteEntry("Otros", "RutaIdentidad", Value)
        End Set
    End Property

    ''' <summary>
    ''' True exactly when the LorvivexEscanDI.ClsOpciones type is registered and an instance can be
    ''' created. The instance is not used, and each read creates a new one.
    ''' </summary>
    Public ReadOnly Property Identidad_SoloLectura() As Boolean Implements ISollaRa.ClsCarpetasDocUni.Identidad_SoloLectura
        Get
            Identidad_SoloLectura = False
            Dim tipoOpciones As System.Type = System.Type.GetTypeFromProgID("LorvivexEscanDI.ClsOpciones")
            If tipoOpciones Is Nothing Then
                Identidad_SoloLectura = False
            Else
                Try
                    Dim objOpciones As Object = Activator.CreateInstance(tipoOpciones)
                    Identidad_SoloLectura = True
                Catch ex As Exception
                    Identidad_SoloLectura = False
                End Try
            End If
        End Get
    End Property
End Class
