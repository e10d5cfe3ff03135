' Paper-source choices with explicit values 0 to 4, which keeps their numbers stable for COM
' callers.
Imports System.Runtime.InteropServices

<Guid("1EB1AA9D-0A6F-4A42-A596-0F0792DB38D9")>
Public Enum eEscanerOrigenPapel

    Automatico = 0
    CamaPlana = 1
    CamaPlana_Manual = 2
    ADF_DUPLEX = 3
    ADF = 4

End Enum
