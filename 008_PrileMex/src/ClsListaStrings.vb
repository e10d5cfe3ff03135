' Exposes one section of an INI file to COM as a list of strings: numbered keys hold the entries,
' and a separate "Ultimo" key holds a single value. Single entries are read and written through
' ClsIni. Array instead scans the file itself and collects every value whose key is numeric, and
' Lista joins that result. The parent, ClsIni and section name given to the constructor are shared
' by every member.
Option Compare Text
Imports System.Text
Imports IBelneTro
Imports IPrileMex
Imports System.IO

<Microsoft.VisualBasic.ComClass("5FA1876B-2C24-41EC-ACCC-BD0D1287543F", "D56EF7A5-3379-434F-9D95-DF754A5CA584", "4D6D3470-319D-4365-82E3-52A245875966")> _
Public Class ClsListaStrings
    Implements IListaStrings

    Dim _parent As ClsEnlaceNotarnet = Nothing
    Dim _Seccion As String = ""
    Dim _ini As ClsIni = Nothing

    ''' <summary>
    ''' Only code in the same assembly can create instances, and the ini and section stored here are
    ''' used by every property for the life of the object.
    ''' </summary>
    Friend Sub New(ByVal parent As ClsEnlaceNotarnet, ByVal ini As ClsIni, ByVal strNombreSeccion As String)
        _parent = parent
        _ini = ini
        _Seccion = strNombreSeccion
    End Sub

    <System.Runtime.InteropServices.ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property

    <System.Runtime.InteropServices.ComVisible(False)> _
    Public ReadOnly Property NtnLibFactory() As ClsVelraNoFactory
        Get
            Return _parent.NtnLibFactory
        End Get
    End Property

    Property Ultimo() As String Implements IPrileMex.IListaStrings.Ultimo
        Get
            ' Because the key Ultimo is not numeric, Array and Lista never include it; a missing
            ' key reads as an empty string.
            Return _ini.ReadEntry(_Seccion, "Ultimo", "")
        End Get
        Set(ByVal value As String)
            _ini.WriteEntry(_Seccion, "Ultimo", value)
        End Set
    End Property

    Public Property Entrada(ByVal idx As Short) As String Implements IPrileMex.IListaStrings.Entrada
        Get
            ' The index becomes the key text, so idx 3 reads key "3", the same keys Array
            ' collects.
            Return _ini.ReadEntry(_Seccion, CStr(idx), "")
        End Get
        Set(ByVal value As String)
            _ini.WriteEntry(_Seccion, CStr(idx), value)
        End Set
    End Property

    ReadOnly Property Array() As String() Implements IPrileMex.IListaStrings.Array
        Get
            Dim strHasta As New StringBuilder("")
            Dim flgLeer As Boolean = False
            Dim strarrRes() As String = Nothing

            ' Reads the file at _ini.Path directly instead of going through ClsIni, using the
            ' system default encoding.
            Using sr = New StreamReader(_ini.Path, System.Text.Encoding.Default)
                ' en sr.Peek llegamos hasta el final del archivo
                While sr.Peek >= 0
                    Dim strLinea As String = sr.ReadLine()

                    ' Buscamos seccion
                    If strLinea.Trim = "[" & _Seccion & "]" Then
                        ' Reached when the trimmed line equals the section header, a comparison
                        ' that ignores case under Option Compare Text.
                        flgLeer = True
                    ElseIf strLinea.Trim.StartsWith("[") And strLinea.Trim.EndsWith("]") Then
                        ' Any other bracketed header ends the section, so its lines are skipped
                        ' until the wanted header appears again.
                        flgLeer = False
                    ElseIf flgLeer Then
                        ' Estamos dentro de la sección, vemos si hay entradas despreciando comentarios
                        If strLinea.IndexOf("=") <> -1 Then
                            ' Only keys that IsNumeric accepts count, so 2=abc adds abc while
                            ' Ultimo=x is skipped; values keep file order, not key order.
                            If IsNumeric(strLinea.Substring(0, strLinea.IndexOf("="))) Then
                                ' contiene una entrada con un =
                                Try
                                    ' On the first hit strarrRes is Nothing and UBound throws, so
                                    ' the Catch creates a one-element array; later hits grow it by
                                    ' one, keeping earlier values.
                                    ReDim Preserve strarrRes(UBound(strarrRes) + 1)
                                Catch ex As Exception
                                    ReDim strarrRes(0)
                                End Try
                                ' Keeps everything after the first = without trimming, so 3=a=b
                                ' stores a=b.
                                strarrRes(UBound(strarrRes)) = strLinea.Substring(strLinea.IndexOf("=") + 1)
                            End If
                        End If
                    End If

                End While

            End Using
            ' Nothing when the section is absent or has no numbered entries.
            Return strarrRes
        End Get
    End Property

    ReadOnly Property Lista(Optional ByVal strSeparador As String = ";") As String Implements IPrileMex.IListaStrings.Lista
        Get
            Dim strarrLista() As String = Array
            ' Array returns Nothing when there are no entries, which becomes an empty string here.
            If strarrLista Is Nothing Then
                Return ""
            Else
                ' With values a and b and the default separator this returns a;b.
                Return String.Join(strSeparador, strarrLista)
            End If
        End Get
    End Property

End Class
