' Gives COM callers read and write access to the Windows registry by forwarding to one
' VelraNo.ClsRegistroWindows. Every method first turns the outer HKEY value into a
' Microsoft.Win32.RegistryHive through GetRootKey and stops there if that fails. It then casts the
' KEY_WOW64 value to RegistryView and calls the inner method of the same name. Boolean results and
' ByRef outputs come straight from the inner object, except in the enumeration methods, which copy
' the returned List(Of String) into a ListaStrings. Error text lives in the inner object and is
' read back through LastErrorMessage.
Imports OutEnvars = RenneRel
Imports OutRegKey = RenneRel.KEY_WOW64
Imports InnerRegKey = Microsoft.Win32.RegistryView
''' <summary>
''' The aliases above name the outer types (OutEnvars for the RenneRel namespace, OutRegKey for
''' KEY_WOW64) and the inner RegistryView (InnerRegKey), so each signature shows which side of the
''' conversion a value belongs to.
''' </summary>
<ComClass(RegistroWindows.ClassId, RegistroWindows.InterfaceId, RegistroWindows.EventsId)>
Public Class RegistroWindows

    Public Const ClassId As String = "2fd56ee1-7096-4837-82b8-4da283d14478"
    Public Const InterfaceId As String = "f9f40142-538b-4b47-988f-fa3ac2698e50"
    Public Const EventsId As String = "f36a9614-19b9-441e-a451-d199da51c13f"

    Private _obj As VelraNo.ClsRegistroWindows

    Public Sub New()
        _obj = New VelraNo.ClsRegistroWindows
    End Sub

    ''' <summary>
    ''' Backed by the inner object, so the value read is whatever that object holds at the moment,
    ''' including the text GetRootKey writes on an unknown root. Setting it from outside changes the
    ''' inner object's value too.
    ''' </summary>
    Public Property LastErrorMessage As String
        Get
            Return _obj.LastErrorMessage
        End Get
        Set(value As String)
            _obj.LastErrorMessage = value
        End Set
    End Property

#Region "Informational"
    ''' <summary>
    ''' Maps each of the seven listed HKEY members to the RegistryHive of the same meaning and
    ''' reports success. For example, HKEY.LOCAL_MACHINE writes RegistryHive.LocalMachine and
    ''' returns True. innerRootKey is only assigned on True, so callers use it only after a True
    ''' result.
    ''' </summary>
    Private Function GetRootKey(outerRootKey As OutEnvars.HKEY, ByRef innerRootKey As Microsoft.Win32.RegistryHive) As Boolean
        Select Case outerRootKey
            Case OutEnvars.HKEY.CLASSES_ROOT
                innerRootKey = Microsoft.Win32.RegistryHive.ClassesRoot
            Case OutEnvars.HKEY.CURRENT_USER
                innerRootKey = Microsoft.Win32.RegistryHive.CurrentUser
            Case OutEnvars.HKEY.LOCAL_MACHINE
                innerRootKey = Microsoft.Win32.RegistryHive.LocalMachine
            Case OutEnvars.HKEY.USERS
                innerRootKey = Microsoft.Win32.RegistryHive.Users
            Case OutEnvars.HKEY.PERFORMANCE_DATA
                innerRootKey = Microsoft.Win32.RegistryHive.PerformanceData
            Case OutEnvars.HKEY.CURRENT_CONFIG
                innerRootKey = Microsoft.Win32.RegistryHive.CurrentConfig
            Case OutEnvars.HKEY.DYN_DATA
                innerRootKey = Microsoft.Win32.RegistryHive.DynData
            ' Reached for any number outside the seven listed members, for instance an integer
            ' cast to HKEY by a COM client. No exception is raised; the message and the False
            ' result are the only signals.
            Case Else
                Me.LastErrorMessage = "Unknown root key"
                Return False

        End Select
        Return True
    End Function

    Public Function GetRootKeyName(rootKey As OutEnvars.HKEY) As String
        Dim innerRootKey As Microsoft.Win32.RegistryHive
        ' An unknown root gives String.Empty here rather than False, so an empty name is this
        ' method's failure signal.
        If Not GetRootKey(rootKey, innerRootKey) Then
            Return String.Empty
        End If

        Return _obj.GetRootKeyName(innerRootKey)
    End Function
#End Region

#Region "Key"

    ''' <summary>
    ''' The Boolean result and bKeyExists are separate outputs, both coming from the inner call.
    ''' When GetRootKey fails, the result is False and bKeyExists keeps whatever the caller passed
    ''' in.
    ''' </summary>
    Public Function RegKey_Exists(rootKey As OutEnvars.HKEY, strKeyPath As String, ByRef bKeyExists As Boolean, Optional keyWow64 As OutRegKey = OutRegKey.Default) As Boolean
        Dim innerRootKey As Microsoft.Win32.RegistryHive
        If Not GetRootKey(rootKey, innerRootKey) Then
            Return False
        End If

        ' CType between enums keeps the underlying number, so each KEY_WOW64 member selects the
        ' RegistryView with the same numeric value. This same cast is repeated in every method
        ' below.
        Return _obj.RegKey_Exists(innerRootKey, strKeyPath, bKeyExists, CType(keyWow64, InnerRegKey))
    End Function

    Public Function RegKey_Create(rootKey As OutEnvars.HKEY, strKeyPath As String, Optional keyWow64 As OutRegKey = OutRegKey.Default) As Boolean
        Dim innerRootKey As Microsoft.Win32.RegistryHive
        If Not GetRootKey(rootKey, innerRootKey) Then
            Return False
        End If

        Return _obj.RegKey_Create(innerRootKey, strKeyPath, CType(keyWow64, InnerRegKey))
    End Function

    Public Function RegKey_Delete(rootKey As OutEnvars.HKEY, strKeyPath As String, Optional keyWow64 As OutRegKey = OutRegKey.Default) As Boolean
        Dim innerRootKey As Microsoft.Win32.RegistryHive
        If Not GetRootKey(rootKey, innerRootKey) Then
            Return False
        End If

        Return _obj.RegKey_Delete(innerRootKey, strKeyPath, CType(keyWow64, InnerRegKey))
    End Function
#End Region

#Region "Entry"
    Public Function RegEntry_Exists(rootKey As OutEnvars.HKEY, strKeyPath As String, strEntry As String, ByRef bEntryExists As Boolean, Optional keyWow64 As OutRegKey = OutRegKey.Default) As Boolean
        Dim innerRootKey As Microsoft.Win32.RegistryHive
        If Not GetRootKey(rootKey, innerRootKey) Then
            Return False
        End If

        Return _obj.RegEntry_Exists(innerRootKey, strKeyPath, strEntry, bEntryExists, CType(keyWow64, InnerRegKey))
    End Function

    Public Function RegEntry_SetValueSZ(rootKey As OutEnvars.HKEY, strKeyPath As String, strEntryName As String, strEntryValue As String, Optional keyWow64 As OutRegKey = OutRegKey.Default) As Boolean
        Dim innerRootKey As Microsoft.Win32.RegistryHive
        If Not GetRootKey(rootKey, innerRootKey) Then
            Return False
        End If

        Return _obj.RegEntry_SetValueSZ(innerRootKey, strKeyPath, strEntryName, strEntryValue, CType(keyWow64, InnerRegKey))
    End Function

    ''' <summary>
    ''' As with the other ByRef outputs, strEntryValue is left as the caller passed it when the root
    ''' key is unknown.
    ''' </summary>
    Public Function RegEntry_GetValueSZ(rootKey As OutEnvars.HKEY, strKeyPath As String, strEntryName As String, ByRef strEntryValue As String, Optional keyWow64 As OutRegKey = OutRegKey.Default) As Boolean
        Dim innerRootKey As Microsoft.Win32.RegistryHive
        If Not GetRootKey(rootKey, innerRootKey) Then
            Return False
        End If

        Return _obj.RegEntry_GetValueSZ(innerRootKey, strKeyPath, strEntryName, strEntryValue, CType(keyWow64, InnerRegKey))
    End Function

    Public Function RegEntry_SetValueDWORD(rootKey As OutEnvars.HKEY, strKeyPath As String, strEntryName As String, entryValue As UInt32, Optional keyWow64 As OutRegKey = OutRegKey.Default) As Boolean
        Dim innerRootKey As Microsoft.Win32.RegistryHive
        If Not GetRootKey(rootKey, innerRootKey) Then
            Return False
        End If

        Return _obj.RegEntry_SetValueDWORD(innerRootKey, strKeyPath, strEntryName, entryValue, CType(keyWow64, InnerRegKey))
    End Function

    ''' <summary>
    ''' The UInt32 is passed by reference unchanged, so the caller sees exactly the value the inner
    ''' object writes.
    ''' </summary>
    Public Function RegEntry_GetValueDWORD(rootKey As OutEnvars.HKEY, strKeyPath As String, strEntryName As String, ByRef entryValue As UInt32, Optional keyWow64 As OutRegKey = OutRegKey.Default) As Boolean
        Dim innerRootKey As Microsoft.Win32.RegistryHive
        If Not GetRootKey(rootKey, innerRootKey) Then
            Return False
        End If

        Return _obj.RegEntry_GetValueDWORD(innerRootKey, strKeyPath, strEntryName, entryValue, CType(keyWow64, InnerRegKey))
    End Function

    Public Function RegEntry_Delete(rootKey As OutEnvars.HKEY, strKeyPath As String, strEntry As String, Optional keyWow64 As OutRegKey = OutRegKey.Default) As Boolean
        Dim innerRootKey As Microsoft.Win32.RegistryHive
        If Not GetRootKey(rootKey, innerRootKey) Then
            Return False
        End If

        Return _obj.RegEntry_Delete(innerRootKey, strKeyPath, strEntry, CType(keyWow64, InnerRegKey))
    End Function
#End Region

#Region "Enumerate keys and entries"

    ''' <summary>
    ''' Fills listaSubclaves only when the inner call reports success. On False, including an
    ''' unknown root, the caller's variable is left as it was, which may be Nothing.
    ''' </summary>
    Public Function RegKey_GetSubkeys(rootKey As HKEY, strKeyPath As String, ByRef listaSubclaves As ListaStrings, Optional keyWow64 As OutRegKey = OutRegKey.Default) As Boolean
        'Convert enum
        Dim innerRootKey As Microsoft.Win32.RegistryHive
        If Not GetRootKey(rootKey, innerRootKey) Then
            Return False
        End If

        'Call inner object
        Dim subkeys As List(Of String) = Nothing
        ' subkeys starts as Nothing so that the inner method supplies the list through its ByRef
        ' parameter.
        Dim r = _obj.RegKey_GetSubkeys(innerRootKey, strKeyPath, subkeys, CType(keyWow64, InnerRegKey))

        'Convert list
        If (r) Then
            ' A new ListaStrings is created on each success, replacing any list the caller passed
            ' in rather than adding to it. Names are added in the order the inner list holds them.
            listaSubclaves = New ListaStrings
            For Each subclave As String In subkeys
                listaSubclaves.Add(subclave)
            Next
        End If

        Return r
    End Function

    ''' <summary>
    ''' Works the same way as RegKey_GetSubkeys, but returns the entries under the key instead of
    ''' its subkeys. listaEntries is only replaced when the inner call returns True.
    ''' </summary>
    Public Function RegKey_GetEntries(rootKey As HKEY, strKeyPath As String, ByRef listaEntries As ListaStrings, Optional keyWow64 As OutRegKey = OutRegKey.Default) As Boolean
        'Convert enum
        Dim innerRootKey As Microsoft.Win32.RegistryHive
        If Not GetRootKey(rootKey, innerRootKey) Then
            Return False
        End If

        'Call inner object
        Dim entries As List(Of String) = Nothing
        Dim r = _obj.RegKey_GetEntries(innerRootKey, strKeyPath, entries, CType(keyWow64, InnerRegKey))

        'Convert list
        If (r) Then
            listaEntries = New ListaStrings
            For Each entry As String In entries
                listaEntries.Add(entry)
            Next
        End If

        Return r
    End Function

#End Region
End Class
