Imports Microsoft.Win32

''' <summary>
''' Reads and writes keys and values of the Windows registry in the chosen view (32 or 64 bits).
''' Every member returns whether the operation could be done; a False leaves the reason in
''' LastErrorMessage, and answers (exists, value, lists) come back in the ByRef arguments.
''' </summary>
Public Class ClsRegistroWindows

    ''' <summary>
    ''' Only Fallo writes this, on each caught exception, and a success never clears it. So it holds
    ''' the message of the most recent failure, which need not be the latest call.
    ''' </summary>
    Public Property LastErrorMessage As String = String.Empty

    ''' <summary>
    ''' Returns the hive's registry name, e.g. RegistryHive.LocalMachine gives "HKEY_LOCAL_MACHINE".
    ''' Unlike the other members it has no Try, so an exception reaches the caller.
    ''' </summary>
    Public Function GetRootKeyName(ByVal rootKey As RegistryHive) As String

        Using rk As RegistryKey = RegistryKey.OpenBaseKey(rootKey, RegistryView.Default)
            Return rk.Name
        End Using

    End Function

    ''' <summary>
    ''' Opens the key, or gives Nothing when it does not exist. Errors propagate to the caller's Try.
    ''' </summary>
    Private Function AbrirClave(ByVal rootKey As RegistryHive, ByVal strKeyPath As String, ByVal keyWow64 As RegistryView, ByVal bEscritura As Boolean) As RegistryKey

        Using baseKey As RegistryKey = RegistryKey.OpenBaseKey(rootKey, keyWow64)
            ' An empty path asks for the hive itself, so a second base key is opened. The baseKey
            ' handle is disposed when the Using ends and cannot be returned. The caller owns
            ' whatever key comes back and must dispose it.
            If String.IsNullOrEmpty(strKeyPath) Then Return RegistryKey.OpenBaseKey(rootKey, keyWow64)
            ' OpenSubKey gives Nothing for a missing key, and each caller decides whether that is
            ' an answer or an error. The subkey stays usable after baseKey is disposed.
            Return baseKey.OpenSubKey(strKeyPath, bEscritura)
        End Using

    End Function

    ''' <summary>
    ''' Keeps the message and returns False, so each Catch block can end with Return Fallo(ex).
    ''' </summary>
    Private Function Fallo(ByVal ex As Exception) As Boolean
        LastErrorMessage = ex.Message
        Return False
    End Function

#Region "Key"

    Public Function RegKey_Exists(ByVal rootKey As RegistryHive, ByVal strKeyPath As String, ByRef bKeyExists As Boolean, ByVal keyWow64 As RegistryView) As Boolean
        Try
            Using rk As RegistryKey = AbrirClave(rootKey, strKeyPath, keyWow64, False)
                ' A missing key is an answer here, not an error: the call succeeds with bKeyExists
                ' False.
                bKeyExists = (rk IsNot Nothing)
            End Using
            Return True
        Catch ex As Exception
            Return Fallo(ex)
        End Try
    End Function

    ''' <summary>
    ''' Creates the key with any missing parents; an existing key is a success.
    ''' </summary>
    Public Function RegKey_Create(ByVal rootKey As RegistryHive, ByVal strKeyPath As String, ByVal keyWow64 As RegistryView) As Boolean
        Try
            ' CreateSubKey opens the key if it exists, or creates it with every missing parent.
            ' The Return inside the Using still disposes both keys.
            Using baseKey As RegistryKey = RegistryKey.OpenBaseKey(rootKey, keyWow64), rk As RegistryKey = baseKey.CreateSubKey(strKeyPath)
                Return True
            End Using
        Catch ex As Exception
            Return Fallo(ex)
        End Try
    End Function

    ''' <summary>
    ''' Deletes the key with all its subkeys and values; a missing key is an error.
    ''' </summary>
    Public Function RegKey_Delete(ByVal rootKey As RegistryHive, ByVal strKeyPath As String, ByVal keyWow64 As RegistryView) As Boolean
        Try
            Using baseKey As RegistryKey = RegistryKey.OpenBaseKey(rootKey, keyWow64)
                ' DeleteSubKeyTree throws ArgumentException for a missing key, which the Catch
                ' turns into False.
                baseKey.DeleteSubKeyTree(strKeyPath)
            End Using
            Return True
        Catch ex As Exception
            Return Fallo(ex)
        End Try
    End Function

#End Region

#Region "Entry"

    ''' <summary>
    ''' A missing key gives True with bEntryExists False. strEntry "" is the key's default value.
    ''' </summary>
    Public Function RegEntry_Exists(ByVal rootKey As RegistryHive, ByVal strKeyPath As String, ByVal strEntry As String, ByRef bEntryExists As Boolean, ByVal keyWow64 As RegistryView) As Boolean
        Try
            Using rk As RegistryKey = AbrirClave(rootKey, strKeyPath, keyWow64, False)
                ' AndAlso stops GetValue from being called on Nothing when the key is missing.
                bEntryExists = (rk IsNot Nothing) AndAlso rk.GetValue(strEntry) IsNot Nothing
            End Using
            Return True
        Catch ex As Exception
            Return Fallo(ex)
        End Try
    End Function

    Private Function SetValue(ByVal rootKey As RegistryHive, ByVal strKeyPath As String, ByVal strEntryName As String, ByVal valor As Object, ByVal tipo As RegistryValueKind, ByVal keyWow64 As RegistryView) As Boolean
        Try
            ' Going through CreateSubKey opens the key for writing and creates it when absent. A
            ' write therefore never fails just because the key path does not exist yet.
            Using baseKey As RegistryKey = RegistryKey.OpenBaseKey(rootKey, keyWow64), rk As RegistryKey = baseKey.CreateSubKey(strKeyPath)
                rk.SetValue(strEntryName, valor, tipo)
            End Using
            Return True
        Catch ex As Exception
            Return Fallo(ex)
        End Try
    End Function

    ''' <summary>
    ''' Reads a value; a missing key or value is an error and leaves the ByRef argument alone.
    ''' </summary>
    Private Function GetValue(ByVal rootKey As RegistryHive, ByVal strKeyPath As String, ByVal strEntryName As String, ByRef valor As Object, ByVal keyWow64 As RegistryView) As Boolean
        Try
            Using rk As RegistryKey = AbrirClave(rootKey, strKeyPath, keyWow64, False)
                ' Throwing inside the Try sends a missing key down the same path as registry
                ' exceptions: False, a message in LastErrorMessage, and valor left unchanged.
                If rk Is Nothing Then Throw New ArgumentException("No existe la clave " & strKeyPath)
                Dim v As Object = rk.GetValue(strEntryName)
                If v Is Nothing Then Throw New ArgumentException("No existe el valor " & strEntryName & " en " & strKeyPath)
                valor = v
            End Using
            Return True
        Catch ex As Exception
            Return Fallo(ex)
        End Try
    End Function

    Public Function RegEntry_SetValueSZ(ByVal rootKey As RegistryHive, ByVal strKeyPath As String, ByVal strEntryName As String, ByVal strEntryValue As String, ByVal keyWow64 As RegistryView) As Boolean
        Return SetValue(rootKey, strKeyPath, strEntryName, strEntryValue, RegistryValueKind.String, keyWow64)
    End Function

    Public Function RegEntry_GetValueSZ(ByVal rootKey As RegistryHive, ByVal strKeyPath As String, ByVal strEntryName As String, ByRef strEntryValue As String, ByVal keyWow64 As RegistryView) As Boolean
        Dim v As Object = Nothing
        If Not GetValue(rootKey, strKeyPath, strEntryName, v, keyWow64) Then Return False
        ' CStr converts whatever kind the value has, so a DWORD holding 5 comes back as "5".
        strEntryValue = CStr(v)
        Return True
    End Function

    ''' <summary>
    ''' A DWORD is stored as its 32 bits, so values above Int32.MaxValue keep their pattern.
    ''' </summary>
    Public Function RegEntry_SetValueDWORD(ByVal rootKey As RegistryHive, ByVal strKeyPath As String, ByVal strEntryName As String, ByVal entryValue As UInt32, ByVal keyWow64 As RegistryView) As Boolean
        ' The bytes are read back as an Int32, because RegistryKey converts a DWORD to Int32 and a
        ' UInt32 above Int32.MaxValue would overflow. For example, &HFFFFFFFF becomes -1 and is
        ' stored as the bits FFFFFFFF.
        Return SetValue(rootKey, strKeyPath, strEntryName, BitConverter.ToInt32(BitConverter.GetBytes(entryValue), 0), RegistryValueKind.DWord, keyWow64)
    End Function

    Public Function RegEntry_GetValueDWORD(ByVal rootKey As RegistryHive, ByVal strKeyPath As String, ByVal strEntryName As String, ByRef entryValue As UInt32, ByVal keyWow64 As RegistryView) As Boolean
        Dim v As Object = Nothing
        If Not GetValue(rootKey, strKeyPath, strEntryName, v, keyWow64) Then Return False
        ' RegistryKey returns a DWORD as Int32, so the same byte trick undoes the signed view: -1
        ' reads back as 4294967295, and &H400 reads as 1024.
        entryValue = BitConverter.ToUInt32(BitConverter.GetBytes(CInt(v)), 0)
        Return True
    End Function

    Public Function RegEntry_Delete(ByVal rootKey As RegistryHive, ByVal strKeyPath As String, ByVal strEntry As String, ByVal keyWow64 As RegistryView) As Boolean
        Try
            ' The key is opened writable because DeleteValue needs write access. A missing value
            ' makes DeleteValue throw ArgumentException, so that case also returns False.
            Using rk As RegistryKey = AbrirClave(rootKey, strKeyPath, keyWow64, True)
                If rk Is Nothing Then Throw New ArgumentException("No existe la clave " & strKeyPath)
                rk.DeleteValue(strEntry)
            End Using
            Return True
        Catch ex As Exception
            Return Fallo(ex)
        End Try
    End Function

#End Region

#Region "Enumerate keys and entries"

    Public Function RegKey_GetSubkeys(ByVal rootKey As RegistryHive, ByVal strKeyPath As String, ByRef listaSubclaves As List(Of String), ByVal keyWow64 As RegistryView) As Boolean
        ' Both listings share Listar; the lambda only picks which names to take from the opened
        ' key.
        Return Listar(rootKey, strKeyPath, keyWow64, Function(rk) rk.GetSubKeyNames(), listaSubclaves)
    End Function

    Public Function RegKey_GetEntries(ByVal rootKey As RegistryHive, ByVal strKeyPath As String, ByRef listaEntries As List(Of String), ByVal keyWow64 As RegistryView) As Boolean
        Return Listar(rootKey, strKeyPath, keyWow64, Function(rk) rk.GetValueNames(), listaEntries)
    End Function

    Private Function Listar(ByVal rootKey As RegistryHive, ByVal strKeyPath As String, ByVal keyWow64 As RegistryView, ByVal nombres As Func(Of RegistryKey, String()), ByRef lista As List(Of String)) As Boolean
        Try
            Using rk As RegistryKey = AbrirClave(rootKey, strKeyPath, keyWow64, False)
                If rk Is Nothing Then Throw New ArgumentException("No existe la clave " & strKeyPath)
                ' The names are copied into a new list before the key is disposed. When the key is
                ' missing the error path runs and the caller's list is left as it was.
                lista = New List(Of String)(nombres(rk))
            End Using
            Return True
        Catch ex As Exception
            Return Fallo(ex)
        End Try
    End Function

#End Region

End Class
