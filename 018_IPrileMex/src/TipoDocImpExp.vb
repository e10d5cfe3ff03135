' Names document kinds. None is zero, the default of unset variables.
Imports System.Runtime.InteropServices
<GuidAttribute("61DF2230-16D7-423A-A7B9-1A408E9CAECB")> _
   Public Enum TipoDocImpExp
       None = 0
       Escritura = 1
       Expediente = 2
       Poliza = 3
       Contrato = 4
   End Enum
