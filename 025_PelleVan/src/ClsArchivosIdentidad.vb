Public Class ClsArchivosIdentidad
   Inherits Object


   'Variable local que contendrá la instancia de la clase madre
   Private _parent As ClsIdentidad


   Friend Sub New(ByVal parent As ClsIdentidad)
      'Guardamos el valor de la instancia de la clase madre
      _parent = parent
   End Sub

   ''' <summary>
   ''' Always returns an empty string and reads nothing from the parent.
   ''' </summary>
   Public ReadOnly Property dummy() As String
      Get
         Return ""
      End Get

   End Property
End Class
