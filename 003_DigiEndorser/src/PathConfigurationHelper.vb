Imports System.IO

Module PathConfigurationHelper
    Friend Const rutaConfiguracion As String = "Lorvivex\DigiEndorser\"
    Friend Const nombreArchivoIniMetadatos As String = "ntnDigiEndorser.ini"

    ''' <summary>
    ''' Obtiene la ruta del ini donde se configura el endorser.
    ''' </summary>
    Public Function rutaIniMetadatos() As String
        rutaIniMetadatos = ""
        Try
            rutaIniMetadatos = System.IO.Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData), rutaConfiguracion)

            'Crea las subcarpetas si no existen
            If Not System.IO.Directory.Exists(rutaIniMetadatos) Then System.IO.Directory.CreateDirectory(rutaIniMetadatos)

            'Anade el nombre del archivo ini
            rutaIniMetadatos = System.IO.Path.Combine(rutaIniMetadatos, nombreArchivoIniMetadatos)
        Catch ex As Exception
            MsgBox(ex.Message)
            rutaIniMetadatos = ""
        End Try
    End Function

    ''' <summary>
    ''' Returns the user's ini path. On first run it copies the ini shipped beside the executable.
    ''' If neither file exists, the user path is still returned with no file there, so callers must
    ''' handle a missing file. Returns "" only after an exception.
    ''' </summary>
    Function strArchIni() As String
        strArchIni = ""
        Dim strIniTmp As String = ""

        Try

            strIniTmp = rutaIniMetadatos()
            If Not File.Exists(strIniTmp) Then
                '***************************************************
                'Coger fichero del disco configuracion
                '***************************************************
                'Primera ejecución
                'Aleatoriamente el ClickOnce lo copia en el directorio del ClickOnce
                Dim strPath As String = System.IO.Path.GetDirectoryName(Application.ExecutablePath)
                If Not String.IsNullOrEmpty(strPath) Then
                    '*****************************************************************
                    '*********** Inicializamos el configurador de DigiEndorser
                    '*****************************************************************
                    If strPath.Last = "\" Then
                        strPath = strPath & ""
                    Else
                        strPath = strPath & "\"
                    End If

                    strPath = strPath & nombreArchivoIniMetadatos
                    If File.Exists(strPath) Then
                        ' The copy runs only when the user's ini is absent, so an ini the user has
                        ' edited is never replaced by the shipped one.
                        FileCopy(strPath, strIniTmp)
                    Else
                        'ERROR GRAVE
                        strIniTmp = rutaIniMetadatos()

                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            strIniTmp = ""
        End Try
        Return strIniTmp
    End Function
End Module
