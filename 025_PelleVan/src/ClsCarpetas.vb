Option Compare Text

''' <summary>
''' Base of the folder sets (ClsCarpetasENotarnet, ClsCarpetasIdentidad, ClsCarpetasPolizas,
''' CarpetasSegundasCopias): the folders they share, access to a folder by name and the check that
''' the folders marked with ImportanciaCarpeta are configured and exist.
''' </summary>
Public MustInherit Class ClsCarpetas

    Private _inis As ClsInisNotarnet = Nothing

    Friend Sub New(ByVal inisNotarnet As ClsInisNotarnet)
        _inis = inisNotarnet
    End Sub

    'Carpeta de windows
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Public Overridable ReadOnly Property Windows() As String
        Get
            Return System.Environment.GetEnvironmentVariable("windir")
        End Get
    End Property

    'Carpeta de textos
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Public Overridable Property Textos() As String
        Get
            Return _inis.Notarnet.Otros.RutaConsejo
        End Get
        Set(ByVal value As String)
            _inis.Notarnet.Otros.RutaConsejo = value
        End Set
    End Property

    'Carpeta de textos de inicio de Word: Startup-Path de las opciones de Word del usuario, si no
    'Textos\Inicio, si no la que da Word
    <ImportanciaCarpeta(ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError)> _
    Public Overridable Property TextosInicioWord() As String
        Get
            Try
                Dim val As String = CStr(Microsoft.Win32.Registry.GetValue(ClaveOpcionesWord(), "Startup-Path", ""))
                If val <> "" Then Return val
            Catch ex As Exception
            End Try
            Dim d As String = System.IO.Path.Combine(Me.Textos, "Inicio")
            If System.IO.Directory.Exists(d) Then Return d
            Try
                Dim objApp As Object = Interaction.CreateObject("Word.Application")
                d = objApp.StartupPath
                objApp.Quit()
                Return d
            Catch ex As Exception
                Return ""
            End Try
        End Get
        Set(ByVal value As String)
            Microsoft.Win32.Registry.SetValue(ClaveOpcionesWord(), "Startup-Path", value)
        End Set
    End Property

    ''' <summary>
    ''' The key of Word's options under the current user for the installed Word's version (its two
    ''' first numbers, as in Office\16.0). Throws when Word or its version is not found.
    ''' </summary>
    Private Shared Function ClaveOpcionesWord() As String
        Dim path As String = New DalneRel.ClsPath().RutaWinWordExe
        If Not System.IO.File.Exists(path) Then
            Throw New System.Exception("La aplicación Microsoft Word (WinWord.exe) no se encuentra en la ubicación indicada por el registro")
        End If
        Dim matches = System.Text.RegularExpressions.Regex.Matches(System.Diagnostics.FileVersionInfo.GetVersionInfo(path).ProductVersion, "\d+")
        If matches.Count = 0 Then
            Throw New System.Exception("No se ha podido identificar la versión de Microsoft Word instalada en el sistema")
        End If
        Dim version As String = matches(0).Value
        If matches.Count > 1 Then version &= "." & matches(1).Value
        Return Microsoft.Win32.Registry.CurrentUser.ToString() & "\Software\Microsoft\Office\" & version & "\Word\Options"
    End Function

    ' Devuelve o asigna el valor de la propiedad que contiene el nombre de la carpeta pasada por parámetro
    Default Public Overridable Property Carpeta(ByVal strNombre As String) As String
        Get
            If strNombre Is Nothing Then Throw New System.ArgumentNullException("strNombre", "El argumento no puede ser null o nothing")
            Dim p As System.Reflection.PropertyInfo = PropiedadCarpeta(strNombre)
            If p Is Nothing Then Return Nothing
            Return CStr(p.GetValue(Me, Nothing))
        End Get
        Set(ByVal value As String)
            Dim p As System.Reflection.PropertyInfo = PropiedadCarpeta(strNombre)
            If p IsNot Nothing Then p.SetValue(Me, value, Nothing)
        End Set
    End Property

    Private Function PropiedadCarpeta(ByVal strNombre As String) As System.Reflection.PropertyInfo
        For Each p As System.Reflection.PropertyInfo In Me.GetType.GetProperties()
            If p.Name = strNombre AndAlso p.PropertyType Is GetType(String) AndAlso p.GetIndexParameters.Length = 0 Then Return p
        Next
        Return Nothing
    End Function

    'Obtiene el array de carpetas existentes
    Public Overridable ReadOnly Property Carpetas_ComoArray() As String()
        Get
            Dim result As New List(Of String)
            For Each p As System.Reflection.PropertyInfo In Me.GetType.GetProperties()
                If p.PropertyType Is GetType(String) AndAlso p.GetIndexParameters.Length <= 0 Then result.Add(p.Name)
            Next
            Return result.ToArray
        End Get
    End Property

    'Obtiene la lista de carpetas existentes
    Public Overridable ReadOnly Property Carpetas_ComoLista(Optional ByVal strSeparador As String = ";") As String
        Get
            If strSeparador Is Nothing Then strSeparador = ";"
            Return String.Join(strSeparador, Carpetas_ComoArray)
        End Get
    End Property

    ''' <summary>
    ''' Adds to the list of its importance a message for each folder of objCarpetas marked with
    ''' ImportanciaCarpeta that is not configured or does not exist. True when resultError is empty.
    ''' </summary>
    Protected Overridable Function VerificarCarpetasNoIU(ByVal objCarpetas As Object, ByRef resultError As List(Of String), ByRef resultAviso As List(Of String), ByRef resultIgnorar As List(Of String)) As Boolean
        For Each p As System.Reflection.PropertyInfo In objCarpetas.GetType.GetProperties()
            Dim attrs() As Object = p.GetCustomAttributes(GetType(ImportanciaCarpetaAttribute), True)
            If attrs.Length > 0 AndAlso p.GetIndexParameters.Length = 0 Then
                Dim coleccion As List(Of String) = resultIgnorar
                Select Case DirectCast(attrs(0), ImportanciaCarpetaAttribute).ImportanciaCarpeta
                    Case ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError
                        coleccion = resultError
                    Case ImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso
                        coleccion = resultAviso
                End Select
                Dim ruta As String = CStr(p.GetValue(objCarpetas, Nothing))
                If ruta = "" Then
                    coleccion.Add("El directorio " & objCarpetas.GetType.Name & "." & p.Name & " no está configurado")
                ElseIf Not System.IO.Directory.Exists(ruta) Then
                    coleccion.Add("El directorio " & objCarpetas.GetType.Name & "." & p.Name & " no existe o no es accesible: " & ruta)
                End If
            End If
        Next
        Return (resultError.Count = 0)
    End Function

    'Verifica que las carpetas estén configuradas y existan.
    'resultError, resultAviso y resultIgnorar son Nothing si no hay elementos para cada categoría
    'Devuelve True si no hay errores
    Public MustOverride Function VerificarCarpetasNoIU(ByRef resultError() As String, ByRef resultAviso() As String, ByRef resultIgnorar() As String) As Boolean

    'Verifica las carpetas y muestra los errores y avisos encontrados
    Public Overridable Function VerificarCarpetas() As Boolean
        Dim resultError() As String = Nothing
        Dim resultAviso() As String = Nothing
        Dim resultIgnorar() As String = Nothing
        Dim r As Boolean = Me.VerificarCarpetasNoIU(resultError, resultAviso, resultIgnorar)

        Dim mensaje As New System.Text.StringBuilder("")
        If resultError IsNot Nothing Then
            mensaje.Append("ERRORES encontrados al verificar las carpetas de la configuración:" & vbCrLf)
            For Each elem As String In resultError
                mensaje.Append(vbCrLf & "*" & elem)
            Next
        End If
        If resultAviso IsNot Nothing Then
            If resultError IsNot Nothing Then mensaje.Append(vbCrLf & vbCrLf)
            mensaje.Append("AVISOS encontrados al verificar las carpetas de la configuración")
            mensaje.Append(If(resultError Is Nothing, ". El proceso continuará normalmente una vez mostrados:", ":") & vbCrLf)
            For Each elem As String In resultAviso
                mensaje.Append(vbCrLf & "*" & elem)
            Next
        End If
        If mensaje.Length > 0 Then MsgBox(mensaje.ToString, MsgBoxStyle.Critical)
        Return r
    End Function

End Class
