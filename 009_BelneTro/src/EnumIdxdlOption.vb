' Integer enumeration exposed to COM under a fixed GUID, valued zero to five.
Imports System.Runtime.InteropServices

<Guid("165CBDDE-666B-4ED2-A38B-57670D3E9F60")>
Public Enum EnumIdxdlOption As Integer

    Title = 0

    Simple = 1

    Label = 2

    Description = 3

    Language = 4

    Smallwizardimage = 5

End Enum
