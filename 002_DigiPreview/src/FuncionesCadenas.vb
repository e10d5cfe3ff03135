''' <summary>
''' String and number helpers: filters that keep only certain character classes, converters for
''' empty, null and numeric values, and a date/time validator. EsFechaVal is the public entry point
''' for validation. It splits text at the first space, hands the date part to Esfecha and the time
''' part to EsHoraValida. Esfecha picks a layout by length and sends every accepted layout through
''' shared checks built on EsNumerico, EsDia and, for February, bisiesto. Most functions trap errors
''' with On Error GoTo, show a MsgBox naming the routine and leave through an exit label, so the
''' caller gets whatever return value was set before the error. The validators signal success as the
''' Integer 1 and failure as 0, except EsHoraValida and bisiesto, which return Boolean.
''' </summary>
Module FuncionesCadenas
    ' <summary>
    ' Función que devuelve solo caracteres imprimibles
    ' </summary>
    Function QUITARCARACTERESNOIMPRIMIBLES(ByVal cnombre As String) As String
        ' Keeps only characters whose Asc code is a digit (48–57), an uppercase letter (65–90) or
        ' a lowercase letter (97–122). Spaces, punctuation and every code from 123 up are dropped.
        ' Example: "A-1 b!" gives "A1b". Empty input skips the loop and returns an empty string.
        Dim ca As Integer
        Dim caracter As Integer
        Dim cnombre2 As String = ""
        Dim letra As String
        Dim logitid As Integer = Len(cnombre)
        For ca = 1 To logitid
            letra = Mid(cnombre, ca, 1)
            caracter = Asc(letra)
            If caracter < 48 Or _
               caracter >= 58 And caracter <= 64 Or _
               caracter >= 91 And caracter <= 96 Or _
              caracter >= 123 Then
                'Nada
            Else
                cnombre2 = cnombre2 & letra
            End If
        Next
        Return cnombre2
    End Function
    ' <summary>
    ' Función que devuelve SoloAlfanumericosguionyespacios
    ' </summary>
    Function SoloAlfanumericosguionyespacios(ByVal cnombre As String) As String
        ' Works the other way from the function above, by listing what to keep: space (32), hyphen
        ' (45), dot (46), underscore (95), digits and unaccented ASCII letters. Everything else is
        ' dropped. Example: "Ref_1.a/b c" loses only the slash and gives "Ref_1.ab c".
        Dim ca As Integer
        Dim caracter As Integer
        Dim cnombre2 As String = ""
        Dim letra As String
        Dim logitid As Integer = Len(cnombre)
        For ca = 1 To logitid
            letra = Mid(cnombre, ca, 1)
            caracter = Asc(letra)
            If caracter = 46 Or _
                caracter = 32 Or _
                caracter = 45 Or _
              caracter > 47 And caracter < 58 Or _
              caracter > 64 And caracter < 91 Or _
              caracter = 95 Or _
              caracter > 96 And caracter < 123 Then
                cnombre2 = cnombre2 & letra
            End If
        Next
        Return cnombre2
    End Function
    ' <summary>
    ' Función que devuelve solo los números
    ' </summary>
    Function QuitarPuntosYcaracteres(ByVal num As String) As String
        On Error GoTo QUIERR
        Dim t_num As String
        Dim salen As String
        Dim longitid As Integer
        Dim ca As Integer
        Dim letra As String
        ' The result is preset to the input. If an error jumps to QUIERR, the final assignment is
        ' skipped and the caller still receives the original text after the message.
        QuitarPuntosYcaracteres = num
        t_num = ""
        longitid = Len(num)
        For ca = 1 To longitid
            letra = Mid(num, ca, 1)
            ' Only comma, dot, hyphen and underscore are removed, and letters pass through. So
            ' "1.234,5-6" gives "123456" and "A-1" gives "A1".
            If letra = "," Or _
               letra = "." Or _
               (letra = "-") Or _
               letra = "_" Then
                'Nada
            Else
                t_num = t_num & letra
            End If
        Next
        ' t_num ahora no tiene puntos
        QuitarPuntosYcaracteres = t_num
QUIEND:    Exit Function
QUIERR:    MsgBox("Error " & Err().Number & ": " & Err().Description, vbCritical, "FCampos.QuitarPuntosYcaracteres")
        Resume QUIEND
    End Function
    ' <summary>
    ' Función que devuelve impar
    ' </summary>
    Public Function impar(ByVal t)
        On Error GoTo impar
        ' VB Mod keeps the sign of the dividend, so 7 gives 1, 8 gives 0 and -3 gives -1. A value
        ' that cannot be used with Mod raises and is reported by the message box.
        impar = t Mod 2
impar1: Exit Function
impar: MsgBox("Error " & Err().Number & ": " & Err().Description, vbCritical + vbOKOnly, "FuncionesPaginacion.impar")
        Resume impar1
    End Function
    ' <summary>
    ' Función que con el siguiente criterio devuelve un valor numérico dado un valor tipo string:
    ' Si el valor pasado está vacío devolverá "0"
    ' Si el valor pasado está relleno aplicará un Conversion.Str
    ' </summary>
    ' <param name="Valor">Valor string a tratar</param>
    ' <returns>Valor numérico</returns>
    Public Function ncc(ByVal Valor)
        On Error GoTo ncc
        ' Conversion.Str puts a leading space before non-negative numbers, so 5 becomes " 5" while
        ' -5 becomes "-5". The empty or null case returns "0" without that space.
        If String.IsNullOrEmpty(Valor) Then
            ncc = "0"
        Else
            ncc = Conversion.Str(Valor)
        End If
ncc1:   Exit Function
' After the message the function exits with no value assigned, so the caller gets Nothing.
ncc:    MsgBox(Err().Description & vbCr & vbCr & "Codigo Mensaje: " & Err().Number)
        Resume ncc1
    End Function
    Function EsFechaVal(ByVal cCadena As String) As Integer
        On Error GoTo EsFechaVal
        Dim lExisteEspacio As Boolean
        Dim tiene As Integer
        Dim Fecha As Object
        Dim lHora As Object
        Dim lnExp As Integer

        ' Starts at 0 so that every early Exit Function and the error path report the text as
        ' invalid.
        EsFechaVal = 0
        ' The first space separates a date from a time. Text with no space is either a lone time,
        ' if it contains a colon, or a lone date.
        tiene = InStr(cCadena, " ")
        If tiene = 0 Then
            cCadena = Trim(cCadena)
            tiene = InStr(cCadena, ":")
            Select Case tiene
                ' A colon marks a lone time, and the result becomes 1 only if EsHoraValida accepts
                ' it.
                Case Is > 0
                    If EsHoraValida(cCadena) Then
                        EsFechaVal = 1
                    End If
                Case Else
                    EsFechaVal = Esfecha(cCadena)
            End Select
        Else
            ' The date part is everything before the first space, and the time part is the rest
            ' with surrounding spaces trimmed. For "dd/mm/aaaa hh:mm" these are "dd/mm/aaaa" and
            ' "hh:mm", and both must pass for a result of 1. A leading space leaves an empty date
            ' part, which Esfecha rejects.
            Fecha = Left(cCadena, tiene - 1)
            lHora = Trim(Mid(cCadena, tiene))
            If Esfecha(Fecha) Then
                If EsHoraValida(lHora) Then
                    EsFechaVal = 1
                    cCadena = Fecha + Space(1) + lHora
                Else
                    Exit Function
                End If
            Else
                Exit Function
            End If
        End If
EsFechaVal1: Exit Function
EsFechaVal: MsgBox("Error " & Err().Number & ": " & Err().Description, vbCritical + vbOKOnly, "FCampos.EsFechaVal")
        Resume EsFechaVal1
    End Function
    Private Function Esfecha(ByVal cFecha As String) As Integer
        On Error GoTo Esfecha

        Dim longi As Long
        Dim tiene As Long
        Dim Sgns As String
        Dim dia As String = String.Empty
        Dim mes As String = String.Empty
        Dim Year As String = String.Empty
        Dim lnExp As Integer


        ' Assumes the date is valid and lowers the result to 0 on any failed check; the checks
        ' after Esfecha1 only ever set 0, so the result cannot climb back to 1. The layout is
        ' chosen by length: d and m stand for one digit, dd and mm for two. Separators are "/" or
        ' "-".
        Esfecha = 1
        longi = Len(cFecha)
        Select Case longi

            ' Lengths 3 and 4 hold day and month only (d/m, dd/m, d/mm), split at the first "/"
            ' or, if there is none, the first "-". The year is taken as the last two characters of
            ' today's date as text.
            Case 3, 4
                tiene = InStr(1, cFecha, "/")
                If tiene = 0 Then
                    tiene = InStr(1, cFecha, "-")
                End If
                If tiene = 0 Then
                    Esfecha = 0
                    GoTo Esfecha2
                Else
                    dia = Mid(cFecha, 1, tiene - 1)
                    mes = Mid(cFecha, tiene + 1)
                    Year = Right(Date.Today, 2)
                    ' String.Format with Year as the format text has no placeholder, so it returns
                    ' Year unchanged and the composed text is day/month/two-digit year. If CDate
                    ' cannot read it, the error handler shows a message and returns 0.
                    cFecha = CDate(dia & "/" & mes & "/" & String.Format(Year, "MM/dd/yyyy"))
                    GoTo Esfecha1
                End If
            ' Length 5 is dd?mm, with a "-" or "/" required at position 3. Positions 1–2 become
            ' the day and positions 4–5 the month.
            Case 5
                dia = Left(cFecha, 2)
                mes = Right(cFecha, 2)
                Year = Right(Date.Today, 2)
                If Mid(cFecha, 3, 1) <> "-" And Mid(cFecha, 3, 1) <> "/" Then
                    Esfecha = 0
                    GoTo Esfecha2
                Else
                    cFecha = CDate(dia & "/" & mes & "/" & String.Format(Year, "MM/dd/yyyy"))
                    GoTo Esfecha1
                End If
            ' Length 6 is d?m?aa: the separators at positions 2 and 4 must match each other, and
            ' the last two characters must pass EsNumerico as the year.
            Case 6
                dia = Left(cFecha, 1)
                mes = Mid(cFecha, 3, 1)
                Year = Right(cFecha, 2)
                lnExp = EsNumerico(Year)
                If lnExp = 0 Then
                    Esfecha = 0
                    GoTo Esfecha2
                End If
                If (Mid(cFecha, 2, 1) = "-" And Mid(cFecha, 4, 1) = "-") Or (Mid(cFecha, 2, 1) = "/" And Mid(cFecha, 4, 1) = "/") Then
                    'Si es correcto seguimos hacia abajo
                Else
                    Esfecha = 0
                    GoTo Esfecha2
                End If
                GoTo Esfecha1
            ' Length 7 is either dd?m?aa (separator at 3, one-digit month) or d?mm?aa (separator
            ' at 2, two-digit month). In both layouts the second separator sits at position 5 and
            ' must be the character that was found.
            Case 7
                tiene = InStr(1, cFecha, "/")
                Sgns = "/"
                If tiene = 0 Then
                    tiene = InStr(1, cFecha, "-")
                    Sgns = "-"
                End If
                If tiene = 0 Then
                    Esfecha = 0
                    GoTo Esfecha2
                Else
                    If Mid(cFecha, 5, 1) = Sgns Then
                        'Si es correcto seguimos hacia abajo
                    Else
                        Esfecha = 0
                        GoTo Esfecha2
                    End If
                    dia = Mid(cFecha, 1, tiene - 1)
                    If tiene = 3 Then
                        mes = Mid(cFecha, tiene + 1, 1)
                    Else
                        mes = Mid(cFecha, tiene + 1, 2)
                    End If
                    Year = Right(cFecha, 2)
                    lnExp = EsNumerico(Year)
                    If lnExp = 0 Then
                        Esfecha = 0
                        GoTo Esfecha2
                    End If
                    GoTo Esfecha1
                End If
            ' Length 8 is read as dd?mm?aa when positions 3 and 6 hold matching separators.
            ' Otherwise it is tried as d?m?aaaa, with separators at 2 and 4 and a four-character
            ' year.
            Case 8
                If (Mid(cFecha, 3, 1) = "/" And Mid(cFecha, 6, 1) = "/") Or (Mid(cFecha, 3, 1) = "-" And Mid(cFecha, 6, 1) = "-") Then
                    dia = Left(cFecha, 2)
                    mes = Mid(cFecha, 4, 2)
                    Year = Right(cFecha, 2)
                    lnExp = EsNumerico(Year)
                    If lnExp = 0 Then
                        Esfecha = 0
                        GoTo Esfecha2
                    End If
                Else
                    dia = Left(cFecha, 1)
                    mes = Mid(cFecha, 3, 1)
                    Year = Right(cFecha, 4)
                    lnExp = EsNumerico(Year)
                    If lnExp = 0 Then
                        Esfecha = 0
                        GoTo Esfecha2
                    End If
                    If (Mid(cFecha, 2, 1) = "-" And Mid(cFecha, 4, 1) = "-") Or (Mid(cFecha, 2, 1) = "/" And Mid(cFecha, 4, 1) = "/") Then
                        'Si es correcto seguimos hacia abajo
                    Else
                        Esfecha = 0
                        GoTo Esfecha2
                    End If
                End If
                GoTo Esfecha1
            ' Length 9 is dd?m?aaaa when positions 3 and 5 hold matching separators. Otherwise it
            ' is tried as d?mm?aaaa, with separators at 2 and 5. The year is always the last four
            ' characters.
            Case 9
                If (Mid(cFecha, 3, 1) = "/" And Mid(cFecha, 5, 1) = "/") Or (Mid(cFecha, 3, 1) = "-" And Mid(cFecha, 5, 1) = "-") Then
                    dia = Left(cFecha, 2)
                    mes = Mid(cFecha, 4, 1)
                    Year = Right(cFecha, 4)
                    lnExp = EsNumerico(Year)
                    If lnExp = 0 Then
                        Esfecha = 0
                        GoTo Esfecha2
                    End If
                Else
                    dia = Left(cFecha, 1)
                    mes = Mid(cFecha, 3, 2)
                    Year = Right(cFecha, 4)
                    lnExp = EsNumerico(Year)
                    If lnExp = 0 Then
                        Esfecha = 0
                        GoTo Esfecha2
                    End If
                    If (Mid(cFecha, 2, 1) = "-" And Mid(cFecha, 5, 1) = "-") Or (Mid(cFecha, 2, 1) = "/" And Mid(cFecha, 5, 1) = "/") Then
                        'Si es correcto seguimos hacia abajo
                    Else
                        Esfecha = 0
                        GoTo Esfecha2
                    End If
                End If
                GoTo Esfecha1
            Case 10     'dd/mm/aaaa
                If (Mid(cFecha, 3, 1) = "/" And Mid(cFecha, 6, 1) = "/") Or (Mid(cFecha, 3, 1) = "-" And Mid(cFecha, 6, 1) = "-") Then
                    'Si es correcto seguimos hacia abajo
                Else
                    Esfecha = 0
                    GoTo Esfecha2
                End If
                ' This case has no GoTo, so after these assignments it leaves the Select and runs
                ' straight into the shared checks.
                dia = Left(cFecha, 2)
                mes = Mid(cFecha, 4, 2)
                Year = Right(cFecha, 4)
                lnExp = EsNumerico(Year)
                If lnExp = 0 Then
                    Esfecha = 0
                    GoTo Esfecha2
                End If
            ' Other lengths, including empty text, set 0 and also fall into the shared checks,
            ' which can only keep the result at 0.
            Case Else
                Esfecha = 0
        End Select
Esfecha1:
        ' Shared checks for every accepted layout: the day and month must be numeric text, EsDia
        ' must accept the day for that month and year, and the month must not exceed 12. For
        ' "31/04/aaaa", EsDia rejects day 31 in month 4, so the result is 0.
        lnExp = EsNumerico(dia)
        If lnExp = 0 Then
            Esfecha = 0
        End If
        lnExp = EsNumerico(mes)
        If lnExp = 0 Then
            Esfecha = 0
        End If
        lnExp = EsDia(dia, mes, Year)
        If lnExp = 0 Then
            Esfecha = 0
        End If
        If Val(mes) < 0 Or Val(mes) > 12 Then
            Esfecha = 0
        End If
' GoTo Esfecha2 lands here, skipping the shared checks and leaving with the 0 already set.
Esfecha2:
Esfecha5:  Exit Function
Esfecha:   MsgBox("Error " & Err().Number & ": " & Err().Description, vbCritical + vbOKOnly, "FCampos.Esfecha")
        ' Any runtime error, such as CDate rejecting a short form, shows the message and then
        ' forces the result to 0.
        Esfecha = 0
        Resume Esfecha5
    End Function
    Private Function EsDia(ByVal cDia As String, ByVal cMes As String, ByVal cAnno As String) As Integer
        On Error GoTo EsDia
        'comprobar hacia abajo... si hay algun error poner el estado a cero y ponerlo
        EsDia = 0
        Dim Day As Object = Val(cDia)

        ' Months 1, 3, 5, 7, 8, 10 and 12 allow days 1–31, and months 4, 6, 9 and 11 allow 1–30.
        ' February allows 1–29 when bisiesto is true and 1–28 otherwise. Any other month,
        ' including 0 and 13, returns 0. Example: day 29, month 2, year "23" gives 23 Mod 4 = 3,
        ' so it is not leap and the result is 0.
        Select Case Val(cMes)
            Case 1, 3, 5, 7, 8, 10, 12
                If Day > 0 And Day < 32 Then
                    EsDia = 1
                End If
            Case 4, 6, 9, 11
                If Day > 0 And Day < 31 Then
                    EsDia = 1
                End If
            Case 2
                If bisiesto(cAnno) Then
                    If Day > 0 And Day < 30 Then
                        EsDia = 1
                    End If
                Else
                    If Day > 0 And Day < 29 Then
                        EsDia = 1
                    Else
                        Exit Function
                    End If
                End If
            Case Else
                Exit Function
        End Select

EsDia5: Exit Function
EsDia:  MsgBox("Error " & Err().Number & ": " & Err().Description, vbCritical + vbOKOnly, "FCampos.EsDia")
        Resume EsDia5
    End Function
    Private Function EsHoraValida(ByVal cHora As String) As Boolean
        On Error GoTo EsHoraValida
        ' Assumes the time is valid. TimeValue raises on text it cannot read as a time, such as
        ' "25:00", and the handler turns error numbers 134 and 13 into False.
        EsHoraValida = True
        Dim Hora As Object = TimeValue(cHora)
HoraValidaFecha5: Exit Function
EsHoraValida: If Err().Number = 134 Or Err().Number = 13 Then
            EsHoraValida = False
            Err().Clear()
        End If
        ' Unlike the other routines, this handler shows no message, so a bad time reaches the
        ' caller only as False.
        Exit Function
    End Function
    Private Function bisiesto(ByVal cAnno As String) As Boolean
        On Error GoTo bisiesto
        ' The leap test is divisibility of Val(cAnno) by 4, so "24" is leap and "23" is not. A
        ' four-digit year and its last two digits give the same answer, because 100 is a multiple
        ' of 4. Non-numeric text reads as 0 and so counts as leap.
        If Val(cAnno) Mod 4 = 0 Then
            bisiesto = True
        Else
            bisiesto = False
        End If
bisiesto2:
        Exit Function
bisiesto:   MsgBox("Error " & Err().Number & ": " & Err().Description, vbCritical + vbOKOnly, "FCampos.bisiesto")
        Resume bisiesto2
    End Function
    ' <summary>
    ' Función que devuelve si es número
    ' </summary>
    Function EsNumerico(ByVal cnum As String) As Integer
        On Error GoTo EsNumerico
        Dim estado As Integer
        Dim logitid As Integer
        Dim n As Integer
        Dim inicio As Integer
        Dim letra

        ' Returns 1 unless some character after an optional leading + or - is outside 0–9 and is
        ' not ',' or '.'. Separators may appear anywhere and any number of times, so "+1.234,5"
        ' and "1,,2" both give 1, while "12a" gives 0. Empty text, or a lone sign, skips the loop
        ' and gives 1.
        EsNumerico = 1
        estado = 1
        inicio = 1
        If Left(cnum, 1) = "-" Or Left(cnum, 1) = "+" Then
            inicio = 2
        End If

        For n = inicio To Len(cnum)
            letra = Mid(cnum, n, 1)
            If letra <> "," And letra <> "." Then
                ' This compares one-character strings, so any character that sorts below "0" or
                ' above "9" fails.
                If letra < "0" Or letra > "9" Then
                    EsNumerico = 0
                    Exit For
                End If
            End If
        Next n
EsNumerico1: Exit Function
EsNumerico: MsgBox("Error " & Err().Number & ": " & Err().Description, vbCritical + vbOKOnly, "FCampos.EsNumerico")
        Resume EsNumerico1
    End Function
    Function EsNumericoConGuionesEspacios(ByVal cnum As String) As Integer
        On Error GoTo EsNumerico
        Dim estado As Integer
        Dim logitid As Integer
        Dim n As Integer
        Dim inicio As Integer
        Dim letra

        ' Same scan as EsNumerico, but the allowed non-digits are hyphen, dot, space and
        ' underscore, and a comma now fails. Example: "12-34 56" gives 1 and "1,5" gives 0.
        ' Skipping a leading sign matters only for "+", since "-" is already allowed anywhere.
        EsNumericoConGuionesEspacios = 1
        estado = 1
        inicio = 1
        If Left(cnum, 1) = "-" Or Left(cnum, 1) = "+" Then
            inicio = 2
        End If

        For n = inicio To Len(cnum)
            letra = Mid(cnum, n, 1)
            If letra <> "-" And letra <> "." And letra <> " " And letra <> "_" Then
                If letra < "0" Or letra > "9" Then
                    EsNumericoConGuionesEspacios = 0
                    Exit For
                End If
            End If
        Next n
EsNumerico1: Exit Function
' Labels are local to each procedure, so reusing the EsNumerico label names does not clash. The
' message still names FCampos.EsNumerico.
EsNumerico: MsgBox("Error " & Err().Number & ": " & Err().Description, vbCritical + vbOKOnly, "FCampos.EsNumerico")
        Resume EsNumerico1
    End Function
    ' <summary>
    ' Función que convierte páginas a folios
    ' </summary>
    Private Function PaginasaFolios(ByVal t)
        On Error GoTo paginas
        ' Halves the count and rounds odd values up. 5 gives Int(2.5 + 0.5) = 3, and 4 gives Int(2
        ' + 0.5) = 2.
        PaginasaFolios = Int((t / 2) + 0.5)
ppp1:   On Error Resume Next
        Exit Function
paginas: MsgBox("Error " & Err().Number & ": " & Err().Description, vbCritical + vbOKOnly, "FuncionesCadenas.PaginasaFolios")
        Resume ppp1
    End Function
    Function nValorNumero(ByVal cNumero As String) As Double
        On Error GoTo nValorNumero
        ' Non-numeric or empty text returns 0 instead of raising. IsNumeric and CDbl both read the
        ' text using the current culture's separators.
        If IsNumeric(cNumero) Then
            nValorNumero = CDbl(cNumero)
        Else
            nValorNumero = 0
        End If
nValorNumero1: Exit Function
nValorNumero: Dim lError As Integer
        lError = Err().Number
        MsgBox("Error " & Err().Number & ": " & Err().Description, vbCritical, "NumeroFunciones.nValorNumero")
        Resume nValorNumero1
    End Function
    Function CadenaVaciaAEspacio(ByVal cCadena As String) As String
        On Error GoTo CadenaVaciaAEspacio
        ' Returns the input unchanged unless it is empty or only spaces, in which case it returns
        ' a single space. Trim maps Nothing to an empty string, so Nothing also yields " ".
        CadenaVaciaAEspacio = cCadena
        If Trim(cCadena) = "" Then
            CadenaVaciaAEspacio = " "
        End If
CadenaVaciaAEspacio1: Exit Function
CadenaVaciaAEspacio:
        Dim lError As Integer
        lError = Err().Number
        MsgBox("Error " & Err().Number & ": " & Err().Description, vbCritical + vbOKOnly, "FuncionesCadenas.CadenaVaciaAEspacio")
        Resume CadenaVaciaAEspacio1
    End Function
    Public Function CNulocadenaVacia(ByVal Valor)
        On Error GoTo CNulocadenaVacia

        ' Or evaluates both operands, so String.IsNullOrEmpty also runs when Valor is Nothing. For
        ' Nothing it returns True, giving "". Non-empty text is returned unchanged.
        If IsNothing(Valor) Or String.IsNullOrEmpty(Valor) Then
            CNulocadenaVacia = ""
        Else
            CNulocadenaVacia = Valor
        End If
CNulocadenaVacia1:   Exit Function
CNulocadenaVacia:    MsgBox(Err().Description & vbCr & vbCr & "Codigo Mensaje: " & Err().ToString)
        Resume CNulocadenaVacia1
    End Function
    ' <summary>
    ' Función que sustituye punto por coma.
    ' </summary>
    Function PuntoToComa(ByVal unValor As String) As String
        On Error GoTo PuntoComa

        Dim mIndice As Integer
        Dim longitid As Integer
        Dim caracter As String
        Dim mValue As String

        ' Replaces every '.' with ',', so "1.5" gives "1,5" and "1.234.5" gives "1,234,5". Commas
        ' already present are kept, and "0" and "" are passed through directly.
        If unValor = "0" Or unValor = "" Then
            mValue = unValor
        Else
            mValue = ""
            longitid = Len(unValor)
            For mIndice = 1 To longitid
                caracter = Mid(unValor, mIndice, 1)
                If caracter = "." Then
                    mValue = mValue + ","
                Else
                    mValue = mValue + caracter
                End If
            Next mIndice
        End If
        PuntoToComa = mValue

PuntoComa1: Exit Function
PuntoComa:  MsgBox("Error " & Err().Number & ": " & Err().Description, vbCritical, "FuncionesCadenas.PuntoToComa")
        Resume PuntoComa1
    End Function
    ' <summary>
    ' Función que devuelve el valor o 0 (vacio, null o no numérico) dado un valor tipo string
    ' </summary>
    ' <param name="Valor">Valor string pasado</param>
    ' <returns>0 (vacio, null o no numérico) o valor (numérico)</returns>
    Public Function nnc(ByVal Valor)
        On Error GoTo nnc
        ' Anything IsNumeric rejects, including Nothing and empty text, becomes the Integer 0.
        ' Numeric values come back in their original type, so the text "12" stays a string.
        If IsNumeric(Valor) = False Then
            nnc = 0
        Else
            nnc = Valor
        End If
nnc1:   Exit Function
nnc: MsgBox(Err().Description & vbCr & vbCr & "Codigo Mensaje: " & Err().ToString)
        Resume nnc1
    End Function
  
    Function AñadirString(ByVal strEntrada As String, _
    ByVal strElemento As String, _
    ByVal strSeparador As String) As String
        ' Añadir una cadena a otra añadiendo un separador entre ellas. Si la
        ' cadena a añadir está vacía, la cadena destino se conserva sin añadir
        ' el separador. Si la cadena destino está vacía, el separador no se
        ' añade.
        '   strEntrada - Cadena de entrada
        '   strElemento - Cadena a añadir
        '   strSeparador - Separador que se pondrá entre la cadena de entrada y la
        '                 cadena a añadir
        ' El valor devuelto por la función es la concatenación de la cadena de
        ' entrada, el separador y la cadena a añadir, a no ser que la cadena de
        ' entrada esté vacía (en cuyo caso se devuelve la cadena a añadir) o que
        ' la cadena a añadir esté vacía (en cuyo caso se devuelve la cadena de
        ' entrada)o que ambas cadenas estén vacias (en cuyo caso se devuelve una
        ' cadena vacía).
        If strEntrada = "" Then
            AñadirString = strElemento
        ElseIf strElemento = "" Then
            AñadirString = strEntrada
        Else
            ' Example: ("a", "b", ", ") gives "a, b", and ("", "b", ", ") gives "b".
            AñadirString = strEntrada & strSeparador & strElemento
        End If
    End Function
    ' <summary>
    ' Función que dada una cadena sustituye el último separador por una y griega
    ' </summary>
    ' <param name="strcad">Cadena de entrada</param>
    ' <param name="strCaracter">Separador, coma predeterminada</param>
    Function CadenaComaConYalFinal(ByVal strcad As Object, Optional ByVal strCaracter As String = ",")
        On Error GoTo CCCYF
        ' Añade una "y" e introduce tras la última coma de la cadena una espacio.
        ' El parámetro strCaracter es opcional y permite cambiar el delimitador.
        ' De lo contrario se emplea una coma.
        Dim strBucle As Integer
        Dim strLetra As String
        Dim strReturn As Object
        strReturn = ""
        ' Walks backwards collecting characters until it meets the last separator. That separator
        ' becomes " y ", and every earlier separator gets a space after it in one Replace call.
        ' Example: "a,b,c" collects "c", finds the comma at position 4, builds " y c", turns "a,b"
        ' into "a, b" and returns "a, b y c". With no separator the loop rebuilds the input
        ' unchanged, and empty input returns "".
        For strBucle = Len(strcad) To 1 Step -1
            strLetra = Mid(strcad, strBucle, 1)
            If strLetra = strCaracter Then
                strReturn = " y " + strReturn
                strReturn = Replace(Left(strcad, strBucle - 1), _
                strCaracter, strCaracter + " ") & strReturn
                Exit For
            Else
                strReturn = strLetra & strReturn
            End If
        Next strBucle
        CadenaComaConYalFinal = strReturn
CCCYF1:
        Exit Function
CCCYF:  MsgBox("Error " & Err().Number & ": " & Err().Description, vbCritical, "FuncionesCadenas.CadenaComaConYalFinal")
        Resume CCCYF1
    End Function
    ' <summary>
    ' Función que da puntos cada tres dígitos.
    ' </summary>
    ' <param name="cnum">Cadena con número </param>
    ' <returns>String</returns>
    Function PonerPuntos(ByVal cnum As String) As String
        On Error GoTo PonerPuntos
        Dim k As Integer
        Dim Inicio As Integer
        Dim t_num
        Dim dato As Integer
        Dim digito As String
        Inicio = 1
        t_num = ""
        dato = 0
        ' Text of three characters or fewer is returned as it is, sign included.
        If Len(cnum) <= 3 Then
            PonerPuntos = cnum
            Exit Function
        End If
        ' A leading sign is skipped during grouping and put back in front at the end.
        Select Case Left(cnum, 1)
            Case "-", "+"
                Inicio = 2
            Case Else
        End Select
        ' k starts one past the end so that Mid(cnum, k - 1, 1) reads characters right to left;
        ' the pass where k equals Inicio reads nothing. dato counts characters placed in the
        ' current group, and when it reaches 3 the next character is written with a '.' after it.
        ' Example: "-1234" reads 4, 3 and 2, then reads 1 with dato = 3, giving "1.234"; the sign
        ' then makes "-1.234".
        For k = Len(cnum) + 1 To Inicio Step -1
            If k <> Inicio Then
                digito = Mid(cnum, k - 1, 1)
                If dato = 3 And k > Inicio Then
                    t_num = (digito & ".") & t_num
                    dato = 0
                Else
                    t_num = digito & t_num
                End If
                dato = dato + 1
            End If
        Next k
        If Inicio = 2 Then
            t_num = Left(cnum, 1) & t_num
        End If
        PonerPuntos = t_num

PonerPuntos1: On Error GoTo 0 : Dim lError As Integer : Exit Function
PonerPuntos:   lError = Err().Number : MsgBox("Error " & Err().Number & ": " & Err().Description, vbCritical, "NumeroFunciones.PonerPuntos") : Resume PonerPuntos1
    End Function

End Module
