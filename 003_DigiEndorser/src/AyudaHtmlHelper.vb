Imports System.IO

''' <summary>
''' Ayuda de DigiEndorser: cada tema es una página HTML (Ayuda\tema.htm) junto al programa.
''' </summary>
Module AyudaHtmlHelper

    Public Enum enuHelpContents
        imprinterendorser
    End Enum

    ''' <summary>
    ''' Muestra el tema de ayuda, con la ventana hwnd como propietaria.
    ''' </summary>
    Public Sub AyudaHtml(ByVal hwnd As IntPtr, ByVal tema As enuHelpContents)
        Help.ShowHelp(Control.FromHandle(hwnd), Path.Combine(Application.StartupPath, "Ayuda", tema.ToString() & ".htm"))
    End Sub

End Module
