' Builds and splits Windows paths as plain strings. Combinar2 is the joining core:
' CombinarDirArchExt, UnirPaths and ComponerRuta all call it, so changing how it places separators
' changes them all. DescomponerRuta splits a path into a ClsPathItems of drive, folder, name and
' extension, and ComponerRuta rebuilds a path from those parts. For example, "C:\a\b\f.txt" splits
' into "C:\", "a\b", "f" and "txt" and joins back to the same text. Other members add or drop a
' trailing backslash and read the locations of the Word and Access executables from the registry.
Option Compare Text
<System.Runtime.InteropServices.ComVisible(True), ComClass(ClsPath.ClassId, ClsPath.InterfaceId, ClsPath.EventsId)>
Public Class ClsPath

#Region "*** Propiedades y Eventos para COM. No tocar. **************************************"
    Public Const ClassId As String = "6d551397-c7cd-4159-93e3-7d5b305f25fb"
    Public Const InterfaceId As String = "6c421e62-4ba5-47d5-a1a9-ec6cb7cecd63"
    Public Const EventsId As String = "bcc87478-855b-4a83-903a-921a46f1430f"

#End Region

#Region "Inicializacion"
#End Region

#Region "Destrucción"
#End Region

#Region "Métodos"


    ''' <summary>
    ''' Nothing counts as "", and an empty side returns the other side unchanged. Otherwise one
    ''' separator is kept at the junction: "C:\a\" with "\b", "C:\a" with "\b", "C:\a\" with "b" and
    ''' "C:\a" with "b" all give "C:\a\b". Only one leading separator of the second part is dropped.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(False)>
    Public Shared Function Combinar2(ByVal strPath1 As String, ByVal strPath2 As String) As String
        Combinar2 = ""
        Dim strRestultado As String = ""
        If strPath1 Is Nothing Then
            strPath1 = ""
        End If

        If strPath2 Is Nothing Then
            strPath2 = ""
        End If

        If strPath1 = "" And strPath2 = "" Then
            Return ""
        ElseIf strPath1 = "" And strPath2 <> "" Then
            Return strPath2
        ElseIf strPath1 <> "" And strPath2 = "" Then
            Return strPath1
        Else
            If strPath1.EndsWith(System.IO.Path.DirectorySeparatorChar) And strPath2.StartsWith(System.IO.Path.DirectorySeparatorChar) Then
                strRestultado = strPath1 & strPath2.Substring(1)
            ElseIf strPath1.EndsWith(System.IO.Path.DirectorySeparatorChar) And Not strPath2.StartsWith(System.IO.Path.DirectorySeparatorChar) Then
                strRestultado = strPath1 & strPath2
            ElseIf Not strPath1.EndsWith(System.IO.Path.DirectorySeparatorChar) And strPath2.StartsWith(System.IO.Path.DirectorySeparatorChar) Then
                strRestultado = strPath1 & strPath2
            Else
                strRestultado = strPath1 & System.IO.Path.DirectorySeparatorChar & strPath2
            End If
            Return strRestultado
        End If
    End Function

    ''' <summary>
    ''' Si el nombre de archivo ya lleva incluida la extension se la quita para agregarle la extension del parametro
    ''' </summary>
    Public Function CombinarDirArchExt(ByVal strCarpeta As String, ByVal strArchivo As String, ByVal strExtension As String) As String
        Dim strResultado As String = ""
        If strCarpeta Is Nothing Then
            strCarpeta = ""
        End If
        If strArchivo Is Nothing Then
            strArchivo = ""
        End If
        If strExtension Is Nothing Then
            strExtension = ""
        End If

        ' Folder and file are joined first, then the extension is added with one dot between. Both
        ' ("C:\d", "f", "txt") and ("C:\d", "f.", ".txt") give "C:\d\f.txt". Only a trailing dot
        ' on the name is merged, so "f.doc" with "txt" gives "f.doc.txt".
        strResultado = Combinar2(strCarpeta, strArchivo)
        If strArchivo.EndsWith(".") And strExtension.StartsWith(".") Then
            strResultado = strResultado & strExtension.Substring(1)
        ElseIf strArchivo.EndsWith(".") And Not strExtension.StartsWith(".") Then
            strResultado = strResultado & strExtension
        ElseIf Not strArchivo.EndsWith(".") And strExtension.StartsWith(".") Then
            strResultado = strResultado & strExtension
        Else
            strResultado = strResultado & "." & strExtension
        End If
        Return strResultado

    End Function


    ''' <summary>
    ''' Parts are joined left to right through Combinar2, and empty or Nothing parts are passed
    ''' over, so ("C:\", "", "x") gives "C:\x".
    ''' </summary>
    Public Function UnirPaths(ByVal strPath1 As String, ByVal strPath2 As String, Optional ByVal strPath3 As String = "", Optional ByVal strPath4 As String = "", Optional ByVal strPath5 As String = "") As String
        Return Combinar2(Combinar2(Combinar2(Combinar2(strPath1, strPath2), strPath3), strPath4), strPath5)
    End Function


    ''' <summary>
    ''' Adds or removes a single trailing backslash depending on bTerminarConCb. Only one is
    ''' removed, so "C:\a\\" with False gives "C:\a\". Nothing and "" both give "".
    ''' </summary>
    Public Function Contrabarra(ByVal bTerminarConCb As Boolean, ByVal strPath As String) As String
        If strPath Is Nothing Then
            Return ""
        ElseIf strPath = "" Then
            Return ""
        ElseIf bTerminarConCb And strPath.EndsWith("\") Then
            Return strPath
        ElseIf bTerminarConCb And Not strPath.EndsWith("\") Then
            Return strPath & "\"
        ElseIf Not bTerminarConCb And strPath.EndsWith("\") Then
            Return strPath.Substring(0, strPath.Length - 1)
        ElseIf Not bTerminarConCb And Not strPath.EndsWith("\") Then
            Return strPath
        End If
    End Function

    Public ReadOnly Property RutaWinWordExe() As String
        Get
            ' Reads the default value of the App Paths key for Winword.exe under
            ' HKEY_LOCAL_MACHINE, opened read-only. A missing key gives "", and a missing default
            ' value also gives "" through the GetValue fallback. RutaMsAccessExe does the same for
            ' MSACCESS.EXE.
            Dim claveWinWord As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\Winword.exe"

            Dim keyWinWord As Microsoft.Win32.RegistryKey =
                Microsoft.Win32.Registry.LocalMachine.OpenSubKey(claveWinWord, False)


            If keyWinWord Is Nothing Then
                Return ""
            Else
                Dim retVal As String = CStr(keyWinWord.GetValue("", ""))
                keyWinWord.Close()
                Return retVal
            End If
        End Get
    End Property
    Public ReadOnly Property RutaMsAccessExe() As String
        Get
            Dim claveMsAccess As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\MSACCESS.EXE"

            Dim keyMsAccess As Microsoft.Win32.RegistryKey =
                Microsoft.Win32.Registry.LocalMachine.OpenSubKey(claveMsAccess, False)


            If keyMsAccess Is Nothing Then
                Return ""
            Else
                Dim retVal As String = CStr(keyMsAccess.GetValue("", ""))
                keyMsAccess.Close()
                Return retVal
            End If
        End Get
    End Property


    Public Function DescomponerRuta(ByVal FullPath As String) As ClsPathItems
        Dim varReturn As New ClsPathItems

        'Veamos si incluye "X:\"
        varReturn.Drive = System.IO.Path.GetPathRoot(FullPath)

        'Obtenemos el directorio.
        Dim strDirectory As String = FullPath
        ' The folder between the root and the file name is kept. "C:\a\b\f.txt" leaves "a\b",
        ' while "f.txt" or "C:\f.txt" leave "".
        strDirectory = System.IO.Path.GetDirectoryName(strDirectory)
        ' Drive keeps the root with its backslash, such as "C:\". Cutting that many characters off
        ' the folder leaves it without a leading backslash, which lets ComponerRuta join the two
        ' back through Combinar2.
        strDirectory = strDirectory.Substring(System.IO.Path.GetPathRoot(FullPath).Length)
        varReturn.Directory = strDirectory

        'Agarramos el nombre de archivo.
        varReturn.FileName = System.IO.Path.GetFileNameWithoutExtension(FullPath)

        'Agarramos la extensión
        varReturn.Extension = System.IO.Path.GetExtension(FullPath)
        ' GetExtension returns the dot, as in ".txt", so the dot is removed to store "txt". A name
        ' without an extension gives "".
        If varReturn.Extension.StartsWith(".") Then
            varReturn.Extension = varReturn.Extension.Substring(1)
        End If

        Return varReturn
    End Function

    Public Function ComponerRuta(ByVal partesPath As ClsPathItems) As String
        If partesPath Is Nothing Then
            Return ""
        End If

        Dim varResult As String

        ' Drive and folder are joined first, so "C:\" and "a\b" give "C:\a\b" with no doubled
        ' separator.
        varResult = Combinar2(partesPath.Drive, partesPath.Directory)
        ' A file without extension is joined without the dot CombinarDirArchExt would leave.
        If partesPath.Extension = "" Then Return Combinar2(varResult, partesPath.FileName)
        varResult = CombinarDirArchExt(varResult, partesPath.FileName, partesPath.Extension)

        Return varResult
    End Function

    ''' <summary>
    ''' Only the last dot counts, so "f.tar.gz" gives "gz". With no dot the result is "".
    ''' </summary>
    Public Function GetExtension(ByVal strPath As String) As String
        Dim varRetorno As String = System.IO.Path.GetExtension(strPath)
        If varRetorno.StartsWith(".") Then
            varRetorno = varRetorno.Substring(1)
        End If
        Return varRetorno
    End Function


    Function GetParentFolder(ByVal strPath As String) As String
        ' A trailing backslash counts as its own level, so the parent of "C:\a\" is "C:\a". A root
        ' such as "C:\" has no parent, and "" is returned then.
        Dim diParent As System.IO.DirectoryInfo = System.IO.Directory.GetParent(strPath)
        If diParent Is Nothing Then Return ""
        Return diParent.FullName
    End Function

    ''' <summary>
    ''' Returns the last path part with its extension, such as "f.txt" from "C:\a\f.txt", while the
    ''' next function returns "f".
    ''' </summary>
    Function GetFileNameWithExtension(ByVal strPath As String) As String
        Return System.IO.Path.GetFileName(strPath)
    End Function
    Function GetFileNameWithoutExtension(ByVal strPath As String) As String
        Return System.IO.Path.GetFileNameWithoutExtension(strPath)
    End Function

#End Region


End Class
