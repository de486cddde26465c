Public Module GestioneStringhe

#Region "workingCode"

    ''' <summary>
    ''' Sostituisce il Punto Con la Virgola (SPCV): "12.50" diventa "12,50".
    ''' </summary>
    Public Function SPCV(ByVal valore As Object) As String
        Return Replace(CStr(valore), ".", ",")
    End Function

    ''' <summary>
    ''' Allinea la stringa a sinistra (allSin) o a destra alla lunghezza richiesta, troncandola se è più lunga.
    ''' </summary>
    Public Function UniformaStringa(ByVal str As String, ByVal lun As Integer, Optional ByVal allSin As Boolean = True) As String
        If Len(str) >= lun Then Return Mid(str, 1, lun)
        If allSin Then Return str & Space(lun - Len(str))
        Return Space(lun - Len(str)) & str
    End Function

    ''' <summary>
    ''' Restituisce la stringa ripetuta il numero di volte richiesto.
    ''' </summary>
    Public Function RipetiStringa(ByVal stringa As String, ByVal volte As Integer) As String
        Dim risultato As New System.Text.StringBuilder
        For contatore As Integer = 1 To volte
            risultato.Append(stringa)
        Next
        Return risultato.ToString
    End Function

    ''' <summary>
    ''' Restituisce la lunghezza della riga più lunga del testo (righe separate da CR+LF).
    ''' </summary>
    Public Function MassimaLunghezzaRiga(ByVal testo As String) As Integer
        Dim massimo As Integer = 0
        For Each riga As String In Split(testo, vbCrLf)
            If Len(riga) > massimo Then massimo = Len(riga)
        Next
        Return massimo
    End Function

    ''' <summary>
    ''' Toglie l'ultimo carattere della stringa (una stringa vuota resta vuota).
    ''' </summary>
    Public Function RimuoviUltimoCarattere(ByVal stringa As String) As String
        If Len(stringa) = 0 Then Return ""
        Return Mid(stringa, 1, Len(stringa) - 1)
    End Function

    ''' <summary>
    ''' Vero se la stringa non è vuota ed è fatta di sole cifre (0-9).
    ''' </summary>
    Public Function SoloNumeri(ByVal stringa As String) As Boolean
        If Len(stringa) = 0 Then Return False
        For Each carattere As Char In stringa
            If carattere < "0"c OrElse carattere > "9"c Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Spezza il testo in righe lunghe al massimo larghezza caratteri, andando a capo tra le parole
    ''' (una parola più lunga della colonna viene spezzata).
    ''' </summary>
    Public Function IncolonnaStringa(ByVal testo As String, ByVal larghezza As Integer) As String
        Dim righe As New List(Of String)
        Dim riga As String = ""
        For Each parola As String In Split(Trim(testo), " ")
            If parola = "" Then Continue For
            If riga <> "" AndAlso Len(riga) + 1 + Len(parola) > larghezza Then
                righe.Add(riga)
                riga = ""
            End If
            riga = IIf(riga = "", parola, riga & " " & parola)
            While Len(riga) > larghezza
                righe.Add(Mid(riga, 1, larghezza))
                riga = Mid(riga, larghezza + 1)
            End While
        Next
        If riga <> "" Then righe.Add(riga)
        Return String.Join(vbNewLine, righe)
    End Function

    ''' <summary>
    ''' Sostituisce con "_" ogni carattere non ammesso nel nome di un file: "A/B" diventa "A_B".
    ''' </summary>
    Public Function NomeFileValido(ByVal nome As String) As String
        For Each carattere As Char In System.IO.Path.GetInvalidFileNameChars()
            nome = nome.Replace(carattere, "_"c)
        Next
        Return nome
    End Function

    ''' <summary>
    ''' Controlla la partita IVA italiana: 11 cifre con l'ultima di controllo.
    ''' </summary>
    Public Function ControlloPIVAValida(ByVal piva As String) As Boolean
        Dim somma As Integer = 0
        Dim cifra As Integer

        piva = Trim(piva)
        If Len(piva) <> 11 Then Return False

        For posizione As Integer = 0 To 9
            If Not Char.IsDigit(piva(posizione)) Then Return False
            cifra = AscW(piva(posizione)) - AscW("0"c)
            ' le cifre in posizione pari (2a, 4a, ...) valgono il doppio, meno 9 se superano 9
            If posizione Mod 2 = 1 Then
                cifra *= 2
                If cifra > 9 Then cifra -= 9
            End If
            somma += cifra
        Next

        If Not Char.IsDigit(piva(10)) Then Return False
        Return (10 - somma Mod 10) Mod 10 = AscW(piva(10)) - AscW("0"c)
    End Function

    ''' <summary>
    ''' Controlla il codice fiscale: 16 caratteri con l'ultimo di controllo (persone fisiche,
    ''' anche omocodici) oppure 11 cifre come la partita IVA (soggetti diversi dalle persone fisiche).
    ''' </summary>
    Public Function ControlloCFISValido(ByVal codfisc As String) As Boolean
        ' valori dei caratteri in posizione dispari (1a, 3a, ...), per 0-9 e per A-Z
        Dim dispariCifre() As Integer = {1, 0, 5, 7, 9, 13, 15, 17, 19, 21}
        Dim dispariLettere() As Integer = {1, 0, 5, 7, 9, 13, 15, 17, 19, 21, 2, 4, 18, 20, 11, 3, 6, 8, 12, 14, 16, 10, 22, 25, 24, 23}
        Dim somma As Integer = 0
        Dim carattere As Char
        Dim valore As Integer

        codfisc = UCase(Trim(codfisc))
        If Len(codfisc) = 11 Then Return ControlloPIVAValida(codfisc)
        If Not codfisc Like "[A-Z][A-Z][A-Z][A-Z][A-Z][A-Z][0-9LMNPQRSTUV][0-9LMNPQRSTUV][A-Z][0-9LMNPQRSTUV][0-9LMNPQRSTUV][A-Z][0-9LMNPQRSTUV][0-9LMNPQRSTUV][0-9LMNPQRSTUV][A-Z]" Then Return False

        For posizione As Integer = 0 To 14
            carattere = codfisc(posizione)
            If posizione Mod 2 = 0 Then
                If Char.IsDigit(carattere) Then
                    valore = dispariCifre(AscW(carattere) - AscW("0"c))
                Else
                    valore = dispariLettere(AscW(carattere) - AscW("A"c))
                End If
            Else
                If Char.IsDigit(carattere) Then
                    valore = AscW(carattere) - AscW("0"c)
                Else
                    valore = AscW(carattere) - AscW("A"c)
                End If
            End If
            somma += valore
        Next

        Return ChrW(AscW("A"c) + somma Mod 26) = codfisc(15)
    End Function

#End Region

End Module
