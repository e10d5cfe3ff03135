' Gives the paragraph-library folders. The root is stored in the Notarhis settings file, with
' section and key both named "ruta". Every other member joins a fixed folder name to that root on
' each read, so changing Raiz moves them all, and none is checked on disk.
Imports System.IO
Imports System.Runtime.InteropServices
Imports ISollaRa

<ComClass("DBF62D46-F18C-4515-813E-B2A96A843398", "2093C5DC-1C7A-4AA1-B30C-4B67455CA8B1", "00ED816D-6A2D-4B67-846A-DC0F6E8D7E6D")> _
Public Class ClsCarpetasParrafos
    Implements ISollaRa.ClsCarpetasParrafos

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

    Public Property Raiz() As String Implements ISollaRa.ClsCarpetasParrafos.Raiz
        Get
            ' Returns "" when the key is missing. The subfolder properties then return bare
            ' relative names such as "AdvEsp".
            Return InisLorvivex.Notarhis.ReadEntry("ruta", "ruta", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Notarhis.WriteEntry("ruta", "ruta", Value)
        End Set
    End Property

    Public ReadOnly Property AdvertenciasEspeciales() As String Implements ISollaRa.ClsCarpetasParrafos.AdvertenciasEspeciales
        Get
            Return Path.Combine(Me.Raiz, "AdvEsp")
        End Get
    End Property

    Public ReadOnly Property Campos() As String Implements ISollaRa.ClsCarpetasParrafos.Campos
        Get
            Return Path.Combine(Me.Raiz, "Campos")
        End Get
    End Property

    Public ReadOnly Property Compraventas() As String Implements ISollaRa.ClsCarpetasParrafos.Compraventas
        Get
            ' The folder names on disk are shorter than the property names, for example
            ' CompraVent, Fiscal, Inmueble, Parte, Sociedad and Titular. Renaming a property must
            ' not change these strings.
            Return Path.Combine(Me.Raiz, "CompraVent")
        End Get
    End Property

    Public ReadOnly Property Fincas() As String Implements ISollaRa.ClsCarpetasParrafos.Fincas
        Get
            Return Path.Combine(Me.Raiz, "Fincas")
        End Get
    End Property

    Public ReadOnly Property Fiscalidad() As String Implements ISollaRa.ClsCarpetasParrafos.Fiscalidad
        Get
            Return Path.Combine(Me.Raiz, "Fiscal")
        End Get
    End Property

    Public ReadOnly Property Inmuebles() As String Implements ISollaRa.ClsCarpetasParrafos.Inmuebles
        Get
            Return Path.Combine(Me.Raiz, "Inmueble")
        End Get
    End Property

    Public ReadOnly Property Respuestas() As String Implements ISollaRa.ClsCarpetasParrafos.Respuestas
        Get
            Return Path.Combine(Me.Raiz, "Respuestas")
        End Get
    End Property

    Public ReadOnly Property Partes() As String Implements ISollaRa.ClsCarpetasParrafos.Partes
        Get
            Return Path.Combine(Me.Raiz, "Parte")
        End Get
    End Property

    Public ReadOnly Property Sociedades() As String Implements ISollaRa.ClsCarpetasParrafos.Sociedades
        Get
            Return Path.Combine(Me.Raiz, "Sociedad")
        End Get
    End Property

    Public ReadOnly Property Titularidad() As String Implements ISollaRa.ClsCarpetasParrafos.Titularidad
        Get
            Return Path.Combine(Me.Raiz, "Titular")
        End Get
    End Property

    Public ReadOnly Property EncabezamientosyCierres() As String Implements ISollaRa.ClsCarpetasParrafos.EncabezamientosyCierres
        Get
            ' With the root D:\Parrafos, this yields D:\Parrafos\EncabezamientosyCierres.
            Return Path.Combine(Me.Raiz, "EncabezamientosyCierres")
        End Get
    End Property
End Class
