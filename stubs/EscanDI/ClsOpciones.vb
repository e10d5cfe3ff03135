' Stand-in for the scanning module's options server (NotarnetEscanDI.ClsOpciones; not to be had):
' the configuration libraries read and set through it the folder where the module leaves its
' images (the identity folder). Here that option is kept under
' HKEY_CURRENT_USER\Software\EscanDI (value CarpetaImagenesNtn).
Imports System.Runtime.InteropServices

Namespace NotarnetEscanDI
    <ProgId("NotarnetEscanDI.ClsOpciones")> _
    Public Class ClsOpciones
        Private Const Clave As String = "HKEY_CURRENT_USER\Software\EscanDI"

        Public Function GetCarpetaImagenesNtn() As String
            Return CStr(Microsoft.Win32.Registry.GetValue(Clave, "CarpetaImagenesNtn", ""))
        End Function

        Public Sub SetCarpetaImagenesNtn(ByVal strCarpeta As String)
            Microsoft.Win32.Registry.SetValue(Clave, "CarpetaImagenesNtn", strCarpeta)
        End Sub
    End Class
End Namespace

Namespace LorvivexEscanDI
    ''' <summary>
    ''' The same server under its later name.
    ''' </summary>
    <ProgId("LorvivexEscanDI.ClsOpciones")> _
    Public Class ClsOpciones
        Inherits NotarnetEscanDI.ClsOpciones
    End Class
End Namespace
