' Joins and splits Windows path strings and reads two application executable paths from the
' registry. Combinar2 is the joiner that CombinarDirArchExt, UnirPaths and ComponerRuta build on;
' it avoids doubling or dropping the separator when one side already has one. DescomponerRuta
' breaks a full path into the drive, directory, file name and extension of a ClsPathItems, and
' ComponerRuta reassembles those items, so the two round-trip "C:\temp\sub1\archivo.txt". Option
' Compare Text makes the string = and <> tests here case-insensitive.
Option Compare Text
Imports System.Runtime.InteropServices

<ComClass(ClsPath.ClassId, ClsPath.InterfaceId, ClsPath.EventsId)>
Public Class ClsPath

    Public Const ClassId As String = "d6903157-5eb6-40f7-8f2e-8ab8a97b021d"
    Public Const InterfaceId As String = "58f5e401-1b4d-401b-8a22-ddfc77ba7bc4"
    Public Const EventsId As String = "c14015c4-874b-4e28-b4e2-c5b9c45dead8"

    '=============================================================================
    ' Concat two path strings. No matter they have closing or leading delimiters.
    <ComVisible(False)>
    Public Shared Function Combinar2(strPath1 As String, strPath2 As String) As String

        Dim strPath As String = ""


        ' Deal with empty strings first (avoid exceptions)
        If strPath1 Is Nothing Then strPath1 = ""
        If strPath2 Is Nothing Then strPath2 = ""

        ' An empty side returns the other side unchanged and adds no separator, so Combinar2("",
        ' "System") gives "System", not "\System".
        If strPath1 = "" And strPath2 = "" Then
            Return ""
        ElseIf strPath1 = "" And strPath2 <> "" Then
            Return strPath2
        ElseIf strPath1 <> "" And strPath2 = "" Then
            Return strPath1
        End If


        If strPath1.EndsWith(System.IO.Path.DirectorySeparatorChar) And strPath2.StartsWith(System.IO.Path.DirectorySeparatorChar) Then

            '"C:\temp\" & "\System"
            strPath = strPath1 & strPath2.Substring(1)

        ElseIf strPath1.EndsWith(System.IO.Path.DirectorySeparatorChar) And strPath2.StartsWith(System.IO.Path.DirectorySeparatorChar) = False Then

            '"C:\temp\" & "System"
            strPath = strPath1 & strPath2

        ElseIf strPath1.EndsWith(System.IO.Path.DirectorySeparatorChar) = False And strPath2.StartsWith(System.IO.Path.DirectorySeparatorChar) Then

            '"C:\temp" & "\System"
            strPath = strPath1 & strPath2

        Else
            '"C:\temp" & "System"
            strPath = strPath1 & System.IO.Path.DirectorySeparatorChar & strPath2

        End If

        Return strPath

    End Function


    Public Function CombinarDirArchExt(ByVal strCarpeta As String, ByVal strArchivo As String, ByVal strExtension As String) As String

        Dim strRet As String = ""

        ' Deal with empty strings first (avoid exceptions)
        If strCarpeta Is Nothing Then strCarpeta = ""
        If strArchivo Is Nothing Then strArchivo = ""
        If strExtension Is Nothing Then strExtension = ""

        ' Folder and file are joined first. The dot between file name and extension is then
        ' handled the same way Combinar2 handles separators.
        strRet = Combinar2(strCarpeta, strArchivo)

        ' Example: "C:\temp", "informe." and ".txt" give "C:\temp\informe.txt", because the file's
        ' trailing dot and the extension's leading dot collapse to one.
        If strArchivo.EndsWith(".") And strExtension.StartsWith(".") Then
            strRet = strRet & strExtension.Substring(1)
        ElseIf strArchivo.EndsWith(".") And strExtension.StartsWith(".") = False Then
            strRet = strRet & strExtension
        ElseIf strArchivo.EndsWith(".") = False And strExtension.StartsWith(".") Then
            strRet = strRet & strExtension
        Else
            strRet = strRet & "." & strExtension
        End If

        Return strRet

    End Function

    ''' <summary>
    ''' Optional parts default to "", which Combinar2 passes through unchanged, so UnirPaths("C:\",
    ''' "temp", "sub1") gives "C:\temp\sub1" with no trailing separator.
    ''' </summary>
    Public Function UnirPaths(strPath1 As String, strPath2 As String,
                              Optional strPath3 As String = "",
                              Optional strPath4 As String = "",
                              Optional strPath5 As String = "") As String

        'Concatenate more than two paths
        Return Combinar2(Combinar2(Combinar2(Combinar2(strPath1, strPath2), strPath3), strPath4), strPath5)

    End Function

    ''' <summary>
    ''' Adds a backslash when bTerminarConCb is True and the path lacks one, and removes one
    ''' trailing backslash when it is False; Nothing and "" both give "". It tests the literal "\"
    ''' rather than the platform separator that Combinar2 uses.
    ''' </summary>
    Public Function Contrabarra(bTerminarConCb As Boolean, strPath As String) As String


        If strPath Is Nothing Then Return ""

        If strPath = "" Then Return ""


        Dim strRet As String = strPath

        If bTerminarConCb And strPath.EndsWith("\") Then

            'strPath = "C:\temp\"
            Return strPath

        ElseIf bTerminarConCb And strPath.EndsWith("\") = False Then

            '"C:\temp\"
            strRet = strRet & "\"
            Return strRet

        ElseIf bTerminarConCb = False And strPath.EndsWith("\") Then

            '"C:\temp\"
            strRet = strPath.Substring(0, strPath.Length - 1)
            Return strRet

        ElseIf bTerminarConCb = False And strPath.EndsWith("\") = False Then

            Return strPath

        End If


    End Function


    ''' <summary>
    ''' Opens the App Paths key named in strPath under HKEY_LOCAL_MACHINE read-only and returns its
    ''' default value. A missing key or a missing default value gives "". RutaMsAccessExe repeats
    ''' the same lookup for its own key.
    ''' </summary>
    Public ReadOnly Property RutaWinWordExe() As String

        Get
            Dim strPath As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\Winword.exe"

            Dim rk As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(strPath, False)

            If rk Is Nothing Then
                Return ""
            Else
                Dim RutaWinWord As String = CStr(rk.GetValue("", ""))
                rk.Close()

                Return RutaWinWord
            End If

        End Get

    End Property

    Public ReadOnly Property RutaMsAccessExe() As String

        Get
            Dim strPath As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\MSACCESS.EXE"

            Dim rk As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(strPath, False)

            If rk Is Nothing Then
                Return ""
            Else
                Dim strRutaMsAccess As String = CStr(rk.GetValue("", ""))
                rk.Close()

                Return strRutaMsAccess
            End If

        End Get

    End Property


    ''' <summary>
    ''' Example: "C:\temp\sub1\archivo.txt" gives Drive "C:\", Directory "temp\sub1", FileName
    ''' "archivo" and Extension "txt". The dot is stripped so that ComponerRuta can add it back.
    ''' </summary>
    Public Function DescomponerRuta(FullPath As String) As ClsPathItems

        Dim RutaDescompuesta As New ClsPathItems

        RutaDescompuesta.Drive = System.IO.Path.GetPathRoot(FullPath)

        Dim strDir As String = FullPath

        ' Example "C:\temp\sub1\archivo.txt": 24 - 11 - 1 = 12 keeps "C:\temp\sub1", then dropping
        ' the 3-character root leaves "temp\sub1". A file directly in the root, such as
        ' "C:\a.txt", leaves "C:", which is shorter than the root, so the directory is empty.
        strDir = strDir.Substring(0, strDir.Length - System.IO.Path.GetFileName(FullPath).Length - 1)
        strDir = strDir.Substring(Math.Min(strDir.Length, System.IO.Path.GetPathRoot(FullPath).Length))
        RutaDescompuesta.Directory = strDir

        RutaDescompuesta.FileName = System.IO.Path.GetFileNameWithoutExtension(FullPath)

        RutaDescompuesta.Extension = System.IO.Path.GetExtension(FullPath)
        If RutaDescompuesta.Extension.StartsWith(".") Then RutaDescompuesta.Extension = RutaDescompuesta.Extension.Substring(1)

        Return RutaDescompuesta
    End Function


    '"C:\temp\sub1\archivo.txt" = ClsPath.ComponerRuta(clsPathItems)
    Public Function ComponerRuta(partesPath As ClsPathItems) As String

        If partesPath Is Nothing Then Return ""

        ' Drive "C:\" and Directory "temp\sub1" join to "C:\temp\sub1". With an empty Drive, the
        ' result is just the Directory.
        Dim strRet As String = Combinar2(partesPath.Drive, partesPath.Directory)

        ' A file without extension is joined without the dot CombinarDirArchExt would leave.
        If partesPath.Extension = "" Then Return Combinar2(strRet, partesPath.FileName)
        ' CombinarDirArchExt calls Combinar2 again, so strRet and FileName meet with a single
        ' separator before the extension is attached after a dot.
        strRet = CombinarDirArchExt(strRet, partesPath.FileName, partesPath.Extension)

        Return strRet

    End Function


    Public Function GetExtension(strPath As String) As String


        Dim ext As String = System.IO.Path.GetExtension(strPath)
        ' Path.GetExtension includes the leading dot, which is dropped to match DescomponerRuta; a
        ' name without an extension gives "".
        If ext.StartsWith(".") Then ext = ext.Substring(1)

        Return ext
    End Function


    Public Function GetParentFolder(strPath As String) As String

        ' GetParent returns Nothing for a root such as "C:\", so "" is returned then.
        Dim diParent As System.IO.DirectoryInfo = System.IO.Directory.GetParent(strPath)
        If diParent Is Nothing Then Return ""
        Return diParent.FullName

    End Function


    '"file.txt" = GetFileNameWithExtension(strPath)
    Public Function GetFileNameWithExtension(strPath As String) As String

        Return System.IO.Path.GetFileName(strPath)

    End Function

    '"file" = GetFileNameWithoutExtension(strPath)
    Public Function GetFileNameWithoutExtension(strPath As String) As String

        Return System.IO.Path.GetFileNameWithoutExtension(strPath)

    End Function


End Class
