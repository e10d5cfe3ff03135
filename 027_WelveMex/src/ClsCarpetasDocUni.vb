Option Compare Text
Option Explicit On

Imports System.IO

''' <summary>
''' Option Compare Text makes the string = and &lt;&gt; tests in this file case-insensitive. Option
''' Strict is off, which lets the late-bound GetCarpetaImagenesNtn call compile.
''' </summary>
<ComClass(ClsCarpetasDocUni.ClassId, ClsCarpetasDocUni.InterfaceId, ClsCarpetasDocUni.EventsId)> _
Public Class ClsCarpetasDocUni
    Implements IWelveMex.ClsCarpetasDocUni

#Region "Compatibilidad VB6"
    Public Const ClassId As String = "F20B8613-F6F2-4EAF-AF88-9ACD8B5FDB00"
    Public Const EventsId As String = "3A718DDD-9B6A-44A5-8CA0-CC78C4A5CF66"
    Public Const InterfaceId As String = "48F873F0-A62D-4A97-9D58-49A63AEFAC18"
#End Region

#Region "Declaraciones"
    '
    ' Publicador del que heredamos
    '
    Private _Parent As ClsEnlaceNotarnet

#End Region

#Region "Procedimientos internos"

    ''' <summary>Inicializador de la clase. Inicializa la referencia al objeto ClsEnlaceLorvivex publicador</summary>
    ''' <param name="parent">Publicador de la clase</param>
    ''' <remarks></remarks>
    Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
        ' Set the publisher reference
        _Parent = parent
    End Sub

    ''' <summary>Hace que el acceso a la libreria de INIS sea mas corto en el código</summary>
    ''' <remarks></remarks>
    <System.Runtime.InteropServices.ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _Parent.InisNotarnet
        End Get
    End Property
#End Region


    ''' <summary>
    ''' Raiz is the only value kept under section "Raiz". The other folders use "Otros", or
    ''' "Documentosadjuntos" for DocumentosAdjuntos.
    ''' </summary>
    Public Property Raiz() As String Implements IWelveMex.ClsCarpetasDocUni.Raiz
        '
        ' Ruta raíz de los Documentos Unidos
        '   - Lorvivex\Inis\DocUni.inf
        '   - Toma la ruta "RutaRaizDocUnidos" de la sección "Raiz"
        '
        Get
            Return InisNotarnet.DocUni.ReadEntry("Raiz", "RutaRaizDocUnidos", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.DocUni.WriteEntry("Raiz", "RutaRaizDocUnidos", value)
        End Set
    End Property

    ''' <summary>
    ''' Ruta a escanear por OPC y recoger por el ActiveX
    ''' </summary>
    ''' <value>La carpeta</value>
    ''' <returns>La carpeta</returns>
    ''' <remarks>Llamar por su nombre de VB6 para compatibilidad</remarks>
    Public Property DocumentosUnidos() As String Implements IWelveMex.ClsCarpetasDocUni.DocumentosUnidos
        '
        ' Leer / grabar de DocUni.inf, igual que el resto de direcotorios que manejan los documentos unidos
        '   - Lorvivex\Inis\DocUni.inf
        '
        Get
            Return InisNotarnet.DocUni.ReadEntry("Otros", "RutaDocUnidos", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.DocUni.WriteEntry("Otros", "RutaDocUnidos", value)
        End Set
    End Property

    Public Property Testimonios() As String Implements IWelveMex.ClsCarpetasDocUni.Testimonios
        '
        ' Leer / grabar de DocUni.inf, igual que el resto de direcotorios que manejan los documentos unidos
        '   - Lorvivex\Inis\DocUni.inf
        '
        Get
            Return InisNotarnet.DocUni.ReadEntry("Otros", "RutaTestimonios", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.DocUni.WriteEntry("Otros", "RutaTestimonios", value)
        End Set
    End Property

    Public Property Polizas() As String Implements IWelveMex.ClsCarpetasDocUni.Polizas
        '
        ' Leer / grabar de DocUni.inf, igual que el resto de direcotorios que manejan los documentos unidos
        '   - Lorvivex\Inis\DocUni.inf
        '
        Get
            Return InisNotarnet.DocUni.ReadEntry("Otros", "RutaPolizas", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.DocUni.WriteEntry("Otros", "RutaPolizas", value)
        End Set
    End Property

    Public Property ProtDigital() As String Implements IWelveMex.ClsCarpetasDocUni.ProtDigital
        '
        ' Leer / grabar de DocUni.inf, igual que el resto de direcotorios que manejan los documentos unidos
        '   - Lorvivex\Inis\DocUni.inf
        '
        Get
            Return InisNotarnet.DocUni.ReadEntry("Otros", "RutaProtocolos", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.DocUni.WriteEntry("Otros", "RutaProtocolos", value)
        End Set
    End Property

    Public Property ProtocolosDesde() As String Implements IWelveMex.ClsCarpetasDocUni.ProtocolosDesde
        Get
            Return InisNotarnet.DocUni.ReadEntry("Otros", "RutaProtocolosDesdeCD", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.DocUni.WriteEntry("Otros", "RutaProtocolosDesdeCD", value)
        End Set
    End Property

    Public Property DocumentosAdjuntos() As String Implements IWelveMex.ClsCarpetasDocUni.DocumentosAdjuntos
        Get
            ' The section here is "Documentosadjuntos", not "Otros" like the neighbouring
            ' properties.
            Return InisNotarnet.DocUni.ReadEntry("Documentosadjuntos", "RutaDocAdjuntos", "")
        End Get
        Set(ByVal value As String)
            InisNotarnet.DocUni.WriteEntry("Documentosadjuntos", "RutaDocAdjuntos", value)
        End Set
    End Property

    ''' <summary>
    ''' Ruta en dónde se export las imagens de identidad
    ''' </summary>
    ''' <value>La ruta de identidad</value>
    ''' <returns>La ruta de identidad</returns>
    ''' <remarks>
    ''' En los usuarios que tengan el módulo identidad instalado se toma la que indica el módulo
    ''' (LorvivexEscanDI.ClsOpciones). En los demás se toma la de DocUni.inf o, si no existe,
    ''' la carpeta Identidad de la raíz de los Documentos Unidos
    ''' </remarks>
    Public Property Identidad() As String Implements IWelveMex.ClsCarpetasDocUni.Identidad
        Get
            ' Reading this property can write to DocUni.inf. It stores the module's folder when
            ' that differs from the INI, and it stores Raiz\Identidad when that folder is found.
            Dim strRutaImport As String = ""
            Dim strCarpetaNube As String
            Dim TipoCarpetaImporta As Type = System.Type.GetTypeFromProgID("LorvivexEscanDI.ClsOpciones")

            ' Si esta instalado módulo de identidad en este puesto, obtener la ruta del módulo
            If Not TipoCarpetaImporta Is Nothing Then
                ' A ProgID that is registered but whose object fails to create or to answer is
                ' treated as if no module were present. The stored INI path then applies.
                Try
                    strRutaImport = CStr(Activator.CreateInstance(TipoCarpetaImporta).GetCarpetaImagenesNtn)
                Catch ex As Exception
                    strRutaImport = ""
                End Try
            End If

            ' Leer en DocUni.inf de los Documentos Unidos, la ruta anterior
            strCarpetaNube = InisNotarnet.DocUni.ReadEntry("Otros", "RutaIdentidad", "")

            ' La ruta del módulo identidad tiene prioridad
            If strRutaImport <> "" Then
                ' Si la anterior no es la correcta, grabarla
                If strRutaImport <> strCarpetaNube Then
                    ' Because comparison is case-insensitive, a path that differs only in letter
                    ' case is not rewritten.
                    InisNotarnet.DocUni.WriteEntry("Otros", "RutaIdentidad", strRutaImport)
                End If

                ' Devolver la ruta del modulo identidad
                Return strRutaImport

            Else
                ' Si el modulo identidad no esta instalado, comprobar de todas formas si hemos instalado una carpeta anterior para devolverla
                If Directory.Exists(strCarpetaNube) Then
                    ' La carpeta anterior existe, nos sirve esta
                    Return strCarpetaNube

                Else
                    ' La carpeta de Identidad no existe ni en el ini, ni en el módulo de Identidad
                    If Not Directory.Exists(Me._Parent.Carpetas.DocUni.Raiz) Then
                        ' Reached when neither the module nor an existing stored folder gives a
                        ' path and the Documentos Unidos root is missing or empty.
                        Return ""
                    End If

                    ' Ruta de identidad en la raíz de los Documentos Unidos
                    strCarpetaNube = Path.Combine(Me._Parent.Carpetas.DocUni.Raiz, "Identidad")
                    ' Only an existing Identidad folder is stored. When it is missing, the INI is
                    ' left untouched and an empty string is returned.
                    If Directory.Exists(strCarpetaNube) Then
                        ' Grabarla en DocUni.inf
                        InisNotarnet.DocUni.WriteEntry("Otros", "RutaIdentidad", strCarpetaNube)

                        Return strCarpetaNube

                    Else
                        ' La carpeta de identidad no existe en el servidor
                        Return ""

                    End If

                End If
            End If

        End Get
        Set(ByVal value As String)
            ' Si el módulo Indentidad esta instalado, no se puede modificar esta ruta
            If Me.Identidad_SoloLectura Then
                ' Identidad_SoloLectura creates a module instance on every call. The write below
                ' happens only when the ProgID is absent or creating the instance fails.
                Throw New System.Exception("No se permite modificar el directorio de imágenes del módulo identidad desde la librería de configuración cuando el módulo se encuentra instalado")

            End If

            InisNotarnet.DocUni.WriteEntry("Otros", "RutaIdentidad", value)
        End Set
    End Property

    ''' <summary>
    ''' Returns True only when the ProgID is registered and an instance can be created. The instance
    ''' is discarded right away and GetCarpetaImagenesNtn is not called, so the getter may still
    ''' fall back to the INI while this returns True.
    ''' </summary>
    Public ReadOnly Property Identidad_SoloLectura() As Boolean Implements IWelveMex.ClsCarpetasDocUni.Identidad_SoloLectura
        Get
            ' Existe como clase en este puesto --> comprobar si se puede crear
            Dim TipoCarpetaImporta As Type = System.Type.GetTypeFromProgID("LorvivexEscanDI.ClsOpciones")
            If TipoCarpetaImporta Is Nothing Then
                Return False

            Else
                Try
                    Activator.CreateInstance(TipoCarpetaImporta)
                    Return True

                Catch ex As Exception
                    Return False
                End Try

            End If

        End Get
    End Property

End Class
