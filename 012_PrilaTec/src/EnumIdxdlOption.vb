' Numbers six options from 0, so an unset value equals Title.
Imports System.Runtime.InteropServices
<GuidAttribute("165CBDDE-666B-4ED2-A38B-57670D3E9F60")> _
Public Enum EnumIdxdlOption
    Title = 0
    Simple = 1
    Label = 2
    Description = 3
    Language = 4
    Smallwizardimage = 5
End Enum
