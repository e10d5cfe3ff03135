''' <summary>
''' An empty class: it declares no fields, properties or methods.
''' </summary>
Public Class DigiIdentidadHelper

End Class
