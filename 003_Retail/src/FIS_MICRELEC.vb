' Turns point-of-sale calls from InterfacciaGenerale into slash-separated command lines and
' appends them to a text file in the printer folder, one new file per document, instead of talking
' to a port. SET_CLASS must run first: it stores the totals, tenders, paper width, tax identifiers
' and folder, and derives the change and the two model flags from markers in the folder path. Each
' document follows an open, add, close order. An open method calls COM_OPEN to create a uniquely
' named file, and the add methods write through the shared ListaComandi writer. The matching close
' method writes payments or footers, then calls COM_CLOSE. Paper width (_RULLO of 80 or more, or
' less) sets the column widths of every printed row, and every method rethrows any exception to
' its caller.
Imports System.IO

''' <summary>
''' One instance is reused across documents: COM_OPEN replaces the writer and advances
''' contatoreScontrini each time, while the per-sale values stay as SET_CLASS last set them.
''' </summary>
Public Class FIS_MICRELEC
    Implements InterfacciaGenerale

    'Lista comandi da scrivere nel file letto dalla stampante
    Private ListaComandi As StreamWriter
    ''' <summary>
    ''' Replaced by COM_OPEN on every open; only the name built there is ever used to create a file.
    ''' </summary>
    Private NOME_FILE As String = "Scontrino_XXX.txt"
    ''' <summary>
    ''' Appended to each file name so that two documents opened within the same millisecond still
    ''' get distinct names; COM_OPEN keeps it in the range 1 to 999999.
    ''' </summary>
    Private contatoreScontrini As Integer = 1 'do un valore al numero che segna il numero_[contatore]_SCONTRINO_.txt

    '******************************************************************************************************************
    ' AGGIUNGERE QUI LE VARIABILI GLOBALI CHE PRENDONO I VALORI INSERITI NELLE VARIABILI INTERNE ALLA SUB SET_CLASS
    '******************************************************************************************************************

    'Chiave per ACE semplice trattato come EDIPOS (simbolo §E nel percorso stampante)
    Private _modelloEdipos As Boolean = False

    'Chiave per modello HYDRA (simbolo §H nel percorso stampante)
    Private _modelloHydra As Boolean = False

    'Variabile che tiene conto del buffer dati del comando alla Hydra Invio_dati_fattura che memorizza nel buffer d_invio_dati_fattura tutte le caratteristiche che prendera' in consegna il comando fattura_bis appena prima dell'incasso
    Private _bufferTemporaneoComandoDatiFatturaHydra As String = ""

    Private _VARIAZIONESUTOT As Decimal = 0
    ''' <summary>
    ''' Printed as the total on non-fiscal receipts, summaries and the display, and used as the base
    ''' of _RESTOCALCOLATO.
    ''' </summary>
    Private _TOTALESCONTRINO As Decimal = 0
    ''' <summary>
    ''' Each of the three tender amounts (ticket, credit, cash) produces one payment line in
    ''' FIS_CLOSE and DOC_CLOSE, but only when it is greater than zero.
    ''' </summary>
    Private _PAGTICKET As Decimal = 0
    Private _PAGCREDITO As Decimal = 0
    Private _PAGCONTANTE As Decimal = 0
    Private _RESTOTICKET As Decimal = 0
    Private _SCONTRINOFINALE As Boolean = False
    Private _MISURATORE As String = ""  'per molinello ELE o METANO
    Private _NONFISCALE As Boolean = False
    Private _BAUD As Integer = 0
    Private _PARITA As String = ""
    Private _DATO As Integer = 0
    Private _STOP As Integer = 0
    Private _PORTA As Integer = 0
    Private _FLUSSO As Integer = 0
    ''' <summary>
    ''' Printer folder with any §E or §H marker already removed by SET_CLASS; COM_OPEN appends the
    ''' file name directly to it.
    ''' </summary>
    Private _PERCORSO As String = ""
    ''' <summary>
    ''' Paper width, compared with 80 everywhere. At 80 or more, fiscal descriptions get 30
    ''' characters and non-fiscal rows 36 columns (26 text + 10 amount). Below 80 they get 20 and 32
    ''' (22 + 10). Reports, drawer opening and paper cut are also gated on it.
    ''' </summary>
    Private _RULLO As Integer = 0
    Private _DISPLAYSIZE As Integer = 0
    Private _DISPLAYRIGHE As Integer = 0
    Private _PARTITAIVA As String = ""
    Private _CODICEFISCALE As String = ""
    Private _TABSCOPARLANTE As DataTable = Nothing
    Private _RESIDUOBP As Decimal = 0 'variabile che consente di stampare l'eventuale RESIDUO BUONO PASTO
    Private _DESCRESIDUOBP As String = "" 'variabile che consente di stampare l'eventuale descrizione residuo buono pasto
    ''' <summary>
    ''' Change owed, computed once in SET_CLASS and never negative; NFIS_CLOSE and DISP_LOADTOTRES
    ''' read it.
    ''' </summary>
    Private _RESTOCALCOLATO As Decimal = 0
    Private _FORMAPAGAMENTO_DESCRIZIONE As String = ""
    Private _FORMAPAGAMENTO_CODICE As String = ""
    Private _TOTALE_COMPLESSIVO As Decimal = 0

    '****************************************
    ' COSTRUTTORE DELL'INTERFACCIA STAMPANTE
    '****************************************

    Public Sub New()

    End Sub

    '**************************************************************************************************
    ' PER VALORIZZARE LE VARIABILI LOCALI + DEDICATE ALLA PERIFERICA, USARE QUESTA SUB AL CARICAMENTO
    '**************************************************************************************************

    Public Sub SET_CLASS(ByVal VARIAZIONESUTOT As Decimal, _
                         ByVal TOTALESCONTRINO As Decimal, _
                         ByVal PAGTICKET As Decimal, _
                         ByVal PAGCREDITO As Decimal, _
                         ByVal PAGCONTANTE As Decimal, _
                         ByVal RESTOTICKET As Decimal, _
                         ByVal SCONTRINOFINALE As Boolean, _
                         ByVal MISURATORE As String, _
                         ByVal NONFISCALE As Boolean, _
                         ByVal BAUD As Integer, _
                         ByVal PARITA As String, _
                         ByVal DATO As Integer, _
                         ByVal POTS As Integer, _
                         ByVal PORTA As Integer, _
                         ByVal FLUSSO As Integer, _
                         ByVal PERCORSO As String, _
                         ByVal RULLO As Integer, _
                         ByVal DISPLAYSIZE As Integer, _
                         ByVal DISPLAYRIGHE As Integer, _
                         ByVal PARTITAIVA As String, _
                         ByVal CODICEFISCALE As String, _
                         ByVal TABSCOPARLANTE As DataTable, _
                         ByVal RESIDUOBP As Decimal, _
                         ByVal DESCRESIDUOBP As String, _
                         ByVal FORMAPAGAMENTO_DESCRIZIONE As String, _
                         ByVal FORMAPAGAMENTO_CODICE As String, _
                         ByVal TOTALE_COMPLESSIVO As Decimal) Implements InterfacciaGenerale.SET_CLASS


        ' Only copies values into fields and derives the model flags and the change; nothing is
        ' written to a file, so it can run before any document is open. Totals and tenders change
        ' only through this method, so it has to be called again for each sale.
        Try

            '**************************************************************
            ' SOLO COME ESEMPIO DI IMPOSTAZIONE NELLE VARIABILI GLOBALI
            '**************************************************************
            _VARIAZIONESUTOT = VARIAZIONESUTOT
            _TOTALESCONTRINO = TOTALESCONTRINO
            _PAGTICKET = PAGTICKET
            _PAGCREDITO = PAGCREDITO
            _PAGCONTANTE = PAGCONTANTE
            _RESTOTICKET = RESTOTICKET
            _SCONTRINOFINALE = SCONTRINOFINALE
            _MISURATORE = MISURATORE 'per molinello ELE o METANO
            _NONFISCALE = NONFISCALE
            _BAUD = BAUD
            _PARITA = PARITA
            _DATO = DATO
            ' _STOP takes the POTS argument.
            _STOP = POTS
            _PORTA = PORTA
            _FLUSSO = FLUSSO
            'Controllo se a suo tempo e' stata inserita nei percorsi stampante il simbolo particolare della EDIPOS o HYDRA
            If PERCORSO.Contains("§E") Then
                PERCORSO = PERCORSO.Replace("§E", "")
                _modelloEdipos = True
            ElseIf PERCORSO.Contains("§H") Then
                PERCORSO = PERCORSO.Replace("§H", "")
                _modelloHydra = True
            Else
                ' Without any marker both flags are cleared, so a later call without a marker
                ' undoes an earlier model setting.
                _modelloEdipos = False
                _modelloHydra = False
            End If
            _PERCORSO = PERCORSO
            _RULLO = RULLO
            _DISPLAYSIZE = DISPLAYSIZE
            _DISPLAYRIGHE = DISPLAYRIGHE
            _PARTITAIVA = PARTITAIVA
            _CODICEFISCALE = CODICEFISCALE
            _TABSCOPARLANTE = TABSCOPARLANTE
            _RESIDUOBP = RESIDUOBP
            _DESCRESIDUOBP = DESCRESIDUOBP
            ' Change = sum of all tenders minus the total. Example: total 17.50 and cash 20.00
            ' with no other tender give 2.50; cash 15.00 would give -2.50, which is then clamped
            ' to 0.
            _RESTOCALCOLATO = _PAGCREDITO + _PAGTICKET + _PAGCONTANTE - _TOTALESCONTRINO
            If _RESTOCALCOLATO < 0 Then _RESTOCALCOLATO = 0
            _FORMAPAGAMENTO_DESCRIZIONE = FORMAPAGAMENTO_DESCRIZIONE
            _FORMAPAGAMENTO_CODICE = FORMAPAGAMENTO_CODICE
            _TOTALE_COMPLESSIVO = TOTALE_COMPLESSIVO

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Public Function COM_CTRL() As Integer Implements InterfacciaGenerale.COM_CTRL
        Dim risultato As Integer = 0
        Try


        Catch ex As Exception
            Throw ex
        End Try
        Return risultato
    End Function

    ''' <summary>
    ''' Starts a new command file; FIS_OPEN, DOC_OPEN, NFIS_OPEN, NFIS_OPENPROS, NFIS_OPENCMDA and
    ''' NFIS_RESBP call it before writing anything.
    ''' </summary>
    Public Sub COM_OPEN() Implements InterfacciaGenerale.COM_OPEN
        Try

            ' Name pattern is [day-month-year-minute-second-millisecond-counter], built from Now
            ' read several times plus the running counter; the counter keeps names apart when the
            ' time parts repeat.
            Dim stringanomefile As String = "[" & Now.Day & "-" & Now.Month & "-" & Now.Year & "-" & Now.Minute & "-" & Now.Second & "-" & Now.Millisecond & "-" & contatoreScontrini & "]"
            contatoreScontrini += 1

            'resetto il contatore
            If contatoreScontrini = 1000000 Then
                contatoreScontrini = 1
            End If

            NOME_FILE = "Scontrino_" & stringanomefile & ".txt"

            ' Any writer left over from an unfinished document is disposed first, so opening a new
            ' document while one is still open ends the previous file at that point.
            If ListaComandi IsNot Nothing Then ListaComandi.Dispose()
            ' True opens in append mode, creating the file if it does not exist. _PERCORSO and the
            ' name are joined with no separator, so the configured folder must end with one for
            ' the file to land inside it.
            ListaComandi = New StreamWriter(_PERCORSO + NOME_FILE, True)


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Ends the current document: FIS_CLOSE, DOC_CLOSE, NFIS_CLOSE, NFIS_RESBP, NFIS_CLOSEPROS and
    ''' NFIS_CLOSECMDA call it as their last step. ListaComandi is not reset to Nothing, so any
    ''' further writing needs a new COM_OPEN.
    ''' </summary>
    Public Sub COM_CLOSE() Implements InterfacciaGenerale.COM_CLOSE

        Try

            'Chiude la comunicazione e quindi il file dei comandi letto dalla stampante
            ListaComandi.Close()
            ListaComandi.Dispose()

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    '*************************************************************************************************
    ' SCONTRINO FISCALE
    '*************************************************************************************************

    Public Sub FIS_OPEN(ByVal ANNULLORESO As String, ByVal numeroChiusuraFiscale As String, ByVal numeroScontrinoFiscale As String, ByVal dataScontrinoFiscale As Date, ByVal serialeStampanteFiscale As String) Implements InterfacciaGenerale.FIS_OPEN


        ' FIS_OPEN writes no command of its own; the first lines of a fiscal receipt come from the
        ' add methods called after it.
        Try

            ' apre la comunicazione sulla stampante fiscale in base ai parametri
            COM_OPEN()


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub FIS_ADDART(ByVal reparto As Integer, _
                          ByVal descrizione As String, _
                          ByVal barcode As String, _
                          ByVal prezzo As Decimal, _
                          ByVal quantita As Decimal, _
                          ByVal prezzoPerQuantita As Decimal, _
                          ByVal aliquotaIva As Decimal, _
                          Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.FIS_ADDART

        Try

            ' sostituzione di caratteri particolari
            SCNC(descrizione)
            SCNC(barcode)

            'Limitazione del numero di caratteri in fiscale.
            Dim lunghezzamax As Integer
            ' Negative quantities are dropped without writing anything; a zero quantity is still
            ' written.
            If quantita < 0 Then Exit Sub

            ' The description cap depends on paper width: 30 characters at _RULLO 80 or more, 20
            ' below. Example: a 25-character description is kept whole on wide paper and cut to
            ' its first 20 on narrow paper.
            lunghezzamax = 30
            If _RULLO < 80 Then lunghezzamax = 20

            ' After truncation the sale line is written as
            ' 3/S/description//quantity/price/department/VAT/. Quantity gets three decimals, price
            ' goes through stdFRM, VAT is rounded to a whole number, and any comma from a locale
            ' decimal separator becomes a dot. Example: 'PANE', quantity 2, department 1, VAT 4
            ' gives 3/S/PANE//2.000/<price>/1/4/.
            If Len(descrizione) > lunghezzamax Then descrizione = Mid(descrizione, 1, lunghezzamax)

            '********************************************************************************
            '            VARIABILI LETTE E INSERITE NELLA STRINGA DI COMANDO
            ' 1) descrizione   : DESCRIZIONE ARTICOLO
            ' 2) quantita      : QUANTITA' RELATIVA ALL'ACQUISTO DELL'ARTICOLO
            ' 3) prezzo        : PREZZO DELL'ARTICOLO
            ' 4) reparto       : REPARTO DELL'ARTICOLO
            ' 5) aliquotaIva   : % IVA
            '****************************************************************************************

            '*****************
            'STAMPA IN FISCALE
            '*****************
            ListaComandi.WriteLine("3/S/" + descrizione + "//" + Replace(Format(quantita, "0.000"), ",", ".") + "/" & Replace(stdFRM(prezzo), ",", ".") & "/" & reparto.ToString & "/" & Format(aliquotaIva, "0") & "/")


        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Public Sub FIS_ADDSCOMAG(ByVal variazione As Decimal, _
                             ByVal suTotale As Boolean, _
                             Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.FIS_ADDSCOMAG

        Try

            ' The sign of variazione picks the command; zero writes nothing. A negative value is a
            ' discount, negated so the printed value is positive: -1.50 is written as 1.50 with
            ' the Sconto fields. A positive value is a surcharge written as given.
            If variazione < 0 Then

                'Sconto

                If suTotale Then
                    ' A variation on the whole receipt is preceded by a 'U/' line; the per-item
                    ' form omits it, and its line differs only in the label text and the
                    ' second-to-last field.
                    ListaComandi.WriteLine("U/")
                    ListaComandi.WriteLine("4/" + Replace(stdFRM(-variazione), ",", ".") + "/Sconto/Sconto su totale/0/1/1/")
                Else
                    ListaComandi.WriteLine("4/" + Replace(stdFRM(-variazione), ",", ".") + "/Sconto/Sconto su singolo/0/0/1/")
                End If

            ElseIf variazione > 0 Then

                'Maggiorazione

                If suTotale Then
                    ListaComandi.WriteLine("U/")
                    ListaComandi.WriteLine("4/" + Replace(stdFRM(variazione), ",", ".") + "/Maggiorazione/Maggiorazione su totale/1/1/1/")
                Else
                    ListaComandi.WriteLine("4/" + Replace(stdFRM(variazione), ",", ".") + "/Maggiorazione/Maggiorazione su singolo/1/0/1/")
                End If

            End If

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    '**************************************************************************************************
    ' METODO PER LA CHIUSURA DELLO SCONTRINO FISCALE
    '**************************************************************************************************

    Public Sub FIS_CLOSE(ByVal numeroOrdinazione As Integer, ByVal righeAggiuntive As String, ByVal descrizioneOrdinazione As String) Implements InterfacciaGenerale.FIS_CLOSE

        Try
            Dim stringaLunga As String = ""
            Dim stringaC As String = ""


            ' At most one header line goes before the payments. A VAT number wins over a fiscal
            ' code. Only when both are empty is the order description used, then the order number
            ' if above 0, then the extra rows text.
            If _PARTITAIVA <> "" Or _CODICEFISCALE <> "" Then
                stringaLunga = ""
                ' Both paper-width branches use the same 30-character limit, so width does not
                ' change this output.
                Select Case _RULLO
                    Case Is >= 80
                        If _PARTITAIVA <> "" Then
                            ' UniformaStringa pads or cuts to 30 and Trim drops the padding, so
                            ' the printed text is at most 30 characters with no trailing spaces;
                            ' it also turns '/' into '-', so the value cannot split the command
                            ' fields.
                            stringaLunga = UniformaStringa("P.IVA: " + _PARTITAIVA, 30).Trim
                            ListaComandi.WriteLine("2/" & stringaLunga & "/")
                        Else
                            stringaLunga = UniformaStringa("C.FISC.: " & _CODICEFISCALE, 30).Trim
                            ListaComandi.WriteLine("2/" & stringaLunga & "/")
                        End If
                    Case Else
                        If _PARTITAIVA <> "" Then
                            stringaLunga = UniformaStringa("P.IVA: " + _PARTITAIVA, 30).Trim
                            ListaComandi.WriteLine("2/" & stringaLunga & "/")
                        Else
                            stringaLunga = UniformaStringa("C.FISC.: " & _CODICEFISCALE, 30).Trim
                            ListaComandi.WriteLine("2/" & stringaLunga & "/")
                        End If
                End Select
            Else
                stringaC = ""
                'Valuto prima se c'e' la descrizione ordinazione, poi il numero ordinazione, poi le righe aggiuntive
                If descrizioneOrdinazione.Trim <> "" Then
                    Select Case _RULLO
                        Case Is >= 80

                            stringaC = UniformaStringa(descrizioneOrdinazione, 30).Trim
                            ListaComandi.WriteLine("2/" & stringaC & "/")
                        Case Else

                            stringaC = UniformaStringa(descrizioneOrdinazione, 30).Trim
                            ListaComandi.WriteLine("2/" & stringaC & "/")
                    End Select
                ElseIf numeroOrdinazione > 0 Then
                    Select Case _RULLO
                        Case Is >= 80

                            stringaC = UniformaStringa("ORDINAZIONE : " & numeroOrdinazione, 30).Trim
                            ListaComandi.WriteLine("2/" & stringaC & "/")
                        Case Else

                            stringaC = UniformaStringa("ORDINAZIONE : " & numeroOrdinazione, 30).Trim
                            ListaComandi.WriteLine("2/" & stringaC & "/")
                    End Select

                ElseIf righeAggiuntive.Trim <> "" Then
                    Select Case _RULLO
                        Case Is >= 80

                            stringaC = UniformaStringa(righeAggiuntive, 30).Trim
                            ListaComandi.WriteLine("2/" & stringaC & "/")
                        Case Else

                            stringaC = UniformaStringa(righeAggiuntive, 30).Trim
                            ListaComandi.WriteLine("2/" & stringaC & "/")
                    End Select
                End If
            End If

            'Stampa dei pagamenti
            If _PAGTICKET > 0 Then
                ListaComandi.WriteLine("5/3/" & Replace(stdFRM(_PAGTICKET), ",", ".") & "//1.000000/Ticket/")
            End If

            If _PAGCONTANTE > 0 Then
                ListaComandi.WriteLine("5/1/" & Replace(stdFRM(_PAGCONTANTE), ",", ".") & "//1.000000/Contanti/")
            End If

            If _PAGCREDITO > 0 Then
                ListaComandi.WriteLine("5/2/" & Replace(stdFRM(_PAGCREDITO), ",", ".") & "//1.000000/C.N.R./")
            End If

            '***************************************************************************************************************************************************
            ' CHIUDE LA COMUNICAZIONE DOPO AVER IMMESSO TUTTI I COMANDI DI CHIUSURA FISCALE
            '****************************************************************************************************************************************************
            COM_CLOSE()


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    '****************************************************************************
    '  DOCUMENTO FATTURABLE 
    '****************************************************************************

    Public Sub DOC_OPEN(ByVal denominazione As String, _
                        ByVal indirizzo As String, _
                        ByVal cap As String, _
                        ByVal codiceFiscale As String, _
                        ByVal partitaIva As String, _
                        ByVal numeroFattura As Integer, _
                        ByVal provenienza As String) Implements InterfacciaGenerale.DOC_OPEN

        Try

            'Elimina caratteri particolari
            SCNC(denominazione)
            SCNC(indirizzo)
            SCNC(cap)
            SCNC(codiceFiscale)
            SCNC(partitaIva)
            SCNC(provenienza)

            ' The file is opened before the tests, so even when the customer header is skipped the
            ' document's lines still go to a new file.
            COM_OPEN()

            ' On narrow paper the customer header is written only when the path carried the §E
            ' marker and a fiscal code or VAT number is present; wide paper needs only one of the
            ' two identifiers. Otherwise the sub returns with the file open, and DOC_ADDART lines
            ' follow as ordinary sale lines.
            Select Case _RULLO
                Case Is < 80
                    If (codiceFiscale = "" And partitaIva = "") Or Not _modelloEdipos Then
                        'Non e' necessario alcun inserimento di codice fiscale o p.iva 
                        'esco dalla sub
                        Exit Sub
                    End If
                Case Else
                    If codiceFiscale = "" And partitaIva = "" Then
                        'Non e' necessario alcun inserimento di codice fiscale o p.iva 
                        'esco dalla sub
                        Exit Sub
                    End If
            End Select

            ' 'W/' is written only for documents that go on to carry customer data.
            ListaComandi.WriteLine("W/")

            ' Without the §H flag the customer block follows the opening line at once: an
            ' identifier line, then name, address and postal code. With the flag the opening line
            ' differs, and the customer data are only kept in
            ' _bufferTemporaneoComandoDatiFatturaHydra as a J/ line for DOC_CLOSE to write just
            ' before the payments. That line carries name, address, postal code, a
            ' 'P.IVA:'-prefixed VAT number and a 'C.FISC:'-prefixed fiscal code, each prefix only
            ' when present.
            If Not _modelloHydra Then
                'si tratta del comportamento standard delle altre ECR
                ListaComandi.WriteLine("3/F/OPENFAT//0/0/0/0")
                ' A VAT number takes precedence; the fiscal code is written only when no VAT
                ' number was given. SCNC's replacements are already done, so running it again
                ' leaves the value unchanged.
                If partitaIva <> "" Then
                    'Partita IVA
                    SCNC(partitaIva)
                    ListaComandi.WriteLine("'/1/" & partitaIva & "/1111111111111111")

                Else
                    'Codice Fiscale
                    SCNC(codiceFiscale)
                    ListaComandi.WriteLine("'/2/11111111111/" & codiceFiscale)
                End If

                ' Name, address and postal code are trimmed; SCNC has already turned any '/' in
                ' them into '-', so the empty fields after them keep their positions.
                ListaComandi.WriteLine("j/" & denominazione.Trim & "/" & indirizzo.Trim & "/" & cap.Trim & "/////0")

            Else
                'si tratta dello standard hydra di inviare le info a priori , tuttavia solo se e' stato specificato il Codice Fiscale o Partita IVA anche
                'in mancanza di uno dei due , devo inviare solo la denominazione e l'indirizzo e il cap

                ListaComandi.WriteLine("3/F/OPENFAT//4/4/4//")

                '"XY/d_invio_dati_fattura/Ragione_sociale/Indirizzo_fat/CAP_fat/Partita_iva/Codice_fiscale/Luogo_spedizione/Indirizzo_spediz/Ora_spediz/Data_spediz/Riga_commento1/Riga_commento2/Riga_commento3/1_Pag1/2_Pag2/"  
                '"XY/J/Ragione_sociale/Indirizzo_fat/CAP_fat/Partita_iva/Codice_fiscale/Luogo_spedizione/Indirizzo_spediz/Ora_spediz/Data_spediz/Riga_commento1/Riga_commento2/Riga_commento3/1_Pag1/2_Pag2/"
                'deve essere caricato l'inserimento dati appena prima dell'evento del pagamento

                _bufferTemporaneoComandoDatiFatturaHydra = "J/" & denominazione.Trim & "/" & indirizzo.Trim & "/" & cap.Trim & "/" & _
                                                           IIf(Not partitaIva.Trim = "", "P.IVA:" & partitaIva, "") & "/" & _
                                                           IIf(Not codiceFiscale.Trim = "", "C.FISC:" & codiceFiscale, "") & _
                                                           "/////0"

            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub DOC_ADDART(ByVal reparto As Integer, _
                          ByVal descrizione As String, _
                          ByVal prezzo As Decimal, _
                          ByVal quantita As Decimal, _
                          ByVal prezzoPerQuantita As Decimal, _
                          ByVal aliquotaIVA As Decimal, _
                          Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.DOC_ADDART

        Try

            'Limitazione del numero di caratteri
            Dim lunghezzamax As Integer
            ' Uses the same width rule and line format as FIS_ADDART, but negative quantities are
            ' written rather than skipped. Truncating before SCNC is fine because SCNC never
            ' changes the length.
            lunghezzamax = 30
            If _RULLO < 80 Then lunghezzamax = 20
            If Len(descrizione) > lunghezzamax Then descrizione = Mid(descrizione, 1, lunghezzamax)

            'Elimina caratteri particolari
            SCNC(descrizione)

            '*****************
            'STAMPA IN FISCALE
            '*****************
            ListaComandi.WriteLine("3/S/" + descrizione + "//" + Replace(Format(quantita, "0.000"), ",", ".") + "/" & Replace(stdFRM(prezzo), ",", ".") & "/" & reparto.ToString & "/" & Format(aliquotaIVA, "0") & "/")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub DOC_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.DOC_ADDSCOMAG

        Try

            ' Writes exactly the same lines as FIS_ADDSCOMAG for the same arguments: a negated
            ' discount amount, 'U/' before whole-receipt variations, nothing for zero.
            If variazione < 0 Then
                'Sconto
                If suTotale Then
                    ListaComandi.WriteLine("U/")
                    ListaComandi.WriteLine("4/" + Replace(stdFRM(-variazione), ",", ".") + "/Sconto/Sconto su totale/0/1/1/")
                Else
                    ListaComandi.WriteLine("4/" + Replace(stdFRM(-variazione), ",", ".") + "/Sconto/Sconto su singolo/0/0/1/")
                End If
            ElseIf variazione > 0 Then
                'Maggiorazione
                If suTotale Then
                    ListaComandi.WriteLine("U/")
                    ListaComandi.WriteLine("4/" + Replace(stdFRM(variazione), ",", ".") + "/Maggiorazione/Maggiorazione su totale/1/1/1/")
                Else
                    ListaComandi.WriteLine("4/" + Replace(stdFRM(variazione), ",", ".") + "/Maggiorazione/Maggiorazione su singolo/1/0/1/")
                End If
            End If

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Public Sub DOC_CLOSE() Implements InterfacciaGenerale.DOC_CLOSE
        Try

            'prima dei pagamenti se il modello e' una hydra deve passare anche il buffer della fattura
            If _modelloHydra And _bufferTemporaneoComandoDatiFatturaHydra <> "" Then
                ListaComandi.WriteLine(_bufferTemporaneoComandoDatiFatturaHydra)
                _bufferTemporaneoComandoDatiFatturaHydra = ""
            End If

            'Stampa dei pagamenti
            If _PAGTICKET > 0 Then
                ListaComandi.WriteLine("5/3/" & Replace(stdFRM(_PAGTICKET), ",", ".") & "//1.000000/Ticket/")
            End If

            If _PAGCONTANTE > 0 Then
                ListaComandi.WriteLine("5/1/" & Replace(stdFRM(_PAGCONTANTE), ",", ".") & "//1.000000/Contanti/")
            End If

            If _PAGCREDITO > 0 Then
                ListaComandi.WriteLine("5/2/" & Replace(stdFRM(_PAGCREDITO), ",", ".") & "//1.000000/C.N.R./")
            End If


            COM_CLOSE()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    '****************************************************************************
    '  DOCUMENTO NON FISCALE 
    '****************************************************************************

    Public Sub NFIS_OPEN(ByVal intestazionePersonalizzata As String) Implements InterfacciaGenerale.NFIS_OPEN

        Try

            ' apre la comunicazione sulla stampante fiscale in base ai parametri
            COM_OPEN()

            ' comando di apertura in base alla stampante selezionata
            ListaComandi.WriteLine("7/1/1//")
            ' After a blank row, a column heading is written with EURO placed by hand toward the
            ' right of a 36- or 32-column row.
            Select Case _RULLO


                Case Is >= 80
                    ListaComandi.WriteLine("7/1/1/                              EURO/")


                Case Else
                    ListaComandi.WriteLine("7/1/1/                          EURO  /")

            End Select

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Public Sub NFIS_ADDART(ByVal reparto As Integer, _
                           ByVal descrizione As String, _
                           ByVal prezzo As Decimal, _
                           ByVal quantita As Decimal, _
                           ByVal prezzoPerQuantita As Decimal, _
                           ByVal aliquotaIva As Decimal, _
                           Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDART

        Try

            Dim stringaC As String = ""

            ' Each item takes two rows. The first is 'quantity X unit price', left-aligned across
            ' the full width. The second is the description in 26 (or 22) columns with
            ' prezzoPerQuantita right-aligned in the last 10. Example on wide paper: quantity 2
            ' and price 1.50 give '2 X ' plus the formatted price padded to 36, then the
            ' description and the line total.
            Select Case _RULLO

                Case Is >= 80

                    'devo aggiungere la linea di comando x il non fiscale 
                    stringaC = UniformaStringa(quantita.ToString & " X " & stdFRM(prezzo), 36)

                    'stampo la riga non fiscale per stampa visiva  
                    ListaComandi.WriteLine("7/1/1/" & stringaC & "/")

                    'devo aggiungere la linea di comando x il non fiscale 
                    stringaC = UniformaStringa(descrizione, 26) & UniformaStringa(stdFRM(prezzoPerQuantita), 10, False)
                    ListaComandi.WriteLine("7/1/1/" & stringaC & "/")

                Case Else

                    stringaC = UniformaStringa(quantita.ToString & " X " & stdFRM(prezzo), 32)
                    ListaComandi.WriteLine("7/1/1/" & stringaC & "/")

                    'devo aggiungere la linea di comando x il non fiscale 
                    stringaC = UniformaStringa(descrizione, 22) & UniformaStringa(stdFRM(prezzoPerQuantita), 10, False)
                    ListaComandi.WriteLine("7/1/1/" & stringaC & "/")

            End Select




        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Public Sub NFIS_ADDSCOMAG(ByVal variazione As Decimal, _
                              ByVal suTotale As Boolean, _
                              Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAG

        Try

            Dim stringaC As String = ""
            Dim descrSconto As String = ""


            ' Unlike the fiscal variant, the amount is passed to stdFRM with its sign, so a
            ' discount prints as a negative value after its label. suTotale only changes the
            ' label, and zero prints nothing.
            Select Case _RULLO
                Case Is >= 80
                    If variazione < 0 Then        'stampa sconto 

                        If suTotale Then
                            descrSconto = "Sconto su totale"
                        Else
                            descrSconto = "Sconto"
                        End If

                        stringaC = UniformaStringa(descrSconto, 26) & UniformaStringa(stdFRM(variazione), 10, False)
                        ListaComandi.WriteLine("7/1/1/" & stringaC & "/")

                    ElseIf variazione > 0 Then

                        If suTotale Then
                            descrSconto = "Maggiorazione su totale"
                        Else
                            descrSconto = "Maggiorazione"
                        End If

                        stringaC = UniformaStringa(descrSconto, 26) & UniformaStringa(stdFRM(variazione), 10, False)
                        ListaComandi.WriteLine("7/1/1/" & stringaC & "/")

                    End If

                Case Else
                    If variazione < 0 Then        'stampa sconto
                        If suTotale Then
                            descrSconto = "Sconto su totale"
                        Else
                            descrSconto = "Sconto"
                        End If
                        stringaC = UniformaStringa(descrSconto, 22) & UniformaStringa(stdFRM(variazione), 10, False)
                        ListaComandi.WriteLine("7/1/1/" & stringaC & "/")

                    ElseIf variazione > 0 Then        'stampa maggiorazione
                        If suTotale Then
                            descrSconto = "Maggiorazione su totale"
                        Else
                            descrSconto = "Maggiorazione"
                        End If
                        ' On narrow paper the 23-character label 'Maggiorazione su totale' is cut
                        ' to its first 22 characters; on wide paper it fits the 26 columns.
                        stringaC = UniformaStringa(descrSconto, 22) & UniformaStringa(stdFRM(variazione), 10, False)
                        ListaComandi.WriteLine("7/1/1/" & stringaC & "/")

                    End If

            End Select

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Public Sub NFIS_CLOSE(ByVal numeroOrdinazione As Integer, ByVal descrizioneOrdinazione As String) Implements InterfacciaGenerale.NFIS_CLOSE

        Try

            Dim stringaC As String = ""


            ' Rows depend on width. After either branch the end marker 'm/' is written, then
            ' FUNZ_OPENCASS adds the drawer command (wide paper or §E flag only). COM_CLOSE comes
            ' last because it disposes the writer that FUNZ_OPENCASS writes to.
            Select Case _RULLO
                Case Is >= 80

                    ' UniformaStringa also rewrites 'TOTALE' as 'TOTAL ' (same length), so the row
                    ' prints 'TOTAL  EURO' followed by the right-aligned total. It is the only row
                    ' in this method sent with 7/1/2/ rather than 7/1/1/.
                    stringaC = UniformaStringa("TOTALE EURO", 26) & UniformaStringa(stdFRM(_TOTALESCONTRINO), 10, False)
                    ListaComandi.WriteLine("7/1/2/" & stringaC & "/")

                    'stampo il contante e il resto x chiarezza
                    If _RESTOCALCOLATO > 0 Then

                        'stampo il contante 
                        stringaC = UniformaStringa("CONTANTE" & Space(26), 26) & UniformaStringa(stdFRM(_TOTALESCONTRINO + _RESTOCALCOLATO), 10, False)
                        ListaComandi.WriteLine("7/1/1/" & stringaC & "/")

                        'stampo il resto 
                        stringaC = UniformaStringa("RESTO" & Space(26), 26) & UniformaStringa(stdFRM(_RESTOCALCOLATO), 10, False)
                        ListaComandi.WriteLine("7/1/1/" & stringaC & "/")


                    End If

                    ' The order number row, preceded by a blank row, is printed only for numbers
                    ' above zero.
                    If numeroOrdinazione > 0 Then
                        'aggiungo una riga vuota a quelle richieste
                        ListaComandi.WriteLine("7/1/1//")

                        stringaC = UniformaStringa("ORDINAZIONE : " & numeroOrdinazione, 36)
                        ListaComandi.WriteLine("7/1/1/" & stringaC & "/")
                    End If
                    'Aggiungo le due righe vuote su uno scontrino non fiscale
                    ListaComandi.WriteLine("7/1/1//")
                    ListaComandi.WriteLine("7/1/1//")
                    ListaComandi.WriteLine("7/1/1/" & "*****  ARRIVEDERCI E GRAZIE!   *****/")

                    'stampo una linea vuota finale
                    ListaComandi.WriteLine("7/1/1//")

                Case Else

                    stringaC = UniformaStringa("TOTALE EURO", 22) & UniformaStringa(stdFRM(_TOTALESCONTRINO), 10, False)
                    ListaComandi.WriteLine("7/1/2/" & stringaC & "/")

                    'stampo il contante e il resto x chiarezza
                    If _RESTOCALCOLATO > 0 Then

                        'stampo il contante 
                        stringaC = UniformaStringa("CONTANTE", 22) & UniformaStringa(stdFRM(_TOTALESCONTRINO + _RESTOCALCOLATO), 10, False)
                        ListaComandi.WriteLine("7/1/1/" & stringaC & "/")

                        'stampo il resto 
                        stringaC = UniformaStringa("RESTO", 22) & UniformaStringa(stdFRM(_RESTOCALCOLATO), 10, False)
                        ListaComandi.WriteLine("7/1/1/" & stringaC & "/")

                    End If

                    If numeroOrdinazione > 0 Then
                        'aggiungo una riga vuota a quelle richieste
                        ListaComandi.WriteLine("7/1/1//")

                        stringaC = UniformaStringa("ORDINAZIONE : " & numeroOrdinazione, 32)
                        ListaComandi.WriteLine("7/1/1/" & stringaC & "/")
                    End If

                    'aggiungo due righe vuote su uno scontrino non fiscale
                    ListaComandi.WriteLine("7/1/1//")
                    ListaComandi.WriteLine("7/1/1//")
                    ListaComandi.WriteLine("7/1/1/" & "***  ARRIVEDERCI E GRAZIE!   ***/")

                    'stampo una linea vuota finale
                    ListaComandi.WriteLine("7/1/1//")

            End Select


            'stampo un segno dopo che sono stati stampati tutti gli articoli per dire che è finito
            ListaComandi.WriteLine("m/")

            'apro il cassetto di denaro sui non fiscali
            FUNZ_OPENCASS()

            ' chiude la comunicazione sulla stampante fiscale
            COM_CLOSE()

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Public Sub NFIS_RESBP() Implements InterfacciaGenerale.NFIS_RESBP

        Try

            ' Self-contained: opens its own file, writes the residual voucher block and closes it.
            ' It must not be called while another document is still open, because COM_OPEN would
            ' end that file.
            COM_OPEN()

            Select Case _RULLO


                Case Is >= 80

                    'stampo le righe della descr del residuo
                    ListaComandi.WriteLine("7/1/1//")
                    ListaComandi.WriteLine("7/1/1/" & UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 36) & "/")
                    ListaComandi.WriteLine("7/1/1//")

                    ListaComandi.WriteLine("7/1/1/" & UniformaStringa(_DESCRESIDUOBP, 36) & "/")
                    ListaComandi.WriteLine("7/1/1//")
                    ' The residual amount followed by ' EURO' is right-aligned (allSin False)
                    ' across the full width, between rows of arrows cut to the same width.
                    ListaComandi.WriteLine("7/1/1/" & UniformaStringa(stdFRM(_RESIDUOBP) & " EURO", 36, False) & "/")


                    ListaComandi.WriteLine("7/1/1//")
                    ListaComandi.WriteLine("7/1/1/" & UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 36) & "/")

                Case Else

                    'stampo le righe della descr del residuo


                    ListaComandi.WriteLine("7/1/1//")
                    ListaComandi.WriteLine("7/1/1/" & UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 32) & "/")
                    ListaComandi.WriteLine("7/1/1//")

                    ListaComandi.WriteLine("7/1/1/" & UniformaStringa(_DESCRESIDUOBP, 32) & "/")
                    ListaComandi.WriteLine("7/1/1//")
                    ListaComandi.WriteLine("7/1/1/" & UniformaStringa(stdFRM(_RESIDUOBP) & " EURO", 32, False) & "/")


                    ListaComandi.WriteLine("7/1/1//")
                    ListaComandi.WriteLine("7/1/1/" & UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 32) & "/")

            End Select

            'stampo un segno dopo che sono stati stampati tutti gli articoli per dire che è finito
            ListaComandi.WriteLine("m/")

            COM_CLOSE()


        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Public Sub NFIS_OPENDOC() Implements InterfacciaGenerale.NFIS_OPENDOC

        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_FREEROW(ByVal stringa As String, Optional ByVal opzioni As Integer = 0) Implements InterfacciaGenerale.NFIS_FREEROW
        Try


            Dim stringaC As String = ""
            ' Pads or cuts the text to 36 or 32 columns; through UniformaStringa, '/' also becomes
            ' '-' and 'TOTALE' becomes 'TOTAL '. It writes into whatever file is open and never
            ' opens one itself.
            Select Case _RULLO
                Case Is >= 80
                    stringaC = UniformaStringa(stringa, 36)
                Case Else
                    stringaC = UniformaStringa(stringa, 32)
            End Select
            ListaComandi.WriteLine("7/1/1/" & stringaC & "/")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_CLOSEDOC() Implements InterfacciaGenerale.NFIS_CLOSEDOC

        ' Only the end marker is written; the writer stays open until the next COM_CLOSE or
        ' COM_OPEN ends the file.
        Try

            'stampo un segno dopo che sono stati stampati tutti gli articoli per dire che è finito
            ListaComandi.WriteLine("m/")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_OPENPROS(ByVal intestazioneProspetto As String) Implements InterfacciaGenerale.NFIS_OPENPROS

        Try

            ' apre la comunicazione sulla stampante fiscale in base ai parametri
            COM_OPEN()

            ' comando di apertura in base alla stampante selezionata
            Select Case _RULLO
                Case Is >= 80

                    ' Each header line is centered with CentraStringa and written through
                    ' NFIS_FREEROW. Splitting on the line break can leave a line feed at the start
                    ' of the following pieces, which the Replace of Chr(10) removes. An empty
                    ' header still yields one piece, printed as a blank row.
                    Dim arraPROS() As String = intestazioneProspetto.Split(vbNewLine)
                    For nLinea = 0 To UBound(arraPROS)
                        NFIS_FREEROW(CentraStringa(Replace(arraPROS(nLinea), Chr(10), ""), 36), 0)
                    Next
                    ListaComandi.WriteLine("7/1/1//")
                    ListaComandi.WriteLine("7/1/1/                              EURO/")

                Case Else

                    Dim arraPROS() As String = intestazioneProspetto.Split(vbNewLine)
                    For nLinea = 0 To UBound(arraPROS)
                        NFIS_FREEROW(CentraStringa(Replace(arraPROS(nLinea), Chr(10), ""), 32), 0)
                    Next
                    ListaComandi.WriteLine("7/1/1//")
                    ListaComandi.WriteLine("7/1/1/                          EURO  /")


            End Select


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_ADDARTPROS(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTPROS

        Try

            Dim stringaC As String = ""


            ' Same two-row item layout and widths as NFIS_ADDART.
            Select Case _RULLO

                Case Is >= 80


                    'devo aggiungere la linea di comando x il non fiscale 
                    stringaC = UniformaStringa(quantita.ToString & " X " & stdFRM(prezzo), 36)

                    'stampo la riga non fiscale per stampa visiva  
                    ListaComandi.WriteLine("7/1/1/" & stringaC & "/")

                    'devo aggiungere la linea di comando x il non fiscale 
                    stringaC = UniformaStringa(descrizione, 26) & UniformaStringa(stdFRM(prezzoPerQuantita), 10, False)
                    ListaComandi.WriteLine("7/1/1/" & stringaC & "/")

                Case Else

                    stringaC = UniformaStringa(quantita.ToString & " X " & stdFRM(prezzo), 32)
                    ListaComandi.WriteLine("7/1/1/" & stringaC & "/")

                    'devo aggiungere la linea di comando x il non fiscale 
                    stringaC = UniformaStringa(descrizione, 22) & UniformaStringa(stdFRM(prezzoPerQuantita), 10, False)
                    ListaComandi.WriteLine("7/1/1/" & stringaC & "/")

            End Select


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_ADDSCOMAGPROS(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGPROS

        Try

            Dim stringaC As String = ""
            Dim descrSconto As String = ""


            ' Same rows as NFIS_ADDSCOMAG: signed amount, label chosen by suTotale, nothing for
            ' zero, and the 23-character surcharge label cut on narrow paper.
            Select Case _RULLO
                Case Is >= 80
                    If variazione < 0 Then        'stampa sconto
                        If suTotale Then
                            descrSconto = "Sconto su totale"
                        Else
                            descrSconto = "Sconto"
                        End If


                        stringaC = UniformaStringa(descrSconto, 26) & UniformaStringa(stdFRM(variazione), 10, False)
                        ListaComandi.WriteLine("7/1/1/" & stringaC & "/")

                    ElseIf variazione > 0 Then        'stampa maggiorazione
                        If suTotale Then
                            descrSconto = "Maggiorazione su totale"
                        Else
                            descrSconto = "Maggiorazione"
                        End If

                        stringaC = UniformaStringa(descrSconto, 26) & UniformaStringa(stdFRM(variazione), 10, False)
                        ListaComandi.WriteLine("7/1/1/" & stringaC & "/")

                    End If


                Case Else

                    If variazione < 0 Then        'stampa sconto
                        If suTotale Then
                            descrSconto = "Sconto su totale"
                        Else
                            descrSconto = "Sconto"
                        End If
                        stringaC = UniformaStringa(descrSconto, 22) & UniformaStringa(stdFRM(variazione), 10, False)
                        ListaComandi.WriteLine("7/1/1/" & stringaC & "/")

                    ElseIf variazione > 0 Then        'stampa maggiorazione
                        If suTotale Then
                            descrSconto = "Maggiorazione su totale"
                        Else
                            descrSconto = "Maggiorazione"
                        End If
                        stringaC = UniformaStringa(descrSconto, 22) & UniformaStringa(stdFRM(variazione), 10, False)
                        ListaComandi.WriteLine("7/1/1/" & stringaC & "/")

                    End If

            End Select


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_CLOSEPROS(ByVal codaProspetto As String, ByVal nascondiTotale As Boolean) Implements InterfacciaGenerale.NFIS_CLOSEPROS
        Try

            Dim stringaC As String = ""

            Select Case _RULLO
                Case Is >= 80
                    ' With nascondiTotale False the block prints a blank row, a dashed rule across
                    ' the full width, the total row and two blank rows. The total row shows
                    ' 'TOTAL' after UniformaStringa's rewrite, with the amount right-aligned in
                    ' 10. With True the footer follows the items directly.
                    If Not nascondiTotale Then
                        ListaComandi.WriteLine("7/1/1//")
                        ListaComandi.WriteLine("7/1/1/------------------------------------/")

                        stringaC = UniformaStringa("TOTALE", 26) & UniformaStringa(stdFRM(_TOTALESCONTRINO), 10, False)
                        ListaComandi.WriteLine("7/1/2/" & stringaC & "/")
                        ListaComandi.WriteLine("7/1/1//")
                        ListaComandi.WriteLine("7/1/1//")
                    End If

                    'aggiungo in coda al prospetto riepilogativo anche la coda
                    Dim arraPROS() As String = codaProspetto.Split(vbNewLine)
                    ' Footer lines are centered as the header is in NFIS_OPENPROS, followed by a
                    ' blank row; after the Select come the end marker and COM_CLOSE.
                    For nLinea = 0 To UBound(arraPROS)
                        NFIS_FREEROW(CentraStringa(Replace(arraPROS(nLinea), Chr(10), ""), 36), 0)
                    Next
                    ListaComandi.WriteLine("7/1/1//")

                Case Else

                    If Not nascondiTotale Then
                        ListaComandi.WriteLine("7/1/1//")
                        ListaComandi.WriteLine("7/1/1/--------------------------------/")
                        stringaC = UniformaStringa("TOTALE", 22) & UniformaStringa(stdFRM(_TOTALESCONTRINO), 10, False)
                        ListaComandi.WriteLine("7/1/2/" & stringaC & "/")
                        ListaComandi.WriteLine("7/1/1//")
                        ListaComandi.WriteLine("7/1/1//")
                    End If
                    'aggiungo in coda al prospetto riepilogativo anche la coda
                    Dim arraPROS() As String = codaProspetto.Split(vbNewLine)
                    For nLinea = 0 To UBound(arraPROS)
                        NFIS_FREEROW(CentraStringa(Replace(arraPROS(nLinea), Chr(10), ""), 32), 0)
                    Next
                    ListaComandi.WriteLine("7/1/1//")

            End Select


            'stampo un segno dopo che sono stati stampati tutti gli articoli per dire che è finito
            ListaComandi.WriteLine("m/")

            ' chiude la comunicazione sulla stampante fiscale
            COM_CLOSE()


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_OPENCMDA(ByVal intestazioneComanda As String) Implements InterfacciaGenerale.NFIS_OPENCMDA

        Try

            ' apre la comunicazione sulla stampante fiscale in base ai parametri
            COM_OPEN()


            ' Opens a new file and prints the centered header lines plus one blank row; unlike
            ' NFIS_OPEN and NFIS_OPENPROS there is no EURO heading.
            Select Case _RULLO
                Case Is >= 80
                    Dim arraComanda() As String = intestazioneComanda.Split(vbNewLine)
                    For nLinea = 0 To UBound(arraComanda)
                        NFIS_FREEROW(CentraStringa(Replace(arraComanda(nLinea), Chr(10), ""), 36), 0)
                    Next
                    ListaComandi.WriteLine("7/1/1//")


                Case Else

                    Dim arraComanda() As String = intestazioneComanda.Split(vbNewLine)
                    For nLinea = 0 To UBound(arraComanda)
                        NFIS_FREEROW(CentraStringa(Replace(arraComanda(nLinea), Chr(10), ""), 32), 0)
                    Next
                    ListaComandi.WriteLine("7/1/1//")
            End Select

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_ADDARTCMDA(ByVal reparto As Integer, _
                               ByVal descrizione As String, _
                               ByVal prezzo As Decimal, _
                               ByVal quantita As Decimal, _
                               ByVal prezzoPerQuantita As Decimal, _
                               ByVal aliquotaIva As Decimal, _
                               ByVal dedicata As Boolean, _
                               Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTCMDA

        Try

            Dim stringaC As String = ""

            ' One row per item: the description in 26 (or 22) columns, then ' X ' and the quantity
            ' right-aligned in 10. No price is printed, and the quantity goes through stdFRM like
            ' the amounts elsewhere.
            Select Case _RULLO
                Case Is >= 80

                    stringaC = UniformaStringa(descrizione, 26) & UniformaStringa(" X " & stdFRM(quantita), 10, False)
                    ListaComandi.WriteLine("7/1/1/" & stringaC & "/")

                Case Else

                    stringaC = UniformaStringa(descrizione, 22) & UniformaStringa(" X " & stdFRM(quantita), 10, False)
                    ListaComandi.WriteLine("7/1/1/" & stringaC & "/")

            End Select

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_ADDSCOMAGCMDA(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGCMDA

    End Sub

    Public Sub NFIS_CLOSECMDA(ByVal codaComanda As String) Implements InterfacciaGenerale.NFIS_CLOSECMDA
        Try


            ' Two blank rows, the centered footer lines and one more blank row; then the end
            ' marker and COM_CLOSE end the file.
            Select Case _RULLO
                Case Is >= 80

                    ListaComandi.WriteLine("7/1/1//")
                    ListaComandi.WriteLine("7/1/1//")

                    Dim arraComanda() As String = codaComanda.Split(vbNewLine)
                    For nLinea = 0 To UBound(arraComanda)
                        NFIS_FREEROW(CentraStringa(Replace(arraComanda(nLinea), Chr(10), ""), 36), 0)
                    Next
                    ListaComandi.WriteLine("7/1/1//")


                Case Else

                    ListaComandi.WriteLine("7/1/1//")
                    ListaComandi.WriteLine("7/1/1//")

                    Dim arraComanda() As String = codaComanda.Split(vbNewLine)
                    For nLinea = 0 To UBound(arraComanda)
                        NFIS_FREEROW(CentraStringa(Replace(arraComanda(nLinea), Chr(10), ""), 32), 0)
                    Next
                    ListaComandi.WriteLine("7/1/1//")

            End Select


            'stampo un segno dopo che sono stati stampati tutti gli articoli per dire che è finito
            ListaComandi.WriteLine("m/")

            ' chiude la comunicazione sulla stampante fiscale
            COM_CLOSE()


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    '****************************************************************************
    '  DISPLAY
    '****************************************************************************

    Public Sub DISP_LOAD(ByVal messaggio As String) Implements InterfacciaGenerale.DISP_LOAD
        Try

            Dim tmpMessaggio As String = ""
            Dim primaRiga As String = ""
            Dim secondaRiga As String = ""

            ' The message is padded or cut to 32 characters and split into two 16-character
            ' display rows. Example: 'BENVENUTO' gives 'BENVENUTO' plus 7 spaces on row 1 and 16
            ' spaces on row 2. The rows go into the currently open command file, so a document
            ' must be open; before the first COM_OPEN the writer is Nothing and the call throws.
            tmpMessaggio = UniformaStringa(messaggio, 32)

            primaRiga = Mid(tmpMessaggio, 1, 16)
            secondaRiga = Mid(tmpMessaggio, 17, 16)

            ListaComandi.WriteLine("7/0/1/" + primaRiga + "/")
            ListaComandi.WriteLine("7/0/2/" + secondaRiga + "/")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub DISP_LOAD2R(ByVal primaRiga As String, ByVal secondaRiga As String) Implements InterfacciaGenerale.DISP_LOAD2R
        Try

            Dim tmpPrimaRiga As String = ""
            Dim tmpSecondaRiga As String = ""

            ' Each row is padded or cut to 16 on its own, so the second text starts on the second
            ' display row even when the first is short. Example: 'A' and 'B' become 'A' plus 15
            ' spaces and 'B' plus 15 spaces, which DISP_LOAD splits back exactly.
            If Len(primaRiga) >= 16 Then
                tmpPrimaRiga = Mid(primaRiga, 1, 16)
            Else
                tmpPrimaRiga = primaRiga & Space(16 - Len(primaRiga))
            End If

            If Len(secondaRiga) >= 16 Then
                tmpSecondaRiga = Mid(secondaRiga, 1, 16)
            Else
                tmpSecondaRiga = secondaRiga & Space(16 - Len(secondaRiga))
            End If

            DISP_LOAD(tmpPrimaRiga + tmpSecondaRiga)


        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Public Sub DISP_LOADTOTRES() Implements InterfacciaGenerale.DISP_LOADTOTRES
        Try

            ' Each half is 'TOTAL:' or 'RESTO:' (6 characters) plus a 10-character right-aligned
            ' amount, exactly 16, so DISP_LOAD puts the total on row 1 and the change on row 2.
            Dim tmpTotRes As String = ""

            'totale sulla prima riga e resto sulla seconda riga del display
            tmpTotRes = "TOTAL:" & UniformaStringa(stdFRM(_TOTALESCONTRINO), 10, False) & _
                        "RESTO:" & UniformaStringa(stdFRM(_RESTOCALCOLATO), 10, False)

            DISP_LOAD(tmpTotRes)


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub FUNZ_RPTX() Implements InterfacciaGenerale.FUNZ_RPTX

        ' The command is written only on wide paper or when the §E flag is set; otherwise the call
        ' writes nothing. It goes into the currently open file, so a document must be open.
        Try

            'Funziona anche su Ace semplificato, trattato come modello edipos
            If _RULLO >= 80 Or _modelloEdipos Then

                ListaComandi.WriteLine("x/1///")

            End If

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Public Sub FUNZ_RPTZ() Implements InterfacciaGenerale.FUNZ_RPTZ

        ' Same gating and open-file requirement as FUNZ_RPTX, with its own command line.
        Try
            'Funziona anche su Ace semplificato, trattato come modello edipos
            If _RULLO >= 80 Or _modelloEdipos Then

                ListaComandi.WriteLine("x/7///")

            End If

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Public Sub FUNZ_OPENCASS() Implements InterfacciaGenerale.FUNZ_OPENCASS
        ' Same width-or-§E gating; NFIS_CLOSE is the only method here that calls it, just before
        ' COM_CLOSE.
        Try

            'Aggiunto modelloEdipos per trattare l'ACE semplificato come una normale EDIPOS
            If _RULLO >= 80 Or _modelloEdipos Then

                ListaComandi.WriteLine("q/1/")

            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub FUNZ_CUT(Optional ByVal taglioCompleto As Boolean = False) Implements InterfacciaGenerale.FUNZ_CUT
        Try

            ' The cut command is written only on wide paper; on narrow paper the call writes
            ' nothing.
            Select Case _RULLO
                Case Is >= 80

                    ListaComandi.WriteLine("q/3/")

                Case Else

            End Select

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    '****************************************************************************
    '  IMPOSTAZIONI
    '****************************************************************************

    Public Function NEXT_NSCONTRINO() As String Implements InterfacciaGenerale.NEXT_NSCONTRINO

        Dim risultato As String = ""

        Try

        Catch ex As Exception
            Throw ex
        End Try

        Return risultato

    End Function

    Public Function FIS_ANNULLO(ByVal numeroChiusuraFiscale As String, ByVal numeroScontrinoFiscale As String, ByVal dataScontrinoFiscale As Date, ByVal serialeStampanteFiscale As String) As Integer Implements InterfacciaGenerale.FIS_ANNULLO

        Dim risultato As Integer = -1

        Try

        Catch ex As Exception
            Throw ex
        End Try

        Return risultato

    End Function

    '****************************************************************************
    '  HELPER METHODS
    '****************************************************************************
    Private Sub SCNC(ByRef stringa As String)
        Try

            ' ByRef: the caller's variable is rewritten. Blank or all-space strings are left
            ' unchanged, and a Nothing string throws at Trim. Each replacement keeps the length,
            ' so applying it after padding keeps column widths: "L'ORO/5" becomes "L ORO-5".
            If stringa.Trim = "" Then Exit Sub

            stringa = stringa.Replace("'", " ")
            stringa = stringa.Replace("€", "E")
            stringa = stringa.Replace("/", "-")

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    '***********************************************************************************************************************************
    ' La funzione sottostante allinea le stringhe a sinistra o a destra alla lunghezza richiesta, troncandole in caso di troppi caratteri
    '***********************************************************************************************************************************
    Private Function UniformaStringa(ByVal str As String, ByVal lun As Integer, Optional ByVal allSin As Boolean = True) As String
        Dim risultato As String = ""

        Try

            ' Text of lun characters or more is cut to lun; shorter text is padded with spaces on
            ' the right (allSin True) or on the left (False). Example: 'ABC' with lun 5 gives 'ABC
            ' ' or '  ABC', and 'ABCDEFG' gives 'ABCDE'. Len treats Nothing as length 0, so a
            ' Nothing str yields lun spaces.
            If Len(str) >= lun Then
                risultato = Mid(str, 1, lun)
            ElseIf allSin = True Then
                risultato = str & Space(lun - Len(str))
            Else
                risultato = Space(lun - Len(str)) & str
            End If

            'Sostituzione di caratteri in certi punti per problemi
            risultato = Replace(risultato, "TOTALE", "TOTAL ")
            ' 'TOTALE' becomes 'TOTAL ' anywhere in the result, descriptions included. Both
            ' rewrites keep the length, so the width set above is preserved, and no row built
            ' through this function contains '/'.
            risultato = Replace(risultato, "/", "-")

            SCNC(risultato)

            Return risultato

        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Returns the text from position 1 up to the first carriage return at or after start, and
    ''' removes it together with that character from stringaLavoro (ByRef). Example: 'AB' &amp; CR
    ''' &amp; 'CD' with start 1 returns 'AB' and leaves 'CD'. Without a carriage return the whole
    ''' text is returned and stringaLavoro becomes empty.
    ''' </summary>
    Private Function substringLinea(ByRef stringaLavoro As String, ByVal start As Integer) As String
        While Not Mid(stringaLavoro, start, 1) = Chr(13) And start < Len(stringaLavoro)
            start += 1
        End While

        Dim line As String
        If Mid(stringaLavoro, start, 1) = Chr(13) Then
            line = Mid(stringaLavoro, 1, start - 1)
        Else
            line = Mid(stringaLavoro, 1, start)
        End If

        stringaLavoro = Mid(stringaLavoro, start + 1, Len(stringaLavoro))

        Return line
    End Function

    Private Function CentraStringa(ByVal str As String, ByVal lun As Integer) As String
        Dim risultato As String = ""

        Try

            ' Text as long as lun or longer is cut to lun; empty text gives lun spaces.
            If Len(str) >= lun Then
                risultato = Mid(str, 1, lun)
            ElseIf Len(str) = 0 Then
                risultato = Space(lun)
            Else
                Dim numSpacePrima As Integer
                ' Assigning the Double result of / to an Integer rounds halves to the nearest even
                ' number. Example: lun 36 with a 3-character text gives 16.5, rounded to 16
                ' leading spaces; lun 32 with 5 characters gives 13.5, rounded to 14.
                numSpacePrima = (lun - Len(str)) / 2
                risultato = Space(numSpacePrima) & str
                ' Trailing spaces equal to lun minus the text length are added, so the result is
                ' longer than lun. The callers pass it to NFIS_FREEROW, whose UniformaStringa cuts
                ' it back to the row width and keeps the leading spaces computed above.
                risultato = risultato & Space(lun - Len(str))
            End If

            Return risultato

        Catch ex As Exception
            Throw ex
        End Try
    End Function

End Class
