Imports Microsoft.VisualBasic
Imports System

''' <summary>
''' Subclasses expose each folder as a property, and this base turns a key into a read or write of a
''' string entry in the "Carpetas" section of InisLorvivex.Notarnet.
''' </summary>
Public Class ClsCarpetasGenericas
    Inherits ClsHijo

    Public Sub New(ByVal parent As ClsEnlaceLorvivex)
        MyBase.New(parent)
    End Sub

    ''' <summary>
    ''' Both pairs read and write the same "Carpetas" section. A missing key reads as "".
    ''' </summary>
    Protected Function Carpeta1(ByVal Key As String) As String
        Return InisLorvivex.Notarnet.ReadEntry("Carpetas", Key, "")
    End Function
    Protected Sub EstablecerCarpeta1(ByVal Key As String, ByVal Value As String)
        InisLorvivex.Notarnet.WriteEntry("Carpetas", Key, Value)
    End Sub

    ''' <summary>
    ''' Carpeta2 and EstablecerCarpeta2 have the same bodies as the first pair, so a key written
    ''' through either pair reads back through both.
    ''' </summary>
    Protected Function Carpeta2(ByVal Key As String) As String
        Return InisLorvivex.Notarnet.ReadEntry("Carpetas", Key, "")
    End Function
    Protected Sub EstablecerCarpeta2(ByVal Key As String, ByVal Value As String)
        InisLorvivex.Notarnet.WriteEntry("Carpetas", Key, Value)
    End Sub

End Class
