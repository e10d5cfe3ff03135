' Option Compare Text makes the section-header equality test below case-insensitive. The class
' wraps one named section of a given INI object: Ultimo and the numeric-indexed Entrada read and
' write single keys through that INI object. Array instead rescans the INI file on disk directly
' and collects every numeric-keyed value in file order. Lista joins those values.
Option Compare Text
Imports System.Runtime.InteropServices
Imports LorvaRa

<ComClass(ClsListaStrings.ClassId, ClsListaStrings.InterfaceId, ClsListaStrings.EventsId)>
Public Class ClsListaStrings

#Region "Id's COM"
    Public Const ClassId As String = "a86a8449-3cb2-4d7e-80f0-36ea13c6b892"
    Public Const InterfaceId As String = "aa64fc39-e327-43f9-b0f3-850e586e75fd"
    Public Const EventsId As String = "f001c5c4-f939-4fa7-ae4c-0316823fa98f"
#End Region

    Private _parent As EnlaceNotarnet = Nothing
    Friend Sub New(ByVal parent As EnlaceNotarnet, ini As ClsIni, strNombreSeccion As String)
        _parent = parent
        _ini = ini
        _Seccion = strNombreSeccion
    End Sub
    <ComVisible(False)> Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property
    ''' <summary>
    ''' Section name and INI are fixed at construction and shared by every member.
    ''' </summary>
    Private _Seccion As String = ""
    Private _ini As ClsIni = Nothing
    Public Property Ultimo As String
        Get
            Return _ini.ReadEntry(_Seccion, "Ultimo")
        End Get
        Set(value As String)
            _ini.WriteEntry(_Seccion, "Ultimo", value)
        End Set
    End Property
    Public Default Property Entrada(idx As Int16) As String
        Get
            Return _ini.ReadEntry(_Seccion, idx, "")
        End Get
        Set(value As String)
            _ini.WriteEntry(_Seccion, idx, value)
        End Set
    End Property

    Public ReadOnly Property Array() As String()
        Get
            Dim l As New Text.StringBuilder("")
            Dim Items() As String = Nothing
            ' Parses the file directly, with the system default ANSI encoding, rather than going
            ' through the INI object's entry reads.
            Using sr As New IO.StreamReader(_ini.Path, System.Text.Encoding.Default)
                Dim blnSeccionEncontrada As Boolean = False
                While sr.Peek >= 0
                    Dim linea As String = sr.ReadLine
                    If linea.Trim = "[" & _Seccion & "]" Then
                        blnSeccionEncontrada = True
                    ElseIf linea.Trim.StartsWith("[") And linea.Trim.EndsWith("]") Then
                        blnSeccionEncontrada = False
                    ElseIf blnSeccionEncontrada Then
                        ' Only keys that are numeric are collected: "3=abc" yields "abc", while
                        ' "Ultimo=x" is skipped. Values keep file order, not numeric key order.
                        If (linea.IndexOf("=") <> -1) AndAlso IsNumeric(linea.Substring(0, linea.IndexOf("="))) Then
                            Try
                                ' While Items is still Nothing, UBound throws and the catch
                                ' creates the first slot. If nothing matches, the property returns
                                ' Nothing.
                                ReDim Preserve Items(UBound(Items) + 1)
                            Catch ex As Exception
                                ReDim Items(0)
                            End Try
                            ' Takes everything after the first "=", so "2=a=b" yields "a=b".
                            Items(UBound(Items)) = linea.Substring(linea.IndexOf("=") + 1)
                        End If
                    End If
                End While
            End Using
            Return Items
        End Get
    End Property
    Public ReadOnly Property Lista(Optional strSeparador As String = ";") As String
        Get
            Dim arrLista() As String = Array
            ' No numeric entries gives "". Otherwise ["a","b"] becomes "a;b" with the default
            ' separator.
            If arrLista Is Nothing Then Return ""
            Return String.Join(strSeparador, arrLista)
        End Get
    End Property

End Class
