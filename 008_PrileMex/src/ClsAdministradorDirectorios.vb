Imports IPrileMex

''' <summary>
''' Store of named folder entries, kept in the AdministradorDirectorios section of the Notaruta ini.
''' The objects hold no data themselves; every read and write goes to that file.
''' </summary>
<Runtime.InteropServices.Guid("8B0EAD51-6E39-41D5-A9E4-27C0A45ADD05")> _
<Runtime.InteropServices.ClassInterface(Runtime.InteropServices.ClassInterfaceType.None)> _
<ComClass("8B0EAD51-6E39-41D5-A9E4-27C0A45ADD05", "032BD63C-DA08-4D4F-94A9-B40BFB3D4043", "2B2DFCE8-AE74-4427-8772-21BA506CB8E2")> _
Public Class ClsAdministradorDirectorios
    Implements IAdministradorDirectorios

    Private _carpetasELorvivex As ClsCarpetasELorvivex

    Friend Sub New(ByVal carpetasELorvivex As ClsCarpetasELorvivex)
        _carpetasELorvivex = carpetasELorvivex
    End Sub


    Private _Entradas As New Dictionary(Of Integer, ClsAdministradorDirectorios_Entrada)

    Public ReadOnly Property Entrada(ByVal idx As AdmDirDirectoriosFijos) As IAdministradorDirectorios_Entrada Implements IAdministradorDirectorios.Entrada
        Get
            ' Each index gets one wrapper, created on first use and returned again afterwards. The
            ' enum value is stored under its Integer key.
            If Not _Entradas.ContainsKey(idx) Then
                _Entradas.Add(idx, _
                              New ClsAdministradorDirectorios_Entrada(Me, idx))
            End If
            Return _Entradas(idx)
        End Get
    End Property


    <System.Runtime.InteropServices.ComVisible(False)> _
    Friend ReadOnly Property InisLorvivex() As ClsInisLorvivex
        Get
            Return _carpetasELorvivex.InisLorvivex
        End Get
    End Property


    Public Property UsedFlag() As String Implements IAdministradorDirectorios.UsedFlag
        Get
            ' Empty when the entry is absent.
            Return InisLorvivex.Notaruta.ReadEntry("AdministradorDirectorios", _
                                             "UsedFlag", "")
        End Get
        Set(ByVal value As String)
            InisLorvivex.Notaruta.WriteEntry("AdministradorDirectorios", _
                                             "UsedFlag", _
                                             value)
        End Set
    End Property
End Class
