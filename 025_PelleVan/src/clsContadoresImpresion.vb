''' <summary>
''' Reads and writes print counters in the Contadores ini, where each counter name is its own
''' section holding SERIE and FOLIO keys. Serie is the default indexer, so counters(name) reads the
''' series. Missing values come back as empty strings, and all values stay strings.
''' </summary>
Public Class ClsContadoresImpresion
  Private _Parent As ClsEnlaceNotarnet = Nothing
  Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
    _Parent = parent
  End Sub

  Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
    Get
      Return _Parent.InisNotarnet
    End Get
  End Property


  Default Public Property Serie(ByVal strNombreContador As String) As String
    Get
      Return InisNotarnet.Contadores.ReadEntry(strNombreContador, "SERIE", "")
    End Get
    Set(ByVal Value As String)
      InisNotarnet.Contadores.WriteEntry(strNombreContador, "SERIE", Value)
    End Set
  End Property

  Public Property Folio(ByVal strNombreContador As String) As String
    Get
      Return InisNotarnet.Contadores.ReadEntry(strNombreContador, "FOLIO", "")
    End Get
    Set(ByVal Value As String)
      InisNotarnet.Contadores.WriteEntry(strNombreContador, "FOLIO", Value)
    End Set
  End Property

End Class
