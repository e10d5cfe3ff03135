' Stand-in for the GarmeVia document manager's options object (ProgId ObmezaGarmeVia.ClsOpcGarmeVia;
' not to be had): the folders and flags that its callers read and write, kept in the registry (Opciones).
''' <summary>
''' Its COM name is its full name, ObmezaGarmeVia.ClsOpcGarmeVia, which Interaction.CreateObject finds
''' here in the program's folder.
''' </summary>
Public Class ClsOpcGarmeVia

    ''' <summary>The folder where scans wait to be filed.</summary>
    Public Function GetCarpetaSinProcesarObmeza() As String
        Return CStr(Leer("CarpetaSinProcesar", ""))
    End Function

    Public Sub SetCarpetaSinProcesarObmeza(ByVal Ruta As String)
        Guardar("CarpetaSinProcesar", Ruta)
    End Sub

    ''' <summary>The folder that holds a folder for each case file.</summary>
    Public Function GetCarpetaImagenesObmeza() As String
        Return CStr(Leer("CarpetaImagenes", ""))
    End Function

    Public Sub SetCarpetaImagenesObmeza(ByVal Ruta As String)
        Guardar("CarpetaImagenes", Ruta)
    End Sub

    ''' <summary>The folder where GarmeVia's programs (DigiPreview.exe ...) are installed.</summary>
    Public Function GetRutaInstalacionGarmeViaObmeza() As String
        Return CStr(Leer("RutaInstalacion", ""))
    End Function

    ''' <summary>1 when the scanning options are shown before a scan from the preview, else 0.</summary>
    Public Function GetMostrarConfgEscanerDigiPreviewntn() As Integer
        Return CInt(Leer("MostrarConfgEscanerDigiPreview", 0))
    End Function

    Public Function GetNoUsarNuevaInterfazNtn() As Integer
        Return CInt(Leer("NoUsarNuevaInterfaz", 0))
    End Function

    ''' <summary>GarmeVia's options window; the stand-in has none to show.</summary>
    Public Sub AbrirOpciones()
    End Sub

End Class
