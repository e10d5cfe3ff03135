' Gives read and write access to two model folder paths in the Notarnet settings file. Each get
' reads the file through the parent's InisLorvivex on every call and returns "" when the key is
' missing; each set writes straight back.
Imports System.Runtime.InteropServices
Imports ISollaRa


''' <summary>
''' Model folders, both kept in the Lorvivex settings file under section Otros.
''' </summary>
<ComClass("81537829-C928-426F-BB40-7F702656E3C1", "C1045A75-15CD-4C93-A94A-03C9DEA4AD01", "0B72ABB9-6531-4878-ADEE-CDBD37C8C2F5")> _
Public Class ClsCarpetasModelos
    Implements ISollaRa.ClsCarpetasModelos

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

    Public Property Raiz() As String Implements ISollaRa.ClsCarpetasModelos.Raiz
        Get
            ' Nothing here checks that the folder exists or joins it with Polizas; the two keys
            ' are independent.
            Return InisLorvivex.Notarnet.ReadEntry("Otros", "RutaModelos", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Notarnet.WriteEntry("Otros", "RutaModelos", Value)
        End Set
    End Property

    Public Property Polizas() As String Implements ISollaRa.ClsCarpetasModelos.Polizas
        Get
            Return InisLorvivex.Notarnet.ReadEntry("Otros", "RutaPolizasModelos", "")
        End Get
        Set(ByVal Value As String)
            InisLorvivex.Notarnet.WriteEntry("Otros", "RutaPolizasModelos", Value)
        End Set
    End Property
End Class
