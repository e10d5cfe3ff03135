''' <summary>
''' Declares, under a fixed COM Guid, seven read-only string properties and nothing that callers can
''' set.
''' </summary>
<System.Runtime.InteropServices.Guid("BC5C4C1A-B546-439F-A741-401D13420365")> _
Public Interface ClsImagenes

    ReadOnly Property lorvivex() As String
    ReadOnly Property sic() As String
    ReadOnly Property SelloFax() As String
    ReadOnly Property cgn() As String
    ReadOnly Property LogoLorvivex() As String
    ReadOnly Property Acc2Word() As String
    ReadOnly Property LogoLorvivexBN() As String

End Interface
