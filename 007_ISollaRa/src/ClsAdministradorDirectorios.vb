''' <summary>
''' Declares, under a fixed COM Guid, entries looked up by an AdmDirDirectoriosFijos index, plus a
''' read-write string flag.
''' </summary>
<System.Runtime.InteropServices.Guid("0BC1CAD1-60BE-4241-89A4-560DFAF48220")> _
Public Interface ClsAdministradorDirectorios

    ReadOnly Property Entrada(ByVal idx As AdmDirDirectoriosFijos) As ClsAdministradorDirectorios_Entrada
    Property UsedFlag As String

End Interface
