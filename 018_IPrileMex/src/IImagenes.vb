' Declares seven read-only String values; member names mix lower-case and Pascal case, and no
' setter is offered.
Imports System.Runtime.InteropServices

<Guid("C5DC50EC-21EA-416E-BAE0-9B536E9E6994")> _
Public Interface IImagenes
    ReadOnly Property lorvivex As String
    ReadOnly Property sic As String
    ReadOnly Property SelloFax As String
    ReadOnly Property cgn As String
    ReadOnly Property LogoLorvivex As String
    ReadOnly Property Acc2Word As String
    ReadOnly Property LogoLorvivexBN As String
End Interface
