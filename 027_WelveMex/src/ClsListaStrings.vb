' Presents one section of an ini file as a list of strings: a last-used value, numbered entries
' and the whole list. Ultimo and Entrada go through the ini object. Array reads the file text
' directly and collects the value of every key that looks numeric, and Lista joins that result.
Option Compare Text
Imports System.Runtime.InteropServices
Imports IWelveMex

<ComClass()> _
Public Class ClsListaStrings
    Implements IWelveMex.ClsListaStrings
    Private _parent As ClsEnlaceNotarnet = Nothing
    Private _Seccion As String = ""
    ''' <summary>
    ''' Ini object and section chosen by the creator. ClsOtros builds three lists that share this
    ''' class but use different files and sections.
    ''' </summary>
    Private _ini As IBelneTro.ClsIni = Nothing

    Friend Sub New(ByVal parent As ClsEnlaceNotarnet, ByVal ini As IBelneTro.ClsIni, ByVal strNombreSeccion As String)
        _parent = parent
        _ini = ini
        _Seccion = strNombreSeccion
    End Sub
    <ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property
    <ComVisible(False)> _
    Public ReadOnly Property NtnLibFactory() As ClsVelraNoFactory
        Get
            Return _parent.NtnLibFactory
        End Get
    End Property

    Public Property Ultimo() As String Implements IWelveMex.ClsListaStrings.Ultimo
        Get
            Ultimo = _ini.ReadEntry(_Seccion, "Ultimo", "")
        End Get
        Set(ByVal Value As String)
            _ini.WriteEntry(_Seccion, "Ultimo", Value)
        End Set
    End Property

    Public Property Entrada(ByVal idx As Short) As String Implements IWelveMex.ClsListaStrings.Entrada
        Get
            ' The index becomes the key text. For example, idx 3 reads key "3" in the section.
            Entrada = _ini.ReadEntry(_Seccion, CStr(CInt(idx)), "")
        End Get
        Set(ByVal Value As String)
            _ini.WriteEntry(_Seccion, CStr(CInt(idx)), Value)
        End Set
    End Property

    ''' <summary>
    ''' Scans the file line by line. A section header turns collection on, any other header turns it
    ''' off, and inside the section each line whose key is numeric adds its value. For example,
    ''' lines "1=Foo", "Ultimo=2" and "2=Bar" give {"Foo","Bar"}. Values come out in file order, not
    ''' key order. If no numeric entries exist, the result is Nothing.
    ''' </summary>
    Public ReadOnly Property Array() As String() Implements IWelveMex.ClsListaStrings.Array
        Get
            Dim stbIniUrls As New Text.StringBuilder("")
            Dim aTmp As String() = Nothing

            Using sr As New IO.StreamReader(_ini.Path, System.Text.Encoding.Default)
                Dim boolSeccionCorrecta As Boolean = False
                Dim strTmp As String

                While sr.Peek >= 0
                    strTmp = sr.ReadLine()
                    ' Under Option Compare Text, the header match ignores case.
                    If strTmp.Trim = "[" & _Seccion & "]" Then
                        boolSeccionCorrecta = True
                    ElseIf strTmp.Trim.StartsWith("[") And strTmp.Trim.EndsWith("]") Then
                        boolSeccionCorrecta = False
                    Else
                        If boolSeccionCorrecta Then
                            If strTmp.IndexOf("=") <> -1 Then
                                If IsNumeric(strTmp.Substring(0, strTmp.IndexOf("="))) Then
                                    Try
                                        ' On the first match aTmp is still Nothing, so UBound
                                        ' throws. The catch then allocates a one-element array,
                                        ' and later matches grow it by one.
                                        ReDim Preserve aTmp(UBound(aTmp) + 1)
                                    Catch ex As Exception
                                        ReDim aTmp(0)
                                    End Try

                                    ' Everything after the first "=" is kept, including any
                                    ' further "=" characters.
                                    aTmp(UBound(aTmp)) = strTmp.Substring(strTmp.IndexOf("=") + 1)
                                End If
                            End If
                        End If
                    End If
                End While
            End Using

            Return aTmp
        End Get
    End Property

    Public ReadOnly Property Lista(Optional ByVal strSeparador As String = ";") As String Implements IWelveMex.ClsListaStrings.Lista
        Get
            Dim aLista As String() = Array
            ' When Array returns Nothing, Lista returns "" instead of joining, so an empty section
            ' gives an empty string.
            If aLista Is Nothing Then
                Return ""
            End If
            Return String.Join(strSeparador, aLista)
        End Get
    End Property
End Class
