''' <summary>
''' Provides path building, splitting and lookup helpers to COM callers by forwarding to one
''' VelraNo.ClsPath created in the constructor. Most members pass strings straight through. Only
''' DescomponerRuta and ComponerRuta convert types, moving the parts of a path between the
''' COM-facing PathItems and the inner ClsPathItems with ReflectionUtility. No state is held here
''' beyond the inner object.
''' </summary>
<ComClass(Path.ClassId, Path.InterfaceId, Path.EventsId)>
Public Class Path

    Public Const ClassId As String = "6b1dfdf4-48ca-40d4-b0f1-5c786d6929a3"
    Public Const InterfaceId As String = "ae6b229a-6de3-4e2e-b56f-f71539c8261c"
    Public Const EventsId As String = "4994cba2-40f0-43d5-a366-afd82f76b34e"

    Private _obj As VelraNo.ClsPath

    Public Sub New()
        _obj = New VelraNo.ClsPath
    End Sub

    Public Function Combinar2(strPath1 As String, strPath2 As String) As String
        Return _obj.Combinar2(strPath1, strPath2)
    End Function

    Public Function CombinarDirArchExt(strCarpeta As String, strArchivo As String, strExtension As String) As String
        Return _obj.CombinarDirArchExt(strCarpeta, strArchivo, strExtension)
    End Function

    Public Function CombinarArchExt(strArchivo As String, strExtension As String) As String
        Return _obj.CombinarArchExt(strArchivo, strExtension)
    End Function

    ''' <summary>
    ''' The three optional parts default to empty strings and are always passed on, so the inner
    ''' method receives five arguments whatever the caller supplied.
    ''' </summary>
    Public Function UnirPaths(strPath1 As String, strPath2 As String, Optional strPath3 As String = "", Optional strPath4 As String = "", Optional strPath5 As String = "") As String
        Return _obj.UnirPaths(strPath1, strPath2, strPath3, strPath4, strPath5)
    End Function

    Public Function Contrabarra(bTerminarConCb As Boolean, strPath As String) As String
        Return _obj.Contrabarra(bTerminarConCb, strPath)
    End Function

    ''' <summary>
    ''' Fetched from the inner object on each access; this class caches nothing.
    ''' </summary>
    Public ReadOnly Property RutaWinWordExe As String
        Get
            Return _obj.RutaWinWordExe
        End Get
    End Property

    Public ReadOnly Property RutaMsAccessExe As String
        Get
            Return _obj.RutaMsAccessExe
        End Get
    End Property

    ''' <summary>
    ''' Splits FullPath in the inner object, then copies its parts into a new PathItems. The caller
    ''' therefore gets an object separate from the one the inner call returned.
    ''' </summary>
    Public Function DescomponerRuta(FullPath As String) As PathItems
        Dim partes As VelraNo.ClsPathItems = _obj.DescomponerRuta(FullPath)
        Dim r As New PathItems
        ' PathItems mirrors the Drive, Directory, FileName and Extension properties of
        ' ClsPathItems with the same names and String type, which this copy relies on to carry
        ' each part across.
        ReflectionUtility.CopyIntegralPropertiesWithExactNameAndType(partes, r)
        Return r
    End Function

    Public Function ComponerRuta(partesPath As PathItems) As String
        ' The reverse of DescomponerRuta: the parts are read from partesPath into a fresh
        ' ClsPathItems, because the inner object inside partesPath is private to PathItems.
        Dim r = New VelraNo.ClsPathItems
        ReflectionUtility.CopyIntegralPropertiesWithExactNameAndType(partesPath, r)
        ' The inner object joins the copied parts, so the result reflects partesPath as it stood
        ' at the moment of the copy.
        Return _obj.ComponerRuta(r)
    End Function

    Public Function GetExtension(strPath As String) As String
        Return _obj.GetExtension(strPath)
    End Function

    Public Function GetParentFolder(strPath As String) As String
        Return _obj.GetParentFolder(strPath)
    End Function

    Public Function GetParentDirectoryBaseName(filePath As String) As String
        Return _obj.GetParentDirectoryBaseName(filePath)
    End Function

    Public Function GetFileNameWithExtension(strPath As String) As String
        Return _obj.GetFileNameWithExtension(strPath)
    End Function

    Public Function GetFileNameWithoutExtension(strPath As String) As String
        Return _obj.GetFileNameWithoutExtension(strPath)
    End Function

    Public Function ParseFileName(path As String, mode As ParseFileNameEnum) As String
        Return _obj.ParseFileName(path, mode)
    End Function

    ''' <summary>
    ''' Returns the absolute path for given path/file name. It may be relative with our current path or with some other path.
    ''' </summary>
    Public Function GetAbsolutePath(path As String) As String
        Return _obj.GetAbsolutePath(path)
    End Function
End Class
