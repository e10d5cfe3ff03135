' Declares the folders returned by IIndiceUnico.Carpetas, with no importance tags. Option Strict
' and Explicit make implicit narrowing and undeclared names in this file fail to compile.
Option Strict On
Option Explicit On

Imports System.Runtime.InteropServices

<Guid("07306DA3-1377-43AB-82AA-9646E0D7645F")> _
Public Interface ICarpetasIndiceUnico

    ReadOnly Property Raiz() As String
    ReadOnly Property Individualizado2006() As String
    ReadOnly Property Esquema2007Envio() As String
    ReadOnly Property Esquema2007Recepcion() As String
    ReadOnly Property NIU() As String
    ReadOnly Property NiuEsquema() As String
    ReadOnly Property NiuOutPut() As String
    ReadOnly Property PlantillasPDFSigno() As String
    ReadOnly Property Instalacion() As String
    ''' <summary>
    ''' Puesto is the only settable path here.
    ''' </summary>
    Property Puesto() As String
End Interface
