' Reads and writes one named section of an INI file, treating it as a numbered list plus an Ultimo
' entry. Ultimo and Entrada go through the ClsIni reader. Array instead reads the file text itself
' and collects the values of numeric keys in the order they appear in the file. With Option
' Compare Text, the section header matches regardless of case.
Option Compare Text
Public Class ClsListaStrings

    Private _parent As ClsEnlaceNotarnet = Nothing
    Private _Seccion As String = ""
    Private _ini As ClsIni = Nothing

    Friend Sub New(ByVal parent As ClsEnlaceNotarnet, ByVal ini As ClsIni, ByVal strNombreSeccion As String)
        Me._parent = parent
        Me._ini = ini
        Me._Seccion = strNombreSeccion
    End Sub

    Friend ReadOnly Property InisNotarnet() As ClsInisNotarnet
        Get
            Return Me._parent.InisNotarnet
        End Get
    End Property

    Public Property Ultimo() As String
        Get
            Return _ini.ReadEntry(Me._Seccion, "Ultimo", "")
        End Get
        Set(ByVal value As String)
            _ini.WriteEntry(Me._Seccion, "Ultimo", value)
        End Set
    End Property

    Public Property Entrada(ByVal idx As Int16) As String
        Get
            Return _ini.ReadEntry(Me._Seccion, idx, "")
        End Get
        Set(ByVal value As String)
            _ini.WriteEntry(Me._Seccion, idx, value)
        End Set
    End Property

    ''' <summary>
    ''' A matching header turns collection on and any other header turns it off. Inside the section,
    ''' only lines whose text before the first = is numeric are kept, and the value is everything
    ''' after that =. For example, 1=a, x=b, 2=c=d gives {"a", "c=d"}. Returns Nothing when no entry
    ''' is found.
    ''' </summary>
    Public ReadOnly Property Array() As String()
        Get
            Dim sb As New Text.StringBuilder("")
            Dim arrl() As String = Nothing

            Using fs As New System.IO.StreamReader(Me._ini.Path, System.Text.Encoding.Default)
                Dim blnSeccionEncontrada As Boolean = False
                While fs.Peek >= 0
                    Dim strLinea As String = fs.ReadLine
                    If strLinea.Trim = "[" & _Seccion & "]" Then
                        blnSeccionEncontrada = True
                    ElseIf strLinea.Trim.StartsWith("[") And strLinea.Trim.EndsWith("]") Then
                        blnSeccionEncontrada = False
                    ElseIf blnSeccionEncontrada AndAlso (strLinea.IndexOf("=") <> -1) Then
                        If IsNumeric(strLinea.Substring(0, strLinea.IndexOf("="))) Then
                            Try
                                ' UBound throws while arrl is still Nothing, so the first entry
                                ' goes through the Catch and starts a one-element array.
                                ReDim Preserve arrl(UBound(arrl) + 1)

                            Catch ex As Exception
                                ReDim arrl(0)
                            End Try
                            arrl(UBound(arrl)) = strLinea.Substring(strLinea.IndexOf("=") + 1)
                        End If
                    End If
                End While
            End Using
            Return arrl
        End Get

    End Property

    Public ReadOnly Property Lista(Optional ByVal strSeparador As String = ";") As String
        Get
            Dim arr() As String = Me.Array
            ' A missing section or an empty list gives an empty string instead of Nothing.
            If arr Is Nothing Then
                Return ""
            End If
            Return String.Join(strSeparador, arr)
        End Get
    End Property

End Class
