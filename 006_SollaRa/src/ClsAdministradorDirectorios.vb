' Exposes to COM a set of directory entries, each addressed by a value of AdmDirDirectoriosFijos,
' and a shared UsedFlag setting. All of these values are read and written through the parent
' link's Notaruta store, in section "AdministradorDirectorios". Each entry is created on first
' request and cached, and it reaches that store back through InisLorvivex.
Imports System.Runtime.InteropServices
Imports ISollaRa

<ComClass("D8C28DC6-607B-4872-A938-F07F0E51A963", "1066378B-A3B1-485F-AB36-D46849E19934", "43368CC7-0ADF-4219-9030-2C918DB795E8")> _
Public Class ClsAdministradorDirectorios
    Implements ISollaRa.ClsAdministradorDirectorios

    Public Sub New(ByVal parent As ClsEnlaceLorvivex)
        _Parent = parent
    End Sub

    Private _Parent As ClsEnlaceLorvivex
    Private _Entradas As New Dictionary(Of Integer, ClsAdministradorDirectorios_Entrada)

    Public ReadOnly Property Entrada(ByVal idx As ISollaRa.AdmDirDirectoriosFijos) As ISollaRa.ClsAdministradorDirectorios_Entrada Implements ISollaRa.ClsAdministradorDirectorios.Entrada
        Get
            ' The enum value is widened to Integer as the key, so each index maps to one cached
            ' entry and later calls return that same instance.
            If Not _Entradas.ContainsKey(idx) Then
                _Entradas.Add(idx, New ClsAdministradorDirectorios_Entrada(Me, idx))
            End If
            Return _Entradas(idx)
        End Get
    End Property

    <ComVisible(False)> _
    Friend ReadOnly Property InisLorvivex() As ClsInisNotarnet
        Get
            ' Passthrough used by the entries to reach the shared settings store.
            Return _Parent.InisLorvivex
        End Get
    End Property

    Public Property UsedFlag As String Implements ISollaRa.ClsAdministradorDirectorios.UsedFlag
        Get
            ' A missing key yields "" rather than Nothing.
            Return InisLorvivex.Notaruta.ReadEntry("AdministradorDirectorios", "UsedFlag", "")
        End Get
        Set(value As String)
            InisLorvivex.Notaruta.WriteEntry("AdministradorDirectorios", "UsedFlag", value)
        End Set
    End Property
End Class
