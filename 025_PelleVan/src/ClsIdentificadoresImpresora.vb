''' <summary>
''' Fixed printer-role identifiers, each property returning its own name as a literal string, e.g.
''' Matriz yields Matriz. None of them reads configuration. The class also gives Friend access to
''' the ClsInisNotarnet of the parent ClsEnlaceNotarnet.
''' </summary>
Public Class ClsIdentificadoresImpresora
  Private _parent As ClsEnlaceNotarnet = Nothing
  Friend Sub New(ByVal parent As ClsEnlaceNotarnet)
    _parent = parent
  End Sub

  ''' <summary>
  ''' Delegates to the parent on every read, so it follows whatever ini object the parent exposes at
  ''' that moment.
  ''' </summary>
  Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
    Get
      Return _parent.InisNotarnet
    End Get
  End Property

  Public ReadOnly Property Defecto() As String
    Get
      Return "Defecto"
    End Get
  End Property

  Public ReadOnly Property Matriz() As String
    Get
      Return "Matriz"
    End Get
  End Property

  Public ReadOnly Property CopiaAutorizada() As String
    Get
      Return "CopiaAutorizada"
    End Get
  End Property

  Public ReadOnly Property CopiaAutorizadaElectronica() As String
    Get
      Return "CopiaAutorizadaElectronica"
    End Get
  End Property

  Public ReadOnly Property CopiaSimple() As String
    Get
      Return "CopiaSimple"
    End Get
  End Property

  Public ReadOnly Property Peticion() As String
    Get
      Return "Peticion"
    End Get
  End Property

  Public ReadOnly Property Remision() As String
    Get
      Return "Remision"
    End Get
  End Property

  Public ReadOnly Property Etiquetas() As String
    Get
      Return "Etiquetas"
    End Get
  End Property

  Public ReadOnly Property Testimonio() As String
    Get
      Return "Testimonio"
    End Get
  End Property

  Public ReadOnly Property Polizas() As String
    Get
      Return "Polizas"
    End Get
  End Property

End Class
