' Numbers six imaging modes from 1, so zero matches no member.
Imports System.Runtime.InteropServices

<GuidAttribute("9838A105-7511-4C79-9719-16BAA77639AC")> _
Public Enum ControlImagingEnum
    Admin = 1
    Edit = 2
    Scan = 3
    Annotation = 4
    Thumbnail = 5
    OCR = 6

End Enum
