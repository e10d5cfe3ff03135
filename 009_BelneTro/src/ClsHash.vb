Option Strict On
Option Explicit On

Imports IBelneTro
Imports IVelraNo_3_0_0
Imports IVelraNo_3_0_1
Imports IVelraNo_3_0_2

''' <summary>
''' The class is exposed to COM under the three GUIDs below. It also implements one hash interface
''' per client version. Every versioned entry point forwards to the unversioned method of the same
''' name, so all client versions get the same behaviour.
''' </summary>
<ComClass(ClsHash.ClassId, ClsHash.InterfaceId, ClsHash.EventsId)> _
Public Class ClsHash
    Implements IBelneTro.ClsHash, IVelraNo_3_0_0.IHash, IVelraNo_3_0_1.IHash, IVelraNo_3_0_2.IHash

    ''' <summary>
    ''' COM clients locate this class and its interfaces by these GUIDs. Changing any of them breaks
    ''' clients already registered against the old values.
    ''' </summary>
    Public Const ClassId As String = "9E501826-9A82-4EC2-A219-45F27CDA6E3C"
    Public Const InterfaceId As String = "BD4E9640-94A8-4C8E-966E-CE639C2B0D0F"
    Public Const EventsId As String = "99FF0437-2A41-41B1-B323-5369FDD0C8DA"

    ''' <summary>
    ''' This object is created once per instance in New and is never replaced, so every call on one
    ''' wrapper reaches the same underlying object.
    ''' </summary>
    Dim _obj As VelraNo.ClsHash

    ''' <summary>
    ''' Calcula el hash SHA-1 de un archivo.
    ''' </summary>
    ''' <param name="strPath">Ruta del archivo</param>
    ''' <returns>Hash SHA-1</returns>
    Public Function ComputeSha1_2_0_1(ByVal strPath As String) As String Implements IBelneTro.ClsHash.ComputeSha1
        ' This is the entry point for the IBelneTro interface. The _2_0_1 suffix only keeps the
        ' member names distinct on the class.
        Return ComputeSha1(strPath)
    End Function

    ''' <summary>
    ''' Genera el archivo version.ini en el mismo directorio donde se encuentra el instalador.
    ''' </summary>
    ''' <param name="strPathInstalador">Ruta del instalador</param>
    ''' <param name="strNombreArchivoVersion">Nombre para el archivo de versión</param>
    ''' <returns>True si el archivo se generó con éxito o False en caso de error</returns>
    Public Function GenerarArchivoVersion_2_0_1(ByVal strPathInstalador As String, Optional ByVal strNombreArchivoVersion As String = "version.ini") As Boolean Implements IBelneTro.ClsHash.GenerarArchivoVersion
        ' The "version.ini" default is repeated on every GenerarArchivoVersion entry point. Keep
        ' the values equal so callers that omit the file name get the same file whichever
        ' interface they use.
        Return GenerarArchivoVersion(strPathInstalador, strNombreArchivoVersion)
    End Function

    ''' <summary>
    ''' Calcula el hash SHA-1 de un archivo.
    ''' </summary>
    ''' <param name="strPath">Ruta del archivo</param>
    ''' <returns>Hash SHA-1</returns>
    Public Function ComputeSha1_3_0_0(ByVal strPath As String) As String Implements IVelraNo_3_0_0.IHash.ComputeSha1
        Return ComputeSha1(strPath)
    End Function

    ''' <summary>
    ''' Genera el archivo version.ini en el mismo directorio donde se encuentra el instalador.
    ''' </summary>
    ''' <param name="strPathInstalador">Ruta del instalador</param>
    ''' <param name="strNombreArchivoVersion">Nombre para el archivo de versión</param>
    ''' <returns>True si el archivo se generó con éxito o False en caso de error</returns>
    Public Function GenerarArchivoVersion_3_0_0(ByVal strPathInstalador As String, Optional ByVal strNombreArchivoVersion As String = "version.ini") As Boolean Implements IVelraNo_3_0_0.IHash.GenerarArchivoVersion
        Return GenerarArchivoVersion(strPathInstalador, strNombreArchivoVersion)
    End Function

    ''' <summary>
    ''' Calcula el hash SHA-1 de un archivo.
    ''' </summary>
    ''' <param name="strPath">Ruta del archivo</param>
    ''' <returns>Hash SHA-1</returns>
    Public Function ComputeSha1_3_0_1(ByVal strPath As String) As String Implements IVelraNo_3_0_1.IHash.ComputeSha1
        Return ComputeSha1(strPath)
    End Function

    ''' <summary>
    ''' Genera el archivo version.ini en el mismo directorio donde se encuentra el instalador.
    ''' </summary>
    ''' <param name="strPathInstalador">Ruta del instalador</param>
    ''' <param name="strNombreArchivoVersion">Nombre para el archivo de versión</param>
    ''' <returns>True si el archivo se generó con éxito o False en caso de error</returns>
    Public Function GenerarArchivoVersion_3_0_1(ByVal strPathInstalador As String, Optional ByVal strNombreArchivoVersion As String = "version.ini") As Boolean Implements IVelraNo_3_0_1.IHash.GenerarArchivoVersion
        Return GenerarArchivoVersion(strPathInstalador, strNombreArchivoVersion)
    End Function

    ''' <summary>
    ''' Calcula el hash SHA-1 de un archivo.
    ''' </summary>
    ''' <param name="strPath">Ruta del archivo</param>
    ''' <returns>Hash SHA-1</returns>
    Public Function ComputeSha1_3_0_2(ByVal strPath As String) As String Implements IVelraNo_3_0_2.IHash.ComputeSha1
        ' SHA-512 and the text hashes are reachable only through the 3_0_2 interface. The older
        ' interfaces offer only SHA-1 of a file and the version file.
        Return ComputeSha1(strPath)
    End Function

    ''' <summary>
    ''' Calcula el hash SHA-512 de un archivo.
    ''' </summary>
    ''' <param name="strPath">Ruta del archivo</param>
    ''' <returns>Hash SHA-512</returns>
    Public Function ComputeSha512_3_0_2(ByVal strPath As String) As String Implements IVelraNo_3_0_2.IHash.ComputeSha512
        Return ComputeSha512(strPath)
    End Function

    ''' <summary>
    ''' Genera el archivo version.ini en el mismo directorio donde se encuentra el instalador.
    ''' </summary>
    ''' <param name="strPathInstalador">Ruta del instalador</param>
    ''' <param name="strNombreArchivoVersion">Nombre para el archivo de versión</param>
    ''' <returns>True si el archivo se generó con éxito o False en caso de error</returns>
    Public Function GenerarArchivoVersion_3_0_2(ByVal strPathInstalador As String, Optional ByVal strNombreArchivoVersion As String = "version.ini") As Boolean Implements IVelraNo_3_0_2.IHash.GenerarArchivoVersion
        Return GenerarArchivoVersion(strPathInstalador, strNombreArchivoVersion)
    End Function

    ''' <summary>
    ''' Calcula el hash SHA-1 de una cadena de caracteres.
    ''' </summary>
    ''' <param name="strText">Texto</param>
    ''' <returns>Hash SHA-1 de la cadena de caracteres</returns>
    Public Function ComputeStringSha1_3_0_2(ByVal strText As String) As String Implements IVelraNo_3_0_2.IHash.ComputeStringSha1
        Return ComputeStringSha1(strText)
    End Function

    ''' <summary>
    ''' Calcula el hash SHA-512 de una cadena de caracteres.
    ''' </summary>
    ''' <param name="strText">Texto</param>
    ''' <returns>Hash SHA-512 de la cadena de caracteres</returns>
    Public Function ComputeStringSha512_3_0_2(ByVal strText As String) As String Implements IVelraNo_3_0_2.IHash.ComputeStringSha512
        Return ComputeStringSha512(strText)
    End Function

    ''' <summary>
    ''' This runs on every COM activation, so each client object gets its own VelraNo.ClsHash.
    ''' </summary>
    Public Sub New()
        _obj = New VelraNo.ClsHash
    End Sub

    ' <summary>
    ' Calcula el hash SHA-1 de un archivo.
    ' </summary>
    ' <param name="strPath">Ruta del archivo</param>
    ' <returns>Hash SHA-1</returns>
    Public Function ComputeSha1(ByVal strPath As String) As String
        ' All SHA-1 file entry points end here, so change hashing behaviour in this method rather
        ' than in the versioned wrappers. The path is passed on unchecked, so a null or empty
        ' value reaches VelraNo as given.
        Return _obj.ComputeSha1(strPath)
    End Function

    ' <summary>
    ' Calcula el hash SHA-512 de un archivo.
    ' </summary>
    ' <param name="strPath">Ruta del archivo</param>
    ' <returns>Hash SHA-512</returns>
    Public Function ComputeSha512(ByVal strPath As String) As String
        Return _obj.ComputeSha512(strPath)
    End Function

    'Genera el archivo version.ini en el mismo directorio donde se encuentra el instalador.
    ' <param name="strPathInstalador">
    ' Ruta del instalador
    ' </param>
    ' <param name="strNombreArchivoVersion">
    ' Nombre para el archivo de versión
    ' </param>
    ' <returns>True si el archivo se generó con éxito o False en caso de error</returns>
    Public Function GenerarArchivoVersion(ByVal strPathInstalador As String, Optional ByVal strNombreArchivoVersion As String = "version.ini") As Boolean
        ' Both arguments pass through unchanged. This layer adds no check on the installer path or
        ' the file name.
        Return _obj.GenerarArchivoVersion(strPathInstalador, strNombreArchivoVersion)
    End Function

    ' <summary>
    ' Calcula el hash SHA-1 de una cadena de caracteres.
    ' </summary>
    ' <param name="strText">Texto</param>
    ' <returns>Hash SHA-1 de la cadena de caracteres</returns>
    Public Function ComputeStringSha1(ByVal strText As String) As String
        ' Only ComputeStringSha1_3_0_2 reaches this method from the versioned interfaces.
        Return _obj.ComputeStringSha1(strText)
    End Function

    ' <summary>
    ' Calcula el hash SHA-512 de una cadena de caracteres.
    ' </summary>
    ' <param name="strText">Texto</param>
    ' <returns>Hash SHA-512 de la cadena de caracteres</returns>
    Public Function ComputeStringSha512(ByVal strText As String) As String
        Return _obj.ComputeStringSha512(strText)
    End Function

End Class
