' Exposes file operations to COM clients through the Archivos class. The class creates one
' ClsArchivos in its constructor and forwards every call to it. Most members pass their arguments
' and results through unchanged. The three selection methods all call the same SeleccionarArchivo
' and differ only in their default filter. GetFileInfo and SetFileInfo translate between the
' COM-visible InfoArchivo and the nested ClsArchivos.InfoArchivo by reflection, so both types must
' keep matching property names and types for values to cross.
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic
Imports VelraNo

''' <summary>
''' ComClass registers the class with COM under the three constants below. Changing any of them
''' after registration breaks COM clients bound to the old identifiers.
''' </summary>
<ComClass(Archivos.ClassId, Archivos.InterfaceId, Archivos.EventsId)> _
Public Class Archivos

#Region "GUID de COM"
    Public Const ClassId As String = "0f925a92-98b7-4af2-bb49-253d0f13ba43"
    Public Const InterfaceId As String = "8fb4b88a-0477-4a30-a2a6-f259a3792e19"
    Public Const EventsId As String = "c939feaa-67c1-4395-a243-2fccd6a113d4"
#End Region

    ''' <summary>
    ''' A single inner instance is created in New and used by every method, so any state it keeps
    ''' lasts across calls on the same Archivos.
    ''' </summary>
    Private _obj As ClsArchivos
    ''' <summary>
    ''' Inicializo
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        _obj = New ClsArchivos
    End Sub


    Function Existe(ByVal strPath As String) As Boolean
        Return _obj.Existe(strPath)
    End Function
    Function GenerarRutaTemp(Optional ByVal strCarpeta As String = Nothing) As String
        Return _obj.GenerarRutaTemp(strCarpeta)
    End Function
    Function MoverArchivo(ByVal strPathOrigen As String, ByVal strPathDestino As String, Optional ByVal bConfirmarOperacion As Boolean = True) As Boolean
        Return _obj.MoverArchivo(strPathOrigen, strPathDestino, bConfirmarOperacion)
    End Function
    ''' <summary>
    ''' mensajeError is ByRef Object, so a value the inner call assigns to it is seen in the
    ''' caller's variable.
    ''' </summary>
    Function RenombrarArchivo(ByVal oldName As String, ByVal newName As String, Optional ByRef mensajeError As Object = Nothing) As Boolean
        Return _obj.RenombrarArchivo(oldName, newName, mensajeError)

    End Function
    Function CopiarArchivo(ByVal strPathOrigen As String, ByVal strPathDestino As String, Optional ByVal bConfirmarOperacion As Boolean = True) As Boolean
        Return _obj.CopiarArchivo(strPathOrigen, strPathDestino, bConfirmarOperacion)
    End Function

    Function IniciarAplicacionDocumento(ByVal strRutaDoc As String, Optional ByRef strMensajeError As String = Nothing) As Boolean
        Return _obj.IniciarAplicacionDocumento(strRutaDoc, strMensajeError)
    End Function


    ''' <summary>
    ''' Filter strings use the file-dialog format of description|pattern pairs. Several patterns
    ''' inside one pair are separated by semicolons, as in the Word and Access presets below.
    ''' </summary>
    Function SeleccionarArchivo(ByVal strDirectorioInicial As String, Optional ByVal fileTypeFilter As String = "All Files(*.*)|*.*", Optional ByVal strTitulo As String = "") As String
        Return _obj.SeleccionarArchivo(strDirectorioInicial, fileTypeFilter, strTitulo)
    End Function
    Function SeleccionarDocumentoWord(ByVal strDirectorioInicial As String, Optional ByVal fileTypeFilter As String = "Documentos de Word (*.Doc?)|*.doc;*.docx|Todos los archivos(*.*)|*.*", Optional ByVal strTitulo As String = "") As String
        Return _obj.SeleccionarArchivo(strDirectorioInicial, fileTypeFilter, strTitulo)

    End Function
    Function SeleccionarBasedatosAccess(ByVal strDirectorioInicial As String, Optional ByVal fileTypeFilter As String = "Archivos MS Access|*.mdb;*.accdb|Todos los archivos(*.*)|", Optional ByVal strTitulo As String = "") As String
        Return _obj.SeleccionarArchivo(strDirectorioInicial, fileTypeFilter, strTitulo)

    End Function
    ''' <summary>
    ''' Fills result from t through the reflection helper, then sets SizeInBytes separately through
    ''' CStr. For example, a size of 2048 arrives as "2048".
    ''' </summary>
    Function GetFileInfo(ByVal filepath As String) As InfoArchivo
        Dim t As ClsArchivos.InfoArchivo = _obj.GetFileInfo(filepath)
        Dim result As New InfoArchivo
        ReflectionUtility.CopyIntegralPropertiesWithExactNameAndType(t, result)
        result.SizeInBytes = CStr(t.SizeInBytes)
        Return result
    End Function
    ''' <summary>
    ''' Builds a fresh inner InfoArchivo and fills it only through the reflection helper. Unlike
    ''' GetFileInfo, there is no separate SizeInBytes step in this direction.
    ''' </summary>
    Function SetFileInfo(ByVal fInfo As InfoArchivo) As Boolean
        Dim t As New ClsArchivos.InfoArchivo
        ReflectionUtility.CopyIntegralPropertiesWithExactNameAndType(fInfo, t)
        Return _obj.SetFileInfo(t)
    End Function


End Class
