' Reads and writes print counters in the Contadores settings file. Each counter name is its own
' section, holding SERIE and FOLIO keys. Values stay strings; nothing here parses, checks or
' increments them.
Imports System.Runtime.InteropServices
Imports ISollaRa

<ComClass("3013969C-DCAA-402B-9D5B-C0E50F5D62E1", "BE45CFBA-8DFA-4618-9413-F14BC134660A", "E1E81E38-8A49-4AEA-8792-55193A946626")> _
Public Class ClsContadoresImpresion
    Implements ISollaRa.ClsContadoresImpresion

    Friend Sub New(ByVal parent As ClsEnlaceLorvivex)
        Me._Parent = parent
    End Sub
    Private _Parent As ClsEnlaceLorvivex = Nothing

    <ComVisible(False)> _
    Friend ReadOnly Property InisLorvivex() As SollaRa.ClsInisNotarnet
        Get
            InisLorvivex = Me._Parent.InisLorvivex
        End Get
    End Property

    Public Property Serie(ByVal strNombreContador As String) As String Implements ISollaRa.ClsContadoresImpresion.Serie
        Get
            ' An unknown counter name, or one without SERIE, gives "". Writing creates the entry
            ' under that section name.
            Return Me.InisLorvivex.Contadores.ReadEntry(strNombreContador, "SERIE", "")
        End Get
        Set(ByVal Value As String)
            Me.InisLorvivex.Contadores.WriteEntry(strNombreContador, "SERIE", Value)
        End Set
    End Property

    Public Property Folio(ByVal strNombreContador As String) As String Implements ISollaRa.ClsContadoresImpresion.Folio
        Get
            Return Me.InisLorvivex.Contadores.ReadEntry(strNombreContador, "FOLIO", "")
        End Get
        Set(ByVal Value As String)
            Me.InisLorvivex.Contadores.WriteEntry(strNombreContador, "FOLIO", Value)
        End Set
    End Property
End Class
