Friend Class ntnTwain_IntercaladorAnversosReversos

    ''' <summary>
    ''' Expects all fronts first, then all backs. Six IDs a1 a2 a3 r1 r2 r3 become a1 r1 a2 r2
    ''' a3 r3. Three or fewer are returned unchanged.
    ''' </summary>
    Public Function IntercalarArrayImagenes(ByVal ArrayImagenes() As Int32) As Int32()
        Dim Imagenes() As Int32 = ArrayImagenes

        Try
            If ArrayImagenes.Length > 3 Then
                ' For odd lengths the last ID stays in the last slot.
                Dim bloques As Integer = CInt(Int(ArrayImagenes.Length / 2))
                Dim pagDest(ArrayImagenes.GetUpperBound(0)) As Integer
                For pagorigen As Integer = 0 To bloques - 1
                    pagDest((pagorigen * 2)) = ArrayImagenes(pagorigen)
                    pagDest(((pagorigen * 2) + 1)) = ArrayImagenes((pagorigen + bloques))
                Next
                If ArrayImagenes.Length Mod 2 = 1 Then
                    pagDest(ArrayImagenes.GetUpperBound(0)) = ArrayImagenes(ArrayImagenes.GetUpperBound(0))
                End If
                Imagenes = pagDest
            End If

        Catch ex As Exception
            'En caso de que se deba tratar el error o conocer trazas, esta es la sección a usar
        End Try

        Return Imagenes

    End Function

End Class
