' Stand-in for the NIU COM server (unique index, NIU_Notarnet.NIUNotarnet; not to be had): the
' configuration libraries ask it for Path, the workstation's NIU folder. Here Path is the setting
' this machine holds under HKEY_CURRENT_USER\Software\NIU (value Path); "" where there is none.
Imports System.Runtime.InteropServices

Namespace NIU_Notarnet
    <ProgId("NIU_Notarnet.NIUNotarnet")> _
    Public Class NIUNotarnet
        Public ReadOnly Property Path() As String
            Get
                Return CStr(Microsoft.Win32.Registry.GetValue("HKEY_CURRENT_USER\Software\NIU", "Path", ""))
            End Get
        End Property
    End Class
End Namespace

Namespace NIU_Lorvivex
    ''' <summary>
    ''' The same server under its later name.
    ''' </summary>
    <ProgId("NIU_Lorvivex.NIULorvivex")> _
    Public Class NIULorvivex
        Inherits NIU_Notarnet.NIUNotarnet
    End Class
End Namespace
