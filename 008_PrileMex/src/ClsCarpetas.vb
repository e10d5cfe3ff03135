Option Compare Text

Imports System.IO
Imports System.Reflection

''' <summary>
''' Base of the folder sets (ClsCarpetasENotarnet, ClsCarpetasPolizas, ClsCarpetasIdentidad): the
''' folders every set shares, the folder lookup by name and the check of the folders. Each folder
''' property is checked with the IImportanciaCarpeta level that its interface gives it.
''' </summary>
Public MustInherit Class ClsCarpetas
    Implements IPrileMex.ICarpetas

    Private _inis As ClsInisNotarnet = Nothing

    Friend Sub New(ByVal inisNotarnet As ClsInisNotarnet)
        _inis = inisNotarnet
    End Sub

    ' Carpeta de windows
    Public Overridable ReadOnly Property Windows() As String
        Get
            Return System.Environment.GetEnvironmentVariable("windir")
        End Get
    End Property

    ' Carpeta de textos
    Public Overridable Property Textos() As String
        Get
            Return _inis.Notarnet.Otros.RutaConsejo
        End Get
        Set(ByVal value As String)
            _inis.Notarnet.Otros.RutaConsejo = value
        End Set
    End Property

    ''' <summary>
    ''' Word's startup folder: Word's Startup-Path in the user's registry, else Textos\Inicio when it
    ''' exists, else the StartupPath of Word itself ("" when Word can't be had). It is written to the
    ''' registry of this PC.
    ''' </summary>
    Public Overridable Property TextosInicioWord() As String
        Get
            Try
                Dim valor As String = CStr(Microsoft.Win32.Registry.GetValue(ClaveOpcionesWord(), "Startup-Path", ""))
                If valor <> "" Then Return valor
            Catch ex As Exception
            End Try
            Dim d As String = Path.Combine(Me.Textos, "Inicio")
            If Directory.Exists(d) Then Return d
            Try
                Dim objApp As Object = Activator.CreateInstance(Type.GetTypeFromProgID("Word.Application"))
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
    ''' The Options key of the installed Word, by the first two numbers of WinWord.exe's version.
    ''' </summary>
    Private Function ClaveOpcionesWord() As String
        Dim strWinWord As String = New ClsVelraNoFactory().NewClsPath().RutaWinWordExe
        If Not File.Exists(strWinWord) Then
            Throw New System.Exception("La aplicación Microsoft Word (WinWord.exe) no se encuentra en la ubicación indicada por el registro")
        End If
        Dim partes() As String = FileVersionInfo.GetVersionInfo(strWinWord).ProductVersion.Split("."c)
        Dim version As String = partes(0) & If(partes.Length > 1, "." & partes(1), "")
        Return Microsoft.Win32.Registry.CurrentUser.ToString() & "\Software\Microsoft\Office\" & version & "\Word\Options"
    End Function

    Private Function PropiedadesCarpeta() As IEnumerable(Of PropertyInfo)
        Return Me.GetType.GetProperties(BindingFlags.Instance Or BindingFlags.Public)
    End Function

    ' Devuelve o asigna la carpeta cuya propiedad tiene el nombre indicado (Nothing si no hay ninguna)
    Public Overridable Property Carpeta(ByVal strNombre As String) As String Implements IPrileMex.ICarpetas.Carpeta
        Get
            If strNombre Is Nothing Then Throw New System.ArgumentNullException("strNombre", "El argumento no puede ser null o nothing")
            For Each p As PropertyInfo In PropiedadesCarpeta()
                If p.Name = strNombre AndAlso p.PropertyType Is GetType(String) AndAlso p.GetIndexParameters.Length = 0 Then
                    Return CStr(p.GetValue(Me, Nothing))
                End If
            Next
            Return Nothing
        End Get
        Set(ByVal value As String)
            For Each p As PropertyInfo In PropiedadesCarpeta()
                If p.Name = strNombre AndAlso p.PropertyType Is GetType(String) AndAlso p.GetIndexParameters.Length = 0 Then
                    p.SetValue(Me, value, Nothing)
                    Exit Property
                End If
            Next
        End Set
    End Property

    ' Nombres de las carpetas (propiedades String sin parámetros)
    Public Overridable ReadOnly Property Carpetas_ComoArray() As String() Implements IPrileMex.ICarpetas.Carpetas_ComoArray
        Get
            Dim result As New List(Of String)
            For Each p As PropertyInfo In PropiedadesCarpeta()
                If p.PropertyType Is GetType(String) AndAlso p.GetIndexParameters.Length = 0 Then
                    result.Add(p.Name)
                End If
            Next
            Return result.ToArray
        End Get
    End Property

    Public Overridable ReadOnly Property Carpetas_ComoLista(Optional ByVal strSeparador As String = ";") As String Implements IPrileMex.ICarpetas.Carpetas_ComoLista
        Get
            If strSeparador Is Nothing Then strSeparador = ";"
            Return String.Join(strSeparador, Carpetas_ComoArray)
        End Get
    End Property

    ''' <summary>
    ''' Adds to the list of its level each folder of objCarpetas that is not configured or does not
    ''' exist; the level is the IImportanciaCarpeta of the property in the interfaces objCarpetas
    ''' implements. True when the error list is empty.
    ''' </summary>
    Protected Overridable Function VerificarCarpetasNoIU(ByVal objCarpetas As Object, ByRef resultError As List(Of String), ByRef resultAviso As List(Of String), ByRef resultIgnorar As List(Of String)) As Boolean
        Dim vistas As New List(Of String)
        For Each interfaz As Type In objCarpetas.GetType.GetInterfaces
            For Each p As PropertyInfo In interfaz.GetProperties
                Dim attrs() As Object = p.GetCustomAttributes(GetType(IPrileMex.IImportanciaCarpetaAttribute), True)
                If attrs.Length = 0 OrElse vistas.Contains(p.Name) Then Continue For
                vistas.Add(p.Name)
                Dim coleccion As List(Of String) = resultIgnorar
                Select Case DirectCast(attrs(0), IPrileMex.IImportanciaCarpetaAttribute).ImportanciaCarpeta
                    Case IPrileMex.IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarError
                        coleccion = resultError
                    Case IPrileMex.IImportanciaCarpetaAttribute.ImportanciaCarpetaEnum.GenerarAviso
                        coleccion = resultAviso
                End Select
                Dim ruta As String = CStr(p.GetValue(objCarpetas, Nothing))
                If ruta = "" Then
                    coleccion.Add("El directorio " & objCarpetas.GetType.Name & "." & p.Name & " no está configurado")
                ElseIf Not Directory.Exists(ruta) Then
                    coleccion.Add("El directorio " & objCarpetas.GetType.Name & "." & p.Name & " no existe o no es accesible: " & ruta)
                End If
            Next
        Next
        Return resultError.Count = 0
    End Function

    ''' <summary>
    ''' Checks this set's folders. Each result is Nothing when its level has no message.
    ''' </summary>
    Public Overridable Function VerificarCarpetasNoIU(ByRef resultError() As String, ByRef resultAviso() As String, ByRef resultIgnorar() As String) As Boolean
        Dim lstError As New List(Of String)
        Dim lstAviso As New List(Of String)
        Dim lstIgnorar As New List(Of String)
        VerificarCarpetasNoIU(Me, lstError, lstAviso, lstIgnorar)
        resultError = If(lstError.Count = 0, Nothing, lstError.ToArray)
        resultAviso = If(lstAviso.Count = 0, Nothing, lstAviso.ToArray)
        resultIgnorar = If(lstIgnorar.Count = 0, Nothing, lstIgnorar.ToArray)
        Return lstError.Count = 0
    End Function

    ''' <summary>
    ''' Checks the folders and shows the errors and warnings found. True when there is no error.
    ''' </summary>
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
        If mensaje.Length > 0 Then
            MsgBox(mensaje.ToString, MsgBoxStyle.Critical)
        End If
        Return r
    End Function
End Class
