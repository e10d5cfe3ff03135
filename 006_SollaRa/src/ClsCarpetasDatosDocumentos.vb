Imports Microsoft.VisualBasic
Imports System
Imports [ISollaRa]

''' <summary>
''' Each property stands for one document folder under a fixed key. It reads through the inherited
''' Carpeta1 and writes through EstablecerCarpeta1, and this class keeps no copy of its own, so a
''' value set here is read back from the stored entries.
''' </summary>
Public Class ClsCarpetasDatosDocumentos
    Inherits ClsCarpetasGenericas
    Implements [ISollaRa].ClsCarpetasDatosDocumentos

    ''' <summary>
    ''' The parent link goes unchanged to the base chain, where the inherited helpers reach the
    ''' stored entries through InisLorvivex.
    ''' </summary>
    Public Sub New(ByVal parent As ClsEnlaceLorvivex)
        MyBase.New(parent)
    End Sub
    ''' <summary>
    ''' These live in section "Carpetas", apart from the "Otros" keys of ClsCarpetas that
    ''' AsignarRutaRaizServidor writes. Comun is stored under the key "adjuntos", so renaming
    ''' either one loses the saved value.
    ''' </summary>
    Public Property Comun() As String Implements [ISollaRa].ClsCarpetasDatosDocumentos.Comun
        Get
            Return Carpeta1("adjuntos")
        End Get
        Set(ByVal value As String)
            ' Comun, Apoderados, Sociedades and Estatutos each use one key in both their getter
            ' and setter, so a set followed by a get returns the same entry.
            EstablecerCarpeta1("adjuntos", value)
        End Set
    End Property
    Public Property Apoderados() As String Implements [ISollaRa].ClsCarpetasDatosDocumentos.Apoderados
        Get
            Return Carpeta1("apoderados")
        End Get
        Set(ByVal value As String)
            EstablecerCarpeta1("apoderados", value)
        End Set
    End Property
    Public Property Sociedades() As String Implements [ISollaRa].ClsCarpetasDatosDocumentos.Sociedades
        Get
            Return Carpeta1("sociedades")
        End Get
        Set(ByVal value As String)
            EstablecerCarpeta1("sociedades", value)
        End Set
    End Property
    Public Property Estatutos() As String Implements [ISollaRa].ClsCarpetasDatosDocumentos.Estatutos
        Get
            Return Carpeta1("estatutos")
        End Get
        Set(ByVal value As String)
            EstablecerCarpeta1("estatutos", value)
        End Set
    End Property
    Public Property Bancos() As String Implements [ISollaRa].ClsCarpetasDatosDocumentos.Bancos
        Get
            ' Unlike the other keys, "Bancos" and "Procuradores" are capitalized. Each key is
            ' passed to ReadEntry and WriteEntry exactly as written, so changing its spelling or
            ' case may stop this class from reading what was stored earlier.
            Return Carpeta1("Bancos")
        End Get
        Set(ByVal value As String)
            EstablecerCarpeta1("Bancos", value)
        End Set
    End Property
    Public Property Procuradores() As String Implements [ISollaRa].ClsCarpetasDatosDocumentos.Procuradores
        Get
            Return Carpeta1("Procuradores")
        End Get
        Set(ByVal value As String)
            EstablecerCarpeta1("Procuradores", value)
        End Set
    End Property

End Class
