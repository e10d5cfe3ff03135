''' <summary>
''' Implicit values: Notario is 0 and NotarnetConfig is 1; reordering the members changes them.
''' </summary>
Public Enum EnumBaseDatos
    Notario
    NotarnetConfig
End Enum
