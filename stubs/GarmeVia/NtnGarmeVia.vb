' Stand-in for the GarmeVia document manager's COM server under its other ProgIds,
' NtnGarmeVia.ClsOpcGarmeVia and NtnGarmeVia.ClsEscanGarmeVia (what 001 creates; not to be had): the
' same objects as ObmezaGarmeVia.*, with the options under the names that end in Ntn.
Namespace Global.NtnGarmeVia

    ''' <summary>Its COM name is its full name, NtnGarmeVia.ClsOpcGarmeVia.</summary>
    Public Class ClsOpcGarmeVia
        Inherits ObmezaGarmeVia.ClsOpcGarmeVia

        Public Function GetCarpetaSinProcesarNtn() As String
            Return GetCarpetaSinProcesarObmeza()
        End Function

        Public Sub SetCarpetaSinProcesarNtn(ByVal Ruta As String)
            SetCarpetaSinProcesarObmeza(Ruta)
        End Sub

        Public Function GetCarpetaImagenesNtn() As String
            Return GetCarpetaImagenesObmeza()
        End Function

        Public Sub SetCarpetaImagenesNtn(ByVal Ruta As String)
            SetCarpetaImagenesObmeza(Ruta)
        End Sub

    End Class

    ''' <summary>Its COM name is its full name, NtnGarmeVia.ClsEscanGarmeVia.</summary>
    Public Class ClsEscanGarmeVia
        Inherits ObmezaGarmeVia.ClsEscanGarmeVia
    End Class

End Namespace
