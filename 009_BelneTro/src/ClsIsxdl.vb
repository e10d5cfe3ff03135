Option Strict On
Option Explicit On
Imports IBelneTro
Imports IVelraNo_3_0_0
Imports IVelraNo_3_0_1
Imports IVelraNo_3_0_2

''' <summary>
''' This is the COM wrapper over VelraNo.ClsIsxdl for a list of files to download plus
''' single-file downloads. Each client interface version has its own entry points, which forward to
''' the unversioned methods.
''' </summary>
<ComClass(ClsIsxdl.ClassId, ClsIsxdl.InterfaceId, ClsIsxdl.EventsId)> _
Public Class ClsIsxdl
    Implements IBelneTro.ClsIsxdl, IVelraNo_3_0_0.IIsxdl, IVelraNo_3_0_1.IIsxdl, IVelraNo_3_0_2.IIsxdl

	''' <summary>
	''' COM clients locate this class by these GUIDs. Changing them breaks clients already
	''' registered against the old values.
	''' </summary>
	Public Const ClassId As String = "EAD394AA-8396-4EFC-BA7B-96D5C644EBF9"
	Public Const InterfaceId As String = "4B8C1C65-C073-4895-AE1C-E6B6156DAD24"
	Public Const EventsId As String = "40779C50-53B4-4EA3-AB04-02C32E836CFA"
	''' <summary>
	''' This class keeps no list of its own, and every call goes to this one object. AddFile,
	''' ClearFiles and DownloadFiles must therefore be called on the same wrapper instance to act on
	''' the same files.
	''' </summary>
	Dim _obj As VelraNo.ClsIsxdl

    ''' <summary>
    ''' Agrega el archivo a descargar.
    ''' </summary>
    ''' <param name="strUrl">Dirección del archivo que se va a descargar.</param>
    ''' <param name="strPath">Ruta donde se guardará el archivo que se va a descargar.</param>
    Public Sub AddFile_2_0_1(ByVal strUrl As String, ByVal strPath As String) Implements IBelneTro.ClsIsxdl.AddFile
        ' The URL and path are not checked in this layer, so null or empty values reach
        ' VelraNo as given.
        Call AddFile(strUrl, strPath)
    End Sub

    ''' <summary>
    ''' Elimina el arreglo de archivos que se van a descargar.
    ''' </summary>
    Public Sub ClearFiles_2_0_1() Implements IBelneTro.ClsIsxdl.ClearFiles
        Call ClearFiles()
    End Sub

    ''' <summary>
    '''Descarga el archivo que se encuentra en la dirección indicada en el parámetro strUrl en la ruta indicada por el parámetro strPath.
    ''' </summary>
    ''' <param name="strUrl">Dirección del archivo que se va a descargar</param>
    ''' <param name="strPath">Ruta donde se guardará el archivo descargado</param>
    ''' <returns>True en caso de éxito o false en caso de error</returns>
    Public Function DescargarArchivo_2_0_1(ByVal strUrl As String, ByVal strPath As String) As Boolean Implements IBelneTro.ClsIsxdl.DescargarArchivo
        Return DescargarArchivo(strUrl, strPath)
    End Function

    ''' <summary>
    ''' Descarga los archivos que se encuentran en el arreglo de archivos.
    ''' </summary>
    ''' <returns>True en caso de éxito o false en caso de error</returns>
    Public Function DownloadFiles_2_0_1() As Boolean Implements IBelneTro.ClsIsxdl.DownloadFiles
        Return DownloadFiles()
    End Function

    ''' <summary>
    ''' Determina las opciones para el componente.
    ''' </summary>
    ''' <param name="OptionId">Opción que se va a establecer.</param>
    ''' <param name="strValue">Valor requerido para la opción indicada.</param>
    ''' <returns>True en caso de éxito o false en caso de error</returns>
    Public Function SetOption_2_0_1(ByVal OptionId As IBelneTro.EnumIdxdlOption, ByVal strValue As String) As Boolean Implements IBelneTro.ClsIsxdl.SetOption
        ' CType between two enum types keeps the numeric value, so IBelneTro.EnumIdxdlOption
        ' members map to this class's EnumIdxdlOption by number, not by name. Each version's enum
        ' must keep the same values, and an undefined value passes through without error.
        Return SetOption(CType(OptionId, EnumIdxdlOption), strValue)
    End Function

    ''' <summary>
    ''' Agrega el archivo a descargar.
    ''' </summary>
    ''' <param name="strUrl">Dirección del archivo que se va a descargar.</param>
    ''' <param name="strPath">Ruta donde se guardará el archivo que se va a descargar.</param>
    Public Sub AddFile_3_0_0(ByVal strUrl As String, ByVal strPath As String) Implements IVelraNo_3_0_0.IIsxdl.AddFile
        Call AddFile(strUrl, strPath)
    End Sub

    ''' <summary>
    ''' Elimina el arreglo de archivos que se van a descargar.
    ''' </summary>
    Public Sub ClearFiles_3_0_0() Implements IVelraNo_3_0_0.IIsxdl.ClearFiles
        Call ClearFiles()
    End Sub

    ''' <summary>
    '''Descarga el archivo que se encuentra en la dirección indicada en el parámetro strUrl en la ruta indicada por el parámetro strPath.
    ''' </summary>
    ''' <param name="strUrl">Dirección del archivo que se va a descargar</param>
    ''' <param name="strPath">Ruta donde se guardará el archivo descargado</param>
    ''' <returns>True en caso de éxito o false en caso de error</returns>
    Public Function DescargarArchivo_3_0_0(ByVal strUrl As String, ByVal strPath As String) As Boolean Implements IVelraNo_3_0_0.IIsxdl.DescargarArchivo
        Return DescargarArchivo(strUrl, strPath)
    End Function

    ''' <summary>
    ''' Descarga los archivos que se encuentran en el arreglo de archivos.
    ''' </summary>
    ''' <returns>True en caso de éxito o false en caso de error</returns>
    Public Function DownloadFiles_3_0_0() As Boolean Implements IVelraNo_3_0_0.IIsxdl.DownloadFiles
        Return DownloadFiles()
    End Function

    ''' <summary>
    ''' Determina las opciones para el componente.
    ''' </summary>
    ''' <param name="OptionId">Opción que se va a establecer.</param>
    ''' <param name="strValue">Valor requerido para la opción indicada.</param>
    ''' <returns>True en caso de éxito o false en caso de error</returns>
    Public Function SetOption_3_0_0(ByVal OptionId As IVelraNo_3_0_0.EnumIdxdlOption, ByVal strValue As String) As Boolean Implements IVelraNo_3_0_0.IIsxdl.SetOption
        ' The same numeric mapping applies from the 3_0_0 enum. A member added or renumbered there
        ' without a matching value here selects a different option.
        Return SetOption(CType(OptionId, EnumIdxdlOption), strValue)
    End Function

    ''' <summary>
    ''' Agrega el archivo a descargar.
    ''' </summary>
    ''' <param name="strUrl">Dirección del archivo que se va a descargar.</param>
    ''' <param name="strPath">Ruta donde se guardará el archivo que se va a descargar.</param>
    Public Sub AddFile_3_0_1(ByVal strUrl As String, ByVal strPath As String) Implements IVelraNo_3_0_1.IIsxdl.AddFile
        Call AddFile(strUrl, strPath)
    End Sub

    ''' <summary>
    ''' Elimina el arreglo de archivos que se van a descargar.
    ''' </summary>
    Public Sub ClearFiles_3_0_1() Implements IVelraNo_3_0_1.IIsxdl.ClearFiles
        Call ClearFiles()
    End Sub

    ''' <summary>
    '''Descarga el archivo que se encuentra en la dirección indicada en el parámetro strUrl en la ruta indicada por el parámetro strPath.
    ''' </summary>
    ''' <param name="strUrl">Dirección del archivo que se va a descargar</param>
    ''' <param name="strPath">Ruta donde se guardará el archivo descargado</param>
    ''' <returns>True en caso de éxito o false en caso de error</returns>
    Public Function DescargarArchivo_3_0_1(ByVal strUrl As String, ByVal strPath As String) As Boolean Implements IVelraNo_3_0_1.IIsxdl.DescargarArchivo
        Return DescargarArchivo(strUrl, strPath)
    End Function

    ''' <summary>
    ''' Descarga los archivos que se encuentran en el arreglo de archivos.
    ''' </summary>
    ''' <returns>True en caso de éxito o false en caso de error</returns>
    Public Function DownloadFiles_3_0_1() As Boolean Implements IVelraNo_3_0_1.IIsxdl.DownloadFiles
        Return DownloadFiles()
    End Function

    ''' <summary>
    ''' Determina las opciones para el componente.
    ''' </summary>
    ''' <param name="OptionId">Opción que se va a establecer.</param>
    ''' <param name="strValue">Valor requerido para la opción indicada.</param>
    ''' <returns>True en caso de éxito o false en caso de error</returns>
    Public Function SetOption_3_0_1(ByVal OptionId As IVelraNo_3_0_1.EnumIdxdlOption, ByVal strValue As String) As Boolean Implements IVelraNo_3_0_1.IIsxdl.SetOption
        ' The conversion is numeric, as in the other versions, so the 3_0_1 enum must stay
        ' value-aligned with this class's enum.
        Return SetOption(CType(OptionId, EnumIdxdlOption), strValue)
    End Function

	Public Sub New()
	    ' Each COM activation gets its own VelraNo.ClsIsxdl, so two wrapper objects never
	    ' share _obj.
	    _obj = New VelraNo.ClsIsxdl
	End Sub

	'Descarga el archivo que se encuentra en la dirección infidicada en el parámetro strUrl en la ruta indicada por el parámetro strPath
	Public Function DescargarArchivo(ByVal strUrl As String, ByVal strPath As String) As Boolean
	    ' This method downloads one URL to one path directly. It does not call AddFile or
	    ' DownloadFiles in this class.
	    Return _obj.DescargarArchivo(strUrl, strPath)
	End Function

	'Elimina el arreglo de archivos que se van a descargar.
	Public Sub ClearFiles()
        Call _obj.ClearFiles()
	End Sub

    ''' <summary>
    ''' Sets an option for ClsIsxdl class
    ''' </summary>
    ''' <param name="OptionId">Option to set</param>
    ''' <param name="strValue">Value to set option to</param>
    Public Function SetOption(ByVal OptionId As EnumIdxdlOption, ByVal strValue As String) As Boolean
        ' This is a second conversion, again by numeric value, into VelraNo's enum. All the
        ' enums involved must agree numerically for an option to reach VelraNo as the caller
        ' meant it.
        Return _obj.SetOption(CType(OptionId, VelraNo.ClsIsxdl.EnumIdxdlOption), strValue)
    End Function

    'Agrega el archivo a descargar
    Public Sub AddFile(ByVal strUrl As String, ByVal strPath As String)
        ' The arguments go straight to _obj. The list that DownloadFiles works through and
        ' ClearFiles empties is therefore only the one held by this wrapper's _obj.
        Call _obj.AddFile(strUrl, strPath)
    End Sub

    'Descarga los archivos que se encuentran en el arreglo de archivos
    Public Function DownloadFiles() As Boolean
        ' The result is a single Boolean for the whole list, so a caller cannot tell from it which
        ' file failed.
        Return _obj.DownloadFiles()
    End Function

    ''' <summary>
    ''' Agrega el archivo a descargar.
    ''' </summary>
    ''' <param name="strUrl">Dirección del archivo que se va a descargar.</param>
    ''' <param name="strPath">Ruta donde se guardará el archivo que se va a descargar.</param>
    Public Sub AddFile_3_0_2(ByVal strUrl As String, ByVal strPath As String) Implements IVelraNo_3_0_2.IIsxdl.AddFile
        Call AddFile(strUrl, strPath)
    End Sub

    ''' <summary>
    ''' Elimina el arreglo de archivos que se van a descargar.
    ''' </summary>
    Public Sub ClearFiles_3_0_2() Implements IVelraNo_3_0_2.IIsxdl.ClearFiles
        Call ClearFiles()
    End Sub

    ''' <summary>
    '''Descarga el archivo que se encuentra en la dirección indicada en el parámetro strUrl en la ruta indicada por el parámetro strPath.
    ''' </summary>
    ''' <param name="strUrl">Dirección del archivo que se va a descargar</param>
    ''' <param name="strPath">Ruta donde se guardará el archivo descargado</param>
    ''' <returns>True en caso de éxito o false en caso de error</returns>
    Public Function DescargarArchivo_3_0_2(ByVal strUrl As String, ByVal strPath As String) As Boolean Implements IVelraNo_3_0_2.IIsxdl.DescargarArchivo
        Return DescargarArchivo(strUrl, strPath)
    End Function

    ''' <summary>
    ''' Descarga los archivos que se encuentran en el arreglo de archivos.
    ''' </summary>
    ''' <returns>True en caso de éxito o false en caso de error</returns>
    Public Function DownloadFiles_3_0_2() As Boolean Implements IVelraNo_3_0_2.IIsxdl.DownloadFiles
        Return DownloadFiles()
    End Function

    ''' <summary>
    ''' Determina las opciones para el componente.
    ''' </summary>
    ''' <param name="OptionId">Opción que se va a establecer.</param>
    ''' <param name="strValue">Valor requerido para la opción indicada.</param>
    ''' <returns>True en caso de éxito o false en caso de error</returns>
    Public Function SetOption_3_0_2(ByVal OptionId As IVelraNo_3_0_2.EnumIdxdlOption, ByVal strValue As String) As Boolean Implements IVelraNo_3_0_2.IIsxdl.SetOption
        ' The conversion is numeric, as in the other versions, so the 3_0_2 enum must stay
        ' value-aligned with this class's enum.
        Return SetOption(CType(OptionId, EnumIdxdlOption), strValue)
    End Function


End Class
