Public Module GestioneMatematica

#Region "workingCode"


    ''' <summary>
    ''' Restituisce il valore arrotondato a 2 decimali del parametro passato al metodo.
    ''' Per le operazioni e l'arrotondamento utilizza il tipo decimal
    ''' </summary>
    Public Function stdRND(ByVal valore As Decimal) As Decimal

        stdRND = 0
        Try

            ' AwayFromZero rounds midpoints outward: 2.345 gives 2.35 and -2.345 gives -2.35,
            ' where the default banker's rounding would give 2.34.
            stdRND = Math.Round(valore, 2, MidpointRounding.AwayFromZero)

        Catch ex As Exception

            Throw ex

        End Try

    End Function


    ''' <summary>
    ''' Effettua l'arrotondamento del valore passato a 4 cifre decimali.
    ''' </summary>
    Public Function stdRND4(ByVal valore As Decimal) As Decimal

        stdRND4 = 0
        Try

            ' Same midpoint rule at 4 places: 1.23455 gives 1.2346.
            stdRND4 = Math.Round(valore, 4, MidpointRounding.AwayFromZero)

        Catch ex As Exception

            Throw ex

        End Try

    End Function

    ''' <summary>
    ''' Restituisce una stringa di caratteri contente il valore passato formattato su 2 decimali.
    ''' Per effettuare l'arrotondamento del valore passato e formattarlo utilizza il tipo decimal.
    ''' </summary>
    Public Function stdFRM(ByVal valore As Decimal) As String

        stdFRM = "0,00"
        Try

            ' Format uses the current culture's decimal separator: 2.345 gives "2,35" under an
            ' Italian culture and "2.35" under an English one.
            stdFRM = Format(Math.Round(valore, 2, MidpointRounding.AwayFromZero), "0.00")

        Catch ex As Exception

            Throw ex

        End Try

    End Function

    ''' <summary>
    ''' Restituisce una stringa random di 8 caratteri contenenti valori 0 o 1
    ''' </summary>
    Public Function generazioneStringaRandom() As String

        generazioneStringaRandom = ""
        Try
            ' A new Random is seeded from the clock on each call, so calls made close together can
            ' return the same string.
            Dim random As New Random

            For i As Integer = 0 To 7

                generazioneStringaRandom &= random.Next(2)

            Next

        Catch ex As Exception
            Throw ex
        End Try

    End Function

#End Region


End Module
