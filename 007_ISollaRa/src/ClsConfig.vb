Imports System.Runtime.InteropServices

<Guid("E403A0AF-26B9-463D-A5A3-7DBF97A71E73")> _
Public Enum EnumActLey10_2010 As Integer
    ''' <summary>
    ''' The values are not in declaration order. Keep the numbers, since COM clients see them.
    ''' </summary>
    Si = 1
    No = 0
    Personalizado = 2
End Enum

<Guid("73562EC1-48DF-4593-A08B-74CF9887DB12")> _
Public Enum TipoDocImpExp
    None = 0
    Escritura = 1
    Expediente = 2
    Poliza = 3
End Enum
