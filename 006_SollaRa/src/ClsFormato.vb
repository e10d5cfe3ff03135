''' <summary>
''' Exposes five text-formatting settings kept in one section of Notarnet.ini. The section is the
''' name given to the constructor, and each property reads or writes one fixed key there. Every
''' access goes through the parent's InisLorvivex, so this class holds no copy of the values.
''' </summary>
<System.Runtime.InteropServices.ComVisible(False)> _
Public Class ClsFormato

  Private _parent As ClsEnlaceLorvivex = Nothing

  Protected _Seccion As String = ""


  ''' <summary>
  ''' A null parent is accepted here and only shows up as a NullReferenceException on the first
  ''' property access.
  ''' </summary>
  Friend Sub New(ByVal parent As ClsEnlaceLorvivex, ByVal strNombreSeccion As String)
    _parent = parent
    _Seccion = strNombreSeccion
  End Sub


  <System.Runtime.InteropServices.ComVisible(False)> _
  Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
    Get
      ' Looked up on every access rather than stored, so it always uses whatever ini set the
      ' parent returns at that moment.
      Return _parent.InisLorvivex
    End Get

  End Property

  Public Overridable Property Configurado() As String
    Get
      ' The section comes from _Seccion and the key is a literal spelled like the property name,
      ' so renaming the property leaves the stored key unchanged; the four properties below follow
      ' the same read/write pattern.
      Return InisNotarnet.Notarnet.ReadEntry(_Seccion, "Configurado", "")
    End Get
    Set(ByVal value As String)
      InisNotarnet.Notarnet.WriteEntry(_Seccion, "Configurado", value)
    End Set
  End Property

  Public Overridable Property Mayusculas() As String
    Get
      Return InisNotarnet.Notarnet.ReadEntry(_Seccion, "Mayusculas", "")
    End Get
    Set(ByVal value As String)
      InisNotarnet.Notarnet.WriteEntry(_Seccion, "Mayusculas", value)
    End Set
  End Property

  Public Overridable Property Negrita() As String
    Get
      Return InisNotarnet.Notarnet.ReadEntry(_Seccion, "Negrita", "")
    End Get
    Set(ByVal value As String)
      InisNotarnet.Notarnet.WriteEntry(_Seccion, "Negrita", value)
    End Set
  End Property


  Public Overridable Property Subrayado() As String
    Get
      Return InisNotarnet.Notarnet.ReadEntry(_Seccion, "Subrayado", "")
    End Get
    Set(ByVal value As String)
      InisNotarnet.Notarnet.WriteEntry(_Seccion, "Subrayado", value)
    End Set
  End Property


  Public Overridable Property Cursiva() As String
    Get
      Return InisNotarnet.Notarnet.ReadEntry(_Seccion, "Cursiva", "")
    End Get
    Set(ByVal value As String)
      InisNotarnet.Notarnet.WriteEntry(_Seccion, "Cursiva", value)
    End Set
  End Property

End Class
