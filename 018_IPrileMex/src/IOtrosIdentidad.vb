Imports System.Runtime.InteropServices
''' <summary>
''' Interface para organizar la tabla de Otros valores de configuración de Escrituras.
'''</summary>
<Guid("3EDE312A-377E-4044-99AB-650ADEACBCCA")> _
Public Interface IOtrosIdentidad

    ''' <summary>
    ''' This is the only member IOtrosIdentidad exposes.
    ''' </summary>
    ReadOnly Property dummy() As String
End Interface
