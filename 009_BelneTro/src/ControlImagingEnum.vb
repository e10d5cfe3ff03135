' Integer enumeration exposed to COM under a fixed GUID, valued one to six.
Imports System.Runtime.InteropServices

<Guid("56B6928C-3281-4A6B-841A-0D2F6DA45020")>
Public Enum ControlImagingEnum As Integer

    Admin = &H1

    Edit = &H2

    Scan = &H3

    Annotation = &H4

    Thumbnail = &H5

    OCR = &H6

End Enum
