Public Module GestioneOperazioniBinarie

    ''' <summary>
    ''' Trasforma il valore decimale passato in una stringa rappresentante il numero espresso in binario.
    ''' </summary>
    Function conversioneDecimaleBinario(ByVal valore As Integer) As String

        conversioneDecimaleBinario = ""

        Try

            ' A BitArray over one Integer holds 32 bits, with index 0 least significant. Reading
            ' from 31 down always gives 32 characters: 5 gives 29 zeros then 101, and -1 gives 32
            ' ones.
            Dim bits() As Integer = New Integer() {valore}
            Dim ba As New System.Collections.BitArray(bits)

            For i As Integer = ba.Count - 1 To 0 Step -1

                If ba.Item(i) = False Then

                    conversioneDecimaleBinario &= "0"

                Else

                    conversioneDecimaleBinario &= "1"

                End If

            Next

        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Restituisce un numero decimale partendo dalla stringa passata e rappresentante un numero binario di 32 bit
    ''' </summary>
    Function conversioneBinarioDecimale(ByVal valore As String) As Integer

        conversioneBinarioDecimale = 0

        Try

            ' Any length other than 32 returns 0. The last character has weight 1. A leading 1
            ' carries weight -2^31 (two's complement), so negative values convert
            ' back.
            If Len(valore) = 32 Then

                Dim contatore1 As Integer = 0

                For contatore As Integer = 32 To 1 Step -1

                    conversioneBinarioDecimale += CInt(Mid(valore, contatore, 1)) * If(contatore1 = 31, -(2 ^ contatore1), 2 ^ contatore1)
                    contatore1 += 1

                Next

            End If

        Catch ex As Exception
            Throw ex
        End Try

    End Function

End Module
