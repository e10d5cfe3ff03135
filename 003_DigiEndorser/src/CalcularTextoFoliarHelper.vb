''' <summary>
''' Builds the folio stamp text from the configured template glConfig.Texto. %IdExp% and %NomDoc%
''' come from the module-wide strings, and %NumPag% and %TotalPag% come from the arguments. The PDF
''' and TIFF stamping routines call it once per stamped page. glImageId holds the TIFF image those
''' routines share. On an exception it shows the message and returns "".
''' </summary>
Module CalcularTextoFoliarHelper

    Public glStrIdExpediente As String = ""
    Public glStrNomDoc As String = ""
    Public glConfig As New Class_ntnConfiguradorFoliador
    Public glImageId As Integer = 0

    Public Function ObtenerTexto(ByVal PagActual As Integer, ByVal NumTotalPaginas As Integer) As String
        Dim Texto As String = ""
        Dim TextoTmp As String = ""

        Try
            '*******************************************************
            '************ CALCULO DE TEXTO FOLIAR ******************
            '*******************************************************

            TextoTmp = glConfig.Texto.Replace("%IdExp%", glStrIdExpediente)
            TextoTmp = TextoTmp.Replace("%NomDoc%", glStrNomDoc)
            TextoTmp = TextoTmp.Replace("%NumPag%", PagActual.ToString)
            TextoTmp = TextoTmp.Replace("%TotalPag%", NumTotalPaginas.ToString)

            Texto = TextoTmp
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Return Texto

    End Function

End Module
