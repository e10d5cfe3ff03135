' Six option codes, 0 to 5, with a fixed Guid for COM.
Imports System.Runtime.InteropServices

<Guid("1743634F-6B73-4e92-8059-1D165792F38D")>
Public Enum EnumIdxdlOption As Integer
    Title = 0
    Simple = 1
    Label = 2
    Description = 3
    Language = 4
    Smallwizardimage = 5
End Enum
