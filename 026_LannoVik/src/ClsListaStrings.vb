' Presents one INI section as a list of numbered entries plus a separate "Ultimo" value, working
' on whichever ClsIni object and section name the creator supplies. Ultimo and Entrada read and
' write single keys through ClsIni. Array bypasses ClsIni and scans the file's text directly,
' collecting the numbered values. Lista builds on Array by joining those values into one string.
' Option Compare Text makes the = comparison of the section header case-insensitive.
Option Compare Text

Imports System.Runtime.InteropServices
Imports LorvaRa

<ComClass(ClsListaStrings.ClassId, ClsListaStrings.InterfaceId, ClsListaStrings.EventsId)> _
Public Class ClsListaStrings

#Region "Fundamentos del componente COM"
    ' Utilizado para el GUID en la declaración <ComClass()> y en las definiciones de constante.
    Public Const ClassId As String = "67E14DB3-88B2-4413-B948-D2BD6EF0E04C"
    Public Const InterfaceId As String = "BE92F890-33B6-4634-B5F4-FD777506B8F1"
    Public Const EventsId As String = "D3EBE3ED-C3F8-4206-90A9-EACF1CE595BF"
#End Region

#Region "Constructores de la clase"
    ''' <summary>
    ''' The section name and INI object are fixed at construction, so one instance always addresses
    ''' the same section of the same file.
    ''' </summary>
    Private _parent As EnlaceNotarnet = Nothing
    Private _Seccion As String = ""
    Private _ini As ClsIni = Nothing

    Friend Sub New(ByVal parent As EnlaceNotarnet, ByVal ini As ClsIni, ByVal strNombreSeccion As String)
        _parent = parent
        _ini = ini
        _Seccion = strNombreSeccion
    End Sub
#End Region

#Region "Propiedades"
    <ComVisible(False)> _
    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return _parent.InisNotarnet
        End Get
    End Property

    Public Property Ultimo() As String
        Get
            Return _ini.ReadEntry(_Seccion, "Ultimo", "")
        End Get
        Set(value As String)
            _ini.WriteEntry(_Seccion, "Ultimo", value)
        End Set
    End Property

    Public Property Entrada(ByVal idx As Short) As String
        Get
            ' The index itself is the key, so idx 3 reads the line "3=..." of the section.
            Return _ini.ReadEntry(_Seccion, idx, "")
        End Get
        Set(value As String)
            _ini.WriteEntry(_Seccion, idx, value)
        End Set
    End Property

    Public ReadOnly Property Array() As String()
        Get
            Dim strIni As New System.Text.StringBuilder("")

            Dim aux() As String = Nothing

            ' Reads the file on disk in the system's default ANSI encoding, so entries written
            ' through _ini are only seen here once they are in the file.
            Using leer As New System.IO.StreamReader(_ini.Path, System.Text.Encoding.Default)
                Dim blnDentraSeccion As Boolean = False

                While (leer.Peek() >= 0)
                    Dim ln As String = leer.ReadLine()

                    ' Any other bracketed line closes the section, so only lines between this
                    ' header and the next header are collected.
                    If ln.Trim() = "[" & _Seccion & "]" Then
                        blnDentraSeccion = True
                        Continue While
                    Else
                        If ln.Trim.StartsWith("[") And ln.Trim.EndsWith("]") Then
                            blnDentraSeccion = False
                            Continue While
                        End If
                    End If

                    ' Values keep file order, not numeric order, and keys such as Ultimo are
                    ' skipped, for example 2=b, Ultimo=b, 1=a gives {"b","a"}.
                    If blnDentraSeccion AndAlso ln.IndexOf("=") <> -1 Then
                        ' Sólo consideramos líneas con un número a la izquierda
                        If Not IsNumeric(ln.Substring(0, ln.IndexOf("="))) Then Continue While

                        ' On the first entry aux is Nothing and UBound throws, so the Catch
                        ' creates a one-element array; later entries grow it by one.
                        Try
                            ReDim Preserve aux(UBound(aux) + 1)
                        Catch ex As Exception
                            ReDim aux(0)
                        End Try
                        ' Everything after the first "=" is kept untrimmed, including any further
                        ' "=" characters.
                        aux(UBound(aux)) = ln.Substring(ln.IndexOf("=") + 1)
                    End If
                End While
            End Using

            ' Returns Nothing, not an empty array, when the section is absent or has no numbered
            ' entries.
            Return aux
        End Get
    End Property

    ''' <summary>
    ''' Joins the values from Array, for example {"a","b"} gives "a;b". It returns an empty string
    ''' when there are none.
    ''' </summary>
    Public ReadOnly Property Lista(Optional ByVal strSeparador As String = ";") As String
        Get
            Dim aux() As String = Array
            If aux Is Nothing Then Return ""

            Return String.Join(strSeparador, aux)
        End Get
    End Property
#End Region

End Class
