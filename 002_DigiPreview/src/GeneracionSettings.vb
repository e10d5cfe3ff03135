''' <summary>
''' Declares an empty sealed class visible only within its own assembly.
''' </summary>
Friend NotInheritable Class GeneracionSettings

End Class
