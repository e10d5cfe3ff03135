' Exposes the model folders as two read/write paths stored in the Otros section of the Notarnet
' settings. The store is reached through the owning ClsCarpetasENotarnet on each access, so
' nothing is cached here.
Imports System.Runtime.InteropServices

<ComClass("FAD3E96F-26E2-472C-8E19-0DBCF20458AD", "E433A6D5-E314-4B8E-945D-4F691489A8BD", "85089EB4-BF95-4E2A-ADAF-08E4B0625F5A")> _
Public Class ClsCarpetasModelos
    Implements IPrileMex.ICarpetasELorvivex.ICarpetasModelos

#Region "Declaraciones variables internas"

    Private _carpetasENotarnet As ClsCarpetasENotarnet = Nothing

#End Region


#Region "Inicializacion"

    Friend Sub New(ByVal carpetasENotarnet As ClsCarpetasENotarnet)
        _carpetasENotarnet = carpetasENotarnet
    End Sub

#End Region

#Region "Propiedades privadas"
    <ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            ' Resolved through the owner on every access, so it always uses whatever store the
            ' owner holds at that moment.
            Return _carpetasENotarnet.InisNotarnet
        End Get
    End Property
#End Region

#Region "Miembros de la interfaz"

    Property Raiz() As String Implements IPrileMex.ICarpetasELorvivex.ICarpetasModelos.Raiz
        Get
            Return InisNotarnet.Notarnet.Otros.RutaModelos
        End Get
        Set(ByVal Value As String)
            ' Setters assign the path straight through to the settings object without any check.
            InisNotarnet.Notarnet.Otros.RutaModelos = Value
        End Set
    End Property

    Property Polizas() As String Implements IPrileMex.ICarpetasELorvivex.ICarpetasModelos.Polizas
        Get
            Return InisNotarnet.Notarnet.Otros.RutaPolizasModelos
        End Get
        Set(ByVal Value As String)
            InisNotarnet.Notarnet.Otros.RutaPolizasModelos = Value
        End Set
    End Property

#End Region

End Class
