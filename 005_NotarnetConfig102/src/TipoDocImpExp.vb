' Lists document kinds for import and export; None is zero.
Option Strict Off
Option Explicit On
<System.Runtime.InteropServices.Guid("29D6F3CC-CD3E-4448-8BDC-42AF9F88C83A")> _
Public Enum TipoDocImpExp
    None = 0
    Escritura = 1
    Expediente = 2
    Poliza = 3
End Enum
