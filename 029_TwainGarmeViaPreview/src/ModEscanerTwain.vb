' Holds scanner settings as module-level globals and names temporary scan files. Files go in
' Configuracion's TEMP folder. A name is a fixed prefix, or a caller's folder, followed by
' Date.Now.ToFileTime(), so calls made at different times get different names. With the default
' location, GetNombreArchivoEliminarTemp first empties that folder, so earlier temporary images
' are lost; a caller-supplied folder is left untouched.
Imports System.IO
Imports System.Windows

Module ModEscanerTwain
#Region "Constantes"
    Const CteArchivoTemporal As String = "GarmeVia"
    Public glMostrarVentanaProgresoEscaner As Boolean = True
    Public glIntercalarVariosDocumentos As Boolean = False
    ''' <summary>
    ''' MainWindow reads this to force and lock the "show TWAIN driver" checkbox for non-ScanSnap
    ''' scanners.
    ''' </summary>
    Public glEscanerMostrarVentanaConfiguracion As Boolean = False
    Public glEscanerNumeroDocumentosAProcesar As Int32 = 1
    Public glEscanerMostrarFormulario As Boolean = True
    Public ConfigEscaner As Config = New Config()
#End Region

    ''' <summary>
    ''' Deletes files only, so subfolders such as DEBUG survive. The first failure ends the loop
    ''' silently, leaving the remaining files.
    ''' </summary>
    Public Sub EliminarImagenesTemporales()
        Try
            Dim directorio As New DirectoryInfo(Configuracion.RutaCarpetaTemporal)
            For Each fi As FileInfo In directorio.GetFiles()
                fi.Delete()
            Next
        Catch ex As Exception

        End Try
    End Sub

    Public Function RutaArchivoTemporal() As String
        Dim Cadena As String = ""
        ' The temp folder path always ends in "\", so this gives a file-name prefix such as
        ' "...\TEMP\GarmeVia", not a folder.
        Cadena = Configuracion.RutaCarpetaTemporal & CteArchivoTemporal
        Return Cadena
    End Function

    Public Function GetNombreArchivoEliminarTemp(strRutaOpcional As String) As String
        Dim strNombreFichero As String = ""
        Try
            If strRutaOpcional = "" Then
                strRutaOpcional = RutaArchivoTemporal()
                If strRutaOpcional = "" Then Return strNombreFichero
                ' For example, a file time of 133000000000000000 gives
                ' "...\TEMP\GarmeVia133000000000000000", with no extension.
                strNombreFichero = strRutaOpcional & Date.Now.ToFileTime()
                ' Cleanup runs after the name is built; that file does not exist yet, so it is not
                ' removed.
                EliminarImagenesTemporales()
            Else
                ' The separator makes the timestamp a file inside the folder, so "C:\Scans"
                ' becomes "C:\Scans\<filetime>"; the folder is not created.
                If Not strRutaOpcional.EndsWith("\") Then strRutaOpcional += "\"
                strNombreFichero = strRutaOpcional & Date.Now.ToFileTime()
            End If
        Catch ex As Exception
            strNombreFichero = ""
        End Try
        Return strNombreFichero
    End Function
    Public Function GetNombreRutaTemp_DEBUG() As String
        Dim strNombreFichero As String = ""
        Try
            ' publicarlo en temp para pruebas / visor imagenes
            Dim strRuta As String = Configuracion.RutaCarpetaTemporal()
            If strRuta = "" Then Return strNombreFichero
            strRuta += "DEBUG"
            ' DEBUG output is enabled only if this folder already exists; it is never created, so
            ' otherwise "" is returned.
            If Not IO.Directory.Exists(strRuta) Then Return strNombreFichero
            strNombreFichero = strRuta & "\" & Date.Now.ToFileTime
        Catch ex As Exception
            strNombreFichero = ""
        End Try
        Return strNombreFichero
    End Function


End Module
