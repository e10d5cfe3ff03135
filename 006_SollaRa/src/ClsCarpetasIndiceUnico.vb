' Builds the folders for the unique-index area. Most are fixed sub-paths under the parent's
' Datos\IndiceUnico, computed again on every read, so they follow any change to Datos and nothing
' is created on disk. Puesto is the only settable member; its value is kept in the NIU server
' settings.
Option Compare Text
Imports System.IO
Imports System.Runtime.InteropServices
Imports ISollaRa

<ComClass("ED650B16-CD00-4013-BC52-AD1ECAD4A916", "CD4D5CEF-40B0-42A2-AD78-D8DFD3EEED74", "D8B4C830-FCFA-4855-89AA-9DF13A11D00A")> _
Public Class ClsCarpetasIndiceUnico
    Implements ISollaRa.ClsCarpetasIndiceUnico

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

    Public ReadOnly Property Raiz() As String Implements ISollaRa.ClsCarpetasIndiceUnico.Raiz
        Get
            ' For example, a Datos of D:\Datos gives D:\Datos\IndiceUnico. An empty Datos leaves
            ' just "IndiceUnico", a path relative to the current directory.
            Return Path.Combine(Me._Parent.Carpetas.Datos, "IndiceUnico")
        End Get
    End Property

    Public ReadOnly Property Individualizado2006() As String Implements ISollaRa.ClsCarpetasIndiceUnico.Individualizado2006
        Get
            Return Path.Combine(Me.Raiz, "Individualizado por Protocolo")
        End Get
    End Property

    Public ReadOnly Property Esquema2007Envio() As String Implements ISollaRa.ClsCarpetasIndiceUnico.Esquema2007Envio
        Get
            Return Path.Combine(Me.Raiz, "Esquema2007Envio")
        End Get
    End Property

    Public ReadOnly Property Esquema2007Recepcion() As String Implements ISollaRa.ClsCarpetasIndiceUnico.Esquema2007Recepcion
        Get
            Return Path.Combine(Me.Raiz, "Esquema2007Recepcion")
        End Get
    End Property

    Public ReadOnly Property NIU() As String Implements ISollaRa.ClsCarpetasIndiceUnico.NIU
        Get
            Return Path.Combine(Me.Raiz, "NIU")
        End Get
    End Property

    Public ReadOnly Property NiuEsquema() As String Implements ISollaRa.ClsCarpetasIndiceUnico.NiuEsquema
        Get
            ' The embedded backslash places EsquemaNIU inside the NIU folder, the same folder the
            ' NIU property returns.
            Return Path.Combine(Me.Raiz, "NIU\EsquemaNIU")
        End Get
    End Property

    Public ReadOnly Property NiuOutPut() As String Implements ISollaRa.ClsCarpetasIndiceUnico.NiuOutPut
        Get
            Return Path.Combine(Me.Raiz, "NIU\XMLs")
        End Get
    End Property

    Public ReadOnly Property PlantillasPDFSigno() As String Implements ISollaRa.ClsCarpetasIndiceUnico.PlantillasPDFSigno
        Get
            ' Sits directly under Datos, not inside IndiceUnico.
            Return Path.Combine(Me._Parent.Carpetas.Datos, "PlantillasPDF_SIGNO")
        End Get
    End Property

    Public ReadOnly Property Instalacion() As String Implements ISollaRa.ClsCarpetasIndiceUnico.Instalacion
        Get
            ' The trailing backslash stays in the result, unlike every other path built here.
            Return Path.Combine(Me._Parent.Carpetas.RaizServidor, "Instalar\Lorvivex\Gestion\NIU\")
        End Get
    End Property

    ''' <summary>
    ''' Tried in order: the CarpetaPuesto entry in the NIU server settings, then the Path of the
    ''' NIU_Lorvivex.NIULorvivex COM object, then the parent's Gestion folder. Only the first of
    ''' these is ever saved.
    ''' </summary>
    Public Property Puesto() As String Implements ISollaRa.ClsCarpetasIndiceUnico.Puesto
        Get
            Dim strCarpeta As String = ""
            strCarpeta = Me.InisLorvivex.NiuServidor.ReadEntry("Parametros", "CarpetaPuesto", "")
            If strCarpeta = "" Then
                Try
                    Dim objNiu As Object
                    ' Any failure to create the object or to read its Path is ignored, and the
                    ' next fallback is tried.
                    objNiu = CreateObject("NIU_Lorvivex.NIULorvivex")
                    strCarpeta = CStr(objNiu.Path)
                Catch ex As Exception
                    'No hacemos nada & No existe el componente NIU
                End Try
            End If
            ' Also catches an empty Path returned by the component.
            If strCarpeta = "" Then
                strCarpeta = Me._Parent.Carpetas.Gestion
            End If
            Puesto = strCarpeta
        End Get

        Set(ByVal Value As String)
            ' Writing "" sends later reads back through the COM and Gestion fallbacks.
            Me.InisLorvivex.NiuServidor.WriteEntry("Parametros", "CarpetaPuesto", Value)
        End Set
    End Property
End Class
