Public Enum EnumActLey10_2010
    '    true: Para indicar que se ha aplicado la normativa del Decreto 10/2010
    '    false: Para indicar que se ha aplicado la normativa previa al 10/2010
    Si = 1
    ''' <summary>
    ''' No is 0, the default value of this enum.
    ''' </summary>
    No = 0
    Personalizado = 2
End Enum
