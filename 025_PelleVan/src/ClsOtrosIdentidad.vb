Public Class ClsOtrosIdentidad
  Inherits Object

  'Variable local que contendrá la instancia de la clase madre
  Private _inis As ClsInisNotarnet
  Friend Sub New(ByVal inisNotarnet As ClsInisNotarnet)
    _inis = inisNotarnet
  End Sub

  ''' <summary>
  ''' Always returns an empty string without reading the INI set.
  ''' </summary>
  Public ReadOnly Property dummy() As String
    Get
      Return ""
    End Get

  End Property
End Class
