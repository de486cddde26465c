Imports System.Drawing.Printing

''' <summary>
''' This class implements InterfacciaGenerale on a Windows printer. Lines are collected in
''' GRP_GEST between COM_OPEN and COM_CLOSE and reach the printer only at COM_CLOSE. The fiscal,
''' display, drawer and cut calls accept their arguments and do nothing.
''' </summary>
Public Class NFI_STAMPANTE_SISTEMA
    'implementa le funzioni previste per una stampante fiscale usando la stampante hw/sw di sistema
    'questa versione si basa sull uso di PrintDocument
    Implements InterfacciaGenerale

    Private GRP_GEST As GestioneGrafica = Nothing                   'gestore grafico utilizzato per la stampa

    '#############################################################################################
    '#############################################################################################

    Private _LC As Decimal = 255
    Private _stringaValuta As String = " €"

    Private _FNT1 As New Font("DejaVu Sans Mono", 10, FontStyle.Regular)
    ''' <summary>
    ''' This is the number of characters a _FNT1 line is padded or cut to by UniformaStringa and
    ''' CentraStringa. _NCF2 does the same for _FNT2.
    ''' </summary>
    Private _NCF1 As Integer = 32
    Private _FNT2 As New Font("DejaVu Sans Mono DH", 10, FontStyle.Bold)
    Private _NCF2 As Integer = 32

    Private _FNT_PRO_name As String = "Arial"       'Font
    Private _FNT_PRO_size As Integer = 10           'Fonte
    Private _FNT_PRO_descriptionChar As Integer = 32

    Dim _VARIAZIONESUTOT As Decimal = 0.0
    Dim _TOTALESCONTRINO As Decimal = 0.0
    Dim _PAGTICKET As Decimal = 0.0
    Dim _PAGCREDITO As Decimal = 0.0
    Dim _PAGCONTANTE As Decimal = 0.0
    Dim _RESTOTICKET As Decimal = 0.0
    Dim _SCONTRINOFINALE As Boolean = False

    Private _MISURATORE As String = ""                              'nome del misuratore
    Private _NONFISCALE As Boolean = False                          'indica se apparecchiatura misuratore fiscale o non fiscale
    Private _BAUD As Integer = 0                                    'baud rate del canale comunicazione della stampante fisc
    Private _PARITA As String = ""                                  'parita del canale comunicazione della stampante fisc
    Private _DATO As Integer = 0                                    'numero bit dato del canale comunicazione della stamp fisc
    Private _STOP As Integer = 0                                    'numero bit di stop del canale comunicazione della stamp fisc
    Private _PORTA As Integer = 0                                   'numero della porta del canale comunicazione della stamp fisc
    Private _FLUSSO As Integer = 0                                  'tipologia di flusso del canale comunicazione della stamp fisc
    ''' <summary>
    ''' This is the Windows printer name. COM_CTRL checks it against the installed printers and
    ''' COM_OPEN hands it to GestioneGrafica.
    ''' </summary>
    Private _PERCORSO As String = ""                        'path che identifica il percorso assegnato nel sistema windows alla stampante fisc 
    Private _RULLO As Integer = 0                                   'larghezza carta
    Private _DISPLAYSIZE As Integer = 0                             'numero max caratteri del display del regis telematico
    Private _DISPLAYRIGHE As Integer = 0                            'numero righe del display del regis telematico
    Private _PARTITAIVA As String = ""                              'partita iva associata al regis
    Private _CODICEFISCALE As String = ""                           'codice fiscale associato al resgis
    Private _TABSCOPARLANTE As DataTable = Nothing                  'tabella sconti/maggiorazioni associate al regis
    Private _RESIDUOBP As Decimal = 0                               'residuo buono pasto
    Private _DESCRESIDUOBP As String = ""                           'descrizione residuo buono pasto
    Dim _RESTOCALCOLATO As Decimal = 0.0
    Dim _FORMAPAGAMENTO_DESCRIZIONE As String = ""
    Dim _FORMAPAGAMENTO_CODICE As String = ""
    Dim _TOTALE_COMPLESSIVO As Decimal = 0.0


    ''' <summary>
    ''' This must run before COM_OPEN. COM_OPEN reads _LC and _FNT1 once when it builds
    ''' GRP_GEST, so settings for a roll size applied later have no effect on a sheet that is
    ''' already open.
    ''' </summary>
    Public Sub SET_CLASS(VARIAZIONESUTOT As Decimal, TOTALESCONTRINO As Decimal, PAGTICKET As Decimal, PAGCREDITO As Decimal,
                    PAGCONTANTE As Decimal, RESTOTICKET As Decimal, SCONTRINOFINALE As Boolean,
                    MISURATORE As String, NONFISCALE As Boolean, BAUD As Integer, PARITA As String, DATO As Integer,
                    POTS As Integer, PORTA As Integer, FLUSSO As Integer, PERCORSO As String, RULLO As Integer,
                    DISPLAYSIZE As Integer, DISPLAYRIGHE As Integer, PARTITAIVA As String, CODICEFISCALE As String,
                    TABSCOPARLANTE As DataTable, RESIDUOBP As Decimal, DESCRESIDUOBP As String,
                    FORMAPAGAMENTO_DESCRIZIONE As String, FORMAPAGAMENTO_CODICE As String, TOTALE_COMPLESSIVO As Decimal) Implements InterfacciaGenerale.SET_CLASS
        Try
            _VARIAZIONESUTOT = VARIAZIONESUTOT
            _TOTALESCONTRINO = TOTALESCONTRINO
            _PAGTICKET = PAGTICKET
            _PAGCREDITO = PAGCREDITO
            _PAGCONTANTE = PAGCONTANTE
            _RESTOTICKET = RESTOTICKET
            _SCONTRINOFINALE = SCONTRINOFINALE

            _MISURATORE = MISURATORE
            _NONFISCALE = NONFISCALE
            _BAUD = BAUD
            _PARITA = PARITA
            _DATO = DATO
            ' The POTS argument is the one stored as the stop-bit count.
            _STOP = POTS
            _PORTA = PORTA
            _FLUSSO = FLUSSO
            _PERCORSO = PERCORSO
            _RULLO = RULLO
            _DISPLAYSIZE = DISPLAYSIZE
            _DISPLAYRIGHE = DISPLAYRIGHE
            _PARTITAIVA = PARTITAIVA
            _CODICEFISCALE = CODICEFISCALE
            _TABSCOPARLANTE = TABSCOPARLANTE
            _RESIDUOBP = RESIDUOBP
            _DESCRESIDUOBP = DESCRESIDUOBP

            ' Change is what was paid by credit, meal ticket and cash minus the receipt total,
            ' and it never goes below zero. Example: 20.00 cash + 5.00 ticket on a 23.50 total
            ' gives 1.50. On a 30.00 total it gives 0.
            _RESTOCALCOLATO = (_PAGCREDITO + _PAGTICKET + _PAGCONTANTE) - _TOTALESCONTRINO
            If _RESTOCALCOLATO < 0 Then _RESTOCALCOLATO = 0.0

            _FORMAPAGAMENTO_DESCRIZIONE = FORMAPAGAMENTO_DESCRIZIONE
            _FORMAPAGAMENTO_CODICE = FORMAPAGAMENTO_CODICE

            ' Rolls narrower than 80 get a smaller sheet width, smaller fonts and fewer
            ' characters per line (190 / 26 / 22). Wider rolls get 287 / 32 / 32. The font
            ' names and sizes here and the _NCF values must agree, or padded lines wrap or
            ' leave a gap.
            If _RULLO < 80 Then
                _LC = 190
                _stringaValuta = " €"
                _FNT1 = NEW Font("DejaVu Sans Mono", 8.5, FontStyle.Regular)
                _NCF1 = 26
                _FNT2 = New Font("DejaVu Sans Mono DH", 8.5, FontStyle.Bold)
                _NCF2 = 26

                _FNT_PRO_name = "Arial Narrow"
                _FNT_PRO_size = 10
                _FNT_PRO_descriptionChar = 22
            Else
                _LC = 287
                _stringaValuta = " €"
                _FNT1 = NEW Font("DejaVu Sans Mono", 10, FontStyle.Regular)
                _NCF1 = 32
                _FNT2 = new Font("DejaVu Sans Mono DH", 10, FontStyle.Bold)
                _NCF2 = 32

                _FNT_PRO_name = "Arial"       'Font
                _FNT_PRO_size = 10            'Fonte
                _FNT_PRO_descriptionChar = 32
            End If

            _TOTALE_COMPLESSIVO = TOTALE_COMPLESSIVO
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    '###############################################################################################
    '
    '   SEZIONI COMUNI 
    ''' <summary>
    '''     rilevamento di stampa
    '''     questa funzione per la seriale restituisce il valore dello stato della comunicazione
    '''     per la stampante di sistema la funzione si limita ad indicare la presenza 
    ''' </summary>
    ''' <returns></returns>
    Public Function COM_CTRL() As Integer Implements InterfacciaGenerale.COM_CTRL
        Dim ret As Integer = 0
        Try
            ' The name must match an installed printer exactly. The return value is 1000 when
            ' it is missing and 0 when it is found.
            If Not GestioneGrafica.StampantePresente(_PERCORSO) Then
                ret = 1000
            End If
        Catch ex As Exception
            Throw ex
        End Try
        Return ret
    End Function


    ''' <summary>
    '''     apertura comunicazione con stampante da desktop
    '''     non ha senso poiche non c e piu comunicazione con la stampante
    '''     al max si puo verificsre presenza della stampante
    '''     
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub COM_OPEN() Implements InterfacciaGenerale.COM_OPEN
        Try
            'non è necessario aprire alcuna comunicazione
            GRP_GEST = New GestioneGrafica(Color.White, _LC, _FNT1, StringAlignment.Near, Brushes.Black, Pens.Black, _PERCORSO)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''' <summary>
    '''     chiusura comunicazione con stampante in locale
    '''     non ha senso poiche non c e piu comunicazione con la stampante
    '''     al max si puo verificsre presenza della stampante
    '''     
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub COM_CLOSE() Implements InterfacciaGenerale.COM_CLOSE
        Try
            'non chiude ne apre più alcuna comunicazione, finise solo con stampare e liberare risorse
            GRP_GEST.STAMPA()
            GRP_GEST = Nothing
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    '###############################################################################################
    '
    '   SEZIONI STAMPANTE FISCALE
    '
    Public Sub FIS_OPEN(ANNULLORESO As String, numeroChiusuraFiscale As String, numeroScontrinoFiscale As String, dataScontrinoFiscale As Date, serialeStampanteFiscale As String) Implements InterfacciaGenerale.FIS_OPEN
        ' There is no fiscal memory behind this printer. The call is accepted and nothing is
        ' printed.
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub FIS_ADDART(reparto As Integer, descrizione As String, barcode As String, prezzo As Decimal, quantita As Decimal, prezzoPerQuantita As Decimal, aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.FIS_ADDART
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub FIS_ADDSCOMAG(variazione As Decimal, suTotale As Boolean, Optional Reparto As Integer = -1) Implements InterfacciaGenerale.FIS_ADDSCOMAG

        Try

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Public Sub FIS_CLOSE(numeroOrdinazione As Integer, righeAggiuntive As String, descrizioneOrdinazione As String) Implements InterfacciaGenerale.FIS_CLOSE
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    Public Sub DOC_OPEN(denominazione As String, indirizzo As String, cap As String, codiceFiscale As String, partitaIva As String, numeroFattura As Integer, provenienza As String) Implements InterfacciaGenerale.DOC_OPEN
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub DOC_ADDART(reparto As Integer, descrizione As String, prezzo As Decimal, quantita As Decimal, prezzoPerQuantita As Decimal, aliquotaIVA As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.DOC_ADDART
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub DOC_ADDSCOMAG(variazione As Decimal, suTotale As Boolean, Optional Reparto As Integer = -1) Implements InterfacciaGenerale.DOC_ADDSCOMAG
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub DOC_CLOSE() Implements InterfacciaGenerale.DOC_CLOSE
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    '###############################################################################################
    '
    '   SEZIONI STAMPANTE NON FISCALE
    '
    Public Sub NFIS_OPEN(intestazionePersonalizzata As String) Implements InterfacciaGenerale.NFIS_OPEN
        ' Receipt calls in this section print nothing. Only NFIS_FREEROW adds text, and only
        ' to a sheet that is already open.
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_ADDART(reparto As Integer, descrizione As String, prezzo As Decimal, quantita As Decimal, prezzoPerQuantita As Decimal, aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDART
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_ADDSCOMAG(variazione As Decimal, suTotale As Boolean, Optional Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAG
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    Public Sub NFIS_CLOSE(numeroOrdinazione As Integer, descrizioneOrdinazione As String) Implements InterfacciaGenerale.NFIS_CLOSE
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    Public Sub NFIS_RESBP() Implements InterfacciaGenerale.NFIS_RESBP
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    '###############################################################################################
    '
    '   SEZIONI STAMPANTE NON FISCALE, DESTINATA AGLI SCONTRINI
    '
    Public Sub NFIS_OPENDOC() Implements InterfacciaGenerale.NFIS_OPENDOC
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    Public Sub NFIS_FREEROW(stringa As String, Optional opzioni As Integer = 0) Implements InterfacciaGenerale.NFIS_FREEROW
        ' GRP_GEST must already exist. It is created only by COM_OPEN, which NFIS_OPENCMDA and
        ' NFIS_OPENPROS call, and NFIS_OPENDOC does not. Without it this throws
        ' NullReferenceException.
        Try
            ' Select Case True takes the first Case that holds, so a line with both "§" and
            ' "ç" comes out bold and black, and "ↄF1" is looked at only when neither of the
            ' others is present. A Nothing string throws on Contains.
            Select Case True
                Case stringa.Contains("§")
                    ' The marker character is removed before printing, and every occurrence of
                    ' it goes, not just the first.
                    GRP_GEST.ADD_TESTO(Replace(stringa, "§", ""), _FNT2)    'Bold
                    Exit Sub
                Case stringa.Contains("ç")
                    ' The text uses _FNT2 with a white brush, the same brush the order-ticket
                    ' section uses for inverted-colour lines.
                    GRP_GEST.ADD_TESTO(Replace(stringa, "ç", ""), _FNT2, StringAlignment.Near, Brushes.White)
                    Exit Sub
                Case stringa.Contains("ↄF1")
                    ' The printed text is what stands before and after the "ↄF1" marker and
                    ' its size field. Mid is 1-based while IndexOf is 0-based, so any change
                    ' to these offsets has to keep both in mind.
                    Dim stampa As String = Mid(stringa, 1, stringa.IndexOf("ↄF1")) + Mid(stringa, stringa.IndexOf("ↄF1") + 7)
                    ' The size field is three characters read with CInt. Non-numeric
                    ' characters there make CInt throw, and the exception is rethrown to the
                    ' caller.
                    Dim dimensioneCarattere As Integer = CInt(Mid(stringa, stringa.IndexOf("ↄF1") + 4, 3))
                    GRP_GEST.ADD_TESTO(stampa, New Font("DejaVu Sans Mono DH", dimensioneCarattere, FontStyle.Bold), StringAlignment.Center)
                    Exit Sub
            End Select

            Dim FntName As String = "Consolas"      'Font
            Dim DimFont1 As Decimal = 8.9   'Mini font

            'In Opzioni arriva Grassetto, Sottolineato, Italico, Barrato ecc...
            Select Case opzioni
                Case 0
                    'STAMPA NORMALE 
                    GRP_GEST.ADD_TESTO(stringa)    'Normal
                Case 8
                    'Mini FONT
                    GRP_GEST.ADD_TESTO(stringa, New Font(FntName, DimFont1, FontStyle.Regular), StringAlignment.Near)    'Normal
                Case 2
                    'Mini FONT
                    GRP_GEST.ADD_TESTO(stringa, New Font(FntName, DimFont1, FontStyle.Italic), StringAlignment.Near)
                Case 4
                    GRP_GEST.ADD_TESTO(stringa, New Font(FntName, DimFont1, FontStyle.Bold), StringAlignment.Near)
            End Select


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_CLOSEDOC() Implements InterfacciaGenerale.NFIS_CLOSEDOC
        Try

        Catch ex As Exception
            Throw ex
        End Try

    End Sub



    '###############################################################################################
    '
    '   SEZIONI STAMPANTE NON FISCALE, DESTINATA AI PROSPETTI
    '
    Public Sub NFIS_OPENPROS(intestazioneProspetto As String) Implements InterfacciaGenerale.NFIS_OPENPROS
        Try
            COM_OPEN()

            'Stampo Titolo e righe di intestazione
            Dim Prosp() As String = intestazioneProspetto.Split(vbNewLine)
            For Index As Integer = 0 To UBound(Prosp)
                GRP_GEST.ADD_TESTO(Replace(Prosp(Index), Chr(10), ""), New Font(_FNT_PRO_name, _FNT_PRO_size, FontStyle.Bold), StringAlignment.Center)
            Next

            GRP_GEST.ADD_TESTO("", New Font(_FNT_PRO_name, _FNT_PRO_size, FontStyle.Bold), StringAlignment.Center)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    Public Sub NFIS_ADDARTPROS(reparto As Integer, descrizione As String, prezzo As Decimal, quantita As Decimal, prezzoPerQuantita As Decimal, aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTPROS
        Try
            'Stampo il prezzo unitario solo se quantita maggiore di uno
            If quantita > 1 Then
                GRP_GEST.ADD_TESTO(quantita.ToString & " X " & stdFRM(prezzo), New Font(_FNT_PRO_name, _FNT_PRO_size, FontStyle.Regular), StringAlignment.Near)
            End If

            If _RULLO < 80 Then
                'Riduco la descrizione
                If Len(descrizione) > 18 Then
                    descrizione = Mid(descrizione, 1, 18) & "..."
                End If
            Else
                If Len(descrizione) > 22 Then
                    descrizione = Mid(descrizione, 1, 22) & "..."
                End If
            End If


            ' The description goes in with disattivaAvanzamento set and the right-aligned
            ' price follows it, so these two calls must stay adjacent and in this order.
            GRP_GEST.ADD_TESTO_DA(UniformaStringa(descrizione, _FNT_PRO_descriptionChar), New Font(_FNT_PRO_name, _FNT_PRO_size, FontStyle.Regular), StringAlignment.Near)
            GRP_GEST.ADD_TESTO(stdFRM(prezzoPerQuantita) & _stringaValuta, New Font(_FNT_PRO_name, _FNT_PRO_size, FontStyle.Regular), StringAlignment.Far)


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_ADDSCOMAGPROS(variazione As Decimal, suTotale As Boolean, Optional Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGPROS
        Try

            Dim stringa As String

            ' A zero variation prints nothing. A negative one is a discount and a positive one
            ' a surcharge.
            If variazione < 0 Then
                If suTotale = True Then
                    'Sconto su Totale
                    stringa = "Sconto su totale"
                Else
                    stringa = "Sconto"
                End If
                ' As with items, the label is added without advancing and the amount follows
                ' it right-aligned.
                GRP_GEST.ADD_TESTO_DA(stringa, New Font(_FNT_PRO_name, _FNT_PRO_size, FontStyle.Regular), StringAlignment.Near)

                GRP_GEST.ADD_TESTO(stdFRM(variazione) & _stringaValuta, New Font(_FNT_PRO_name, _FNT_PRO_size, FontStyle.Regular), StringAlignment.Far)
            ElseIf variazione > 0 Then
                If suTotale = True Then
                    stringa = "Maggiorazione su tot."
                Else
                    stringa = "Maggiorazione"
                End If
                GRP_GEST.ADD_TESTO_DA(stringa, New Font(_FNT_PRO_name, _FNT_PRO_size, FontStyle.Regular), StringAlignment.Near)

                GRP_GEST.ADD_TESTO(stdFRM(variazione) & _stringaValuta, New Font(_FNT_PRO_name, _FNT_PRO_size, FontStyle.Regular), StringAlignment.Far)
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    Public Sub NFIS_CLOSEPROS(codaProspetto As String, nascondiTotale As Boolean) Implements InterfacciaGenerale.NFIS_CLOSEPROS
        Try

            ' The total printed is _TOTALESCONTRINO from SET_CLASS, not a sum of the lines
            ' added, so SET_CLASS must carry the right total before this call.
            If nascondiTotale = False Then
                'Stampo Totale
                GRP_GEST.ADD_TESTO("", New Font(_FNT_PRO_name, _FNT_PRO_size - 1, FontStyle.Bold), StringAlignment.Center)

                ' This is a rule of 61 dashes drawn with its own width of 300 instead of the
                ' sheet width.
                GRP_GEST.ADD_TESTO_LA(New String("-", 61), New Font(_FNT_PRO_name, _FNT_PRO_size - 1, FontStyle.Regular), StringAlignment.Near, 300)

                GRP_GEST.ADD_TESTO_DA("TOTALE", New Font(_FNT_PRO_name, _FNT_PRO_size - 1, FontStyle.Bold), StringAlignment.Near)

                GRP_GEST.ADD_TESTO(stdFRM(_TOTALESCONTRINO) & _stringaValuta, New Font(_FNT_PRO_name, _FNT_PRO_size - 1, FontStyle.Bold), StringAlignment.Far)
            End If

            'Stampo Coda
            Dim Prosp() As String = codaProspetto.Split(vbNewLine)
            For Index As Integer = 0 To UBound(Prosp)
                GRP_GEST.ADD_TESTO(Replace(Prosp(Index), Chr(10), ""), New Font(_FNT_PRO_name, _FNT_PRO_size - 1, FontStyle.Regular), StringAlignment.Center)
            Next

            'Chiudo Stampa
            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    '###############################################################################################
    '
    '   SEZIONI STAMPANTE NON FISCALE, DESTINATA ALLA CONTABILE
    '
    Public Sub NFIS_OPENCMDA(intestazioneComanda As String) Implements InterfacciaGenerale.NFIS_OPENCMDA
        Try
            COM_OPEN()
            ' _FNT2 is the default while the title and the second header line are added. From
            ' the third line on, _FNT1 is the default.
            GRP_GEST.DEFAULT_FONT = _FNT2

            'Stampa Intestazione
            Dim Prosp() As String = intestazioneComanda.Split(vbNewLine)
            For Index As Integer = 0 To UBound(Prosp)
                Select Case Index
                    ' The title is padded to _NCF2 so a white-brush (inverted) title covers a
                    ' full line width.
                    Case 0 'Prima riga Titolo
                        If _VG_RISTO_Comande_ColoriInvertiti_TITOLO = False Then
                            GRP_GEST.ADD_TESTO(UniformaStringa(Replace(Prosp(Index), Chr(10), ""), _NCF2), _FNT2, StringAlignment.Near, Brushes.Black)
                        Else
                            'Inverto i Colori
                            GRP_GEST.ADD_TESTO(UniformaStringa(Replace(Prosp(Index), Chr(10), ""), _NCF2), _FNT2, StringAlignment.Near, Brushes.White)
                        End If
                    Case 1 'Seconda Riga : Data/Ora/Operatore/Descrizione Buoni
                        ' The second line is passed without padding, so any "§", "ç" or "ↄF1"
                        ' marker in it is still honoured. It prints in _FNT2 because the
                        ' default has not switched yet.
                        NFIS_FREEROW(Replace(Prosp(Index), Chr(10), ""))
                    Case Else
                        GRP_GEST.DEFAULT_FONT = _FNT1
                        NFIS_FREEROW(UniformaStringa(Replace(Prosp(Index), Chr(10), ""), _NCF1))
                End Select
            Next
            'Riga vuota
            NFIS_FREEROW(UniformaStringa("", _NCF1))
            GRP_GEST.DEFAULT_FONT = _FNT1
            ' Item lines added after the header find _FNT2 as the default font.
            GRP_GEST.DEFAULT_FONT = _FNT2
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_ADDARTCMDA(reparto As Integer, descrizione As String, prezzo As Decimal, quantita As Decimal, prezzoPerQuantita As Decimal, aliquotaIva As Decimal, dedicata As Boolean, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTCMDA
        Try
            Dim rigaStampa As String
            ' An aliquotaIva of -101 marks a line with no quantity prefix, the bill case. Any
            ' other value prints "quantity description", for example "2 Pizza margherita", cut
            ' or padded to _NCF2.
            If aliquotaIva <> -101 Then 'Se è -101 non stampo la quantità (in questo caso è il conto)
                rigaStampa = UniformaStringa(quantita & " " & descrizione, _NCF2)
            Else
                rigaStampa = UniformaStringa(descrizione, _NCF2)
            End If


            Dim _FNT1_Dedicata As New Font(_FNT1.Name, _FNT1.Size, FontStyle.Italic)

            ' Lines that are not dedicated print in italic _FNT1 and always black. Dedicated
            ' lines print in _FNT2, white when _VG_RISTO_Comande_ColoriInvertiti is set.
            If dedicata = False Then
                'Aggiungo il font di stampa al font originale quindi rispetta le varierà impostare sul font originale
                GRP_GEST.ADD_TESTO(rigaStampa, _FNT1_Dedicata, StringAlignment.Near, Brushes.Black)
            Else
                If _VG_RISTO_Comande_ColoriInvertiti = False Then
                    GRP_GEST.ADD_TESTO(rigaStampa, _FNT2, StringAlignment.Near, Brushes.Black)
                Else
                    'Inverto i Colori
                    GRP_GEST.ADD_TESTO(rigaStampa, _FNT2, StringAlignment.Near, Brushes.White)
                End If
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Discounts and surcharges are not printed on order tickets, and the call has no effect.
    ''' </summary>
    Public Sub NFIS_ADDSCOMAGCMDA(variazione As Decimal, suTotale As Boolean, Optional Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGCMDA
        'E' possibile esplodere lo sconto o metterlo in riga singola
        'Per il momento non stampo mettere in dichaiarazione qui la gestione
    End Sub

    Public Sub NFIS_CLOSECMDA(codaComanda As String) Implements InterfacciaGenerale.NFIS_CLOSECMDA
        Try
            ' The trailer text goes through NFIS_FREEROW with no options, so it uses the
            ' default font set here.
            GRP_GEST.DEFAULT_FONT = _FNT1
            'Stampo Riga Vuota
            NFIS_FREEROW(UniformaStringa("", _NCF1))
            'Stampo Coda
            Dim Prosp() As String = codaComanda.Split(vbNewLine)
            For Index As Integer = 0 To UBound(Prosp)
                ' Lines carrying "ↄF1" are passed as they are so the marker can set their size
                ' and centring. Padding them would put spaces into the text before and after
                ' the marker.
                If Prosp(Index).Contains("ↄF1") Then
                    NFIS_FREEROW(Replace(Prosp(Index), Chr(10), ""))
                Else
                    NFIS_FREEROW(CentraStringa(Replace(Prosp(Index), Chr(10), ""), _NCF1))
                End If
            Next
            NFIS_FREEROW(UniformaStringa("", _NCF1))

            'Stampo e libero memoria
            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    '###############################################################################################
    '
    '   SEZIONI COMUNI  SEGUE
    '
    Public Sub DISP_LOAD(messaggio As String) Implements InterfacciaGenerale.DISP_LOAD
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    Public Sub DISP_LOAD2R(primaRiga As String, secondaRiga As String) Implements InterfacciaGenerale.DISP_LOAD2R
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub DISP_LOADTOTRES() Implements InterfacciaGenerale.DISP_LOADTOTRES
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub FUNZ_RPTX() Implements InterfacciaGenerale.FUNZ_RPTX
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub FUNZ_RPTZ() Implements InterfacciaGenerale.FUNZ_RPTZ
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' There is no cash drawer, and the call does nothing.
    ''' </summary>
    Public Sub FUNZ_OPENCASS() Implements InterfacciaGenerale.FUNZ_OPENCASS
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' There is no cutter, and the call does nothing whatever the argument.
    ''' </summary>
    Public Sub FUNZ_CUT(Optional ByVal taglioCompleto As Boolean = False) Implements InterfacciaGenerale.FUNZ_CUT
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' There is no receipt counter here, and the result is always an empty string.
    ''' </summary>
    Public Function NEXT_NSCONTRINO() As String Implements InterfacciaGenerale.NEXT_NSCONTRINO
        Dim ret As String = ""
        Try

        Catch ex As Exception
            Throw ex
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Nothing is voided, and the result is always -1.
    ''' </summary>
    Public Function FIS_ANNULLO(numeroChiusuraFiscale As String, numeroScontrinoFiscale As String, dataScontrinoFiscale As Date, serialeStampanteFiscale As String) As Integer Implements InterfacciaGenerale.FIS_ANNULLO
        Dim ret As Integer = -1
        Try

        Catch ex As Exception
            Throw ex
        End Try
        Return ret
    End Function


    ''' <summary>
    ''' This returns exactly lun characters. Longer text is cut, and shorter text is padded on
    ''' the right when AllSin is True (left-aligned) or on the left otherwise. Example:
    ''' ("Pizza", 8) gives "Pizza   ". Nothing counts as length 0 and gives lun spaces.
    ''' </summary>
    Private Function UniformaStringa(ByVal str As String, ByVal lun As Integer, Optional AllSin As Boolean = True) As String
        Dim ret As String = ""
        Try

            If Len(str) >= lun Then
                ret = Mid(str, 1, lun)
            Else
                If AllSin Then
                    ret = str & Space(lun - Len(str))
                Else
                    ret = Space(lun - Len(str)) & str
                End If
            End If
            UniformaStringa = ret
        Catch ex As Exception
            Throw ex
        End Try
        Return ret
    End Function


    ''' <summary>
    ''' This returns the text before the first CR found from start and leaves in stringaLavoro
    ''' what follows that CR. Example: "AB" &amp; vbCrLf &amp; "CD" returns "AB" and leaves
    ''' Chr(10) &amp; "CD". With no CR it returns the whole string and leaves it empty.
    ''' </summary>
    Private Function substringLinea(ByRef stringaLavoro As String, start As Integer) As String
        While Not (Mid(stringaLavoro, start, 1) = vbCr) And start < Len(stringaLavoro)
            start = start + 1
        End While

        Dim estratto As String
        If (Mid(stringaLavoro, start, 1) = vbCr) Then
            estratto = Mid$(stringaLavoro, 1, start - 1)
        Else
            estratto = Mid$(stringaLavoro, 1, start)
        End If
        stringaLavoro = Mid$(stringaLavoro, start + 1, Len(stringaLavoro))
        Return estratto
    End Function


    Private Function CentraStringa(ByVal str As String, ByVal lun As Integer) As String
        Dim ret As String = ""
        Try

            If Len(str) >= lun Then
                ret = Mid(str, 1, lun)
            Else
                ' An empty line becomes lun spaces, so it still takes a full line.
                If Len(str) = 0 Then
                    ret = Space(lun)
                Else
                    ' The / gives a Double and the assignment to Integer rounds half to even.
                    ' A gap of 19 gives 9.5, which becomes 10, and a gap of 21 gives 10.5,
                    ' which also becomes 10.
                    Dim intervallo As Integer = (lun - Len(str)) / 2
                    ret = Space(intervallo) & str
                    ret = ret & Space(lun - Len(ret))
                End If
            End If
            CentraStringa = ret
        Catch ex As Exception
            Throw ex
        End Try
        Return ret
    End Function

    '###############################################################################################
    '
    '   STAMPA
    '        
    Partial Public Class GestioneGrafica
        '    classe deputata alla stampa su stampante windows 
        Enum TipiOggetto
            TESTO = 0
            LINEA_SEPARATRICE = 1
            PUNTO = 2
            LINEA = 3
            RETTANGOLO = 4
            RETTANGOLO_PIENO = 5
            IMMAGINE = 6
        End Enum
        '
        Private Structure oggettoGrafico
            Public tipoOggetto As TipiOggetto               'etichetta che identifica la tipologia di oggetto
            Public attivo As Boolean                        'etichetta che identifica lo stato di attivita dell'oggetto
            Public impostaCursore As Boolean                'indica se gestire la variazione del cursore testuale
            ''' <summary>
            ''' When True, the cursor does not move on after this object, which is how the
            ''' ADD_TESTO_DA calls put a description and a price on one line.
            ''' </summary>
            Public disattivaAvanzamento As Boolean          'indica se non permettere l'avanzamento del cursore nella posizione corrente
            Public posizioneCursore As Point                'posizione del cursore, se attivato
            Public larghezzaFoglio As Decimal               'larghezza foglio in pixel
            Public stringaTesto As String                   'stringa di testo associata con font, allineamento, colore e rettangolo di inquadramento
            Public fontTesto As Font                        'font associato alla stringa di testo 
            Public rettangoloTesto As Rectangle             'rettangolo utilizzato durante il metodo di disegno del testo
            Public allineamentoTesto As StringAlignment     'tipo allineamento testuale sullo schermo (standard a sinistra)
            Public pennelloTesto As Brush                   'pennello utilizzato per disegnare il testo
            Public pennaGrafica As Pen                      'pennello utilizzato per il disegno grafico
        End Structure
        '
        Private _matGraphicsObj() As oggettoGrafico = Nothing   'matrice di elementi grafici che costituiscono il foglio virtuale
        Private _larghezzaFoglio As Decimal = 0.0               'larghezza in pixel dell'area di stampa
        Private _sfondoFoglio As Color = Color.White            'sfondo del foglio connvirtuale 
        Private _defaultFont As Font = Nothing                  'font correntemente utilizzato sul foglio virtuale
        Private _defaultAllineamento As StringAlignment         'allineamento standard 
        Private _defaultColore As Brush                         'colore standard del foglio virtuale
        Private _defaultColoreGrafica As Pen                    'colore standard della grafica vettoriale
        Private _disattivaAvanzamento As Boolean = False        'indica se il prossimo cariamento deve essere ignorato 
        '
        Private WithEvents _docToPrint As Printing.PrintDocument        'oggetto cartaceo da stampare


        Public Property SFONDO() As Color
            Get
                SFONDO = _sfondoFoglio
            End Get
            Set(ByVal value As Color)
                _sfondoFoglio = value
            End Set
        End Property

        Public Property DEFAULT_FONT() As Font
            Get
                DEFAULT_FONT = _defaultFont
            End Get
            Set(ByVal value As Font)
                _defaultFont = value
            End Set
        End Property

        Public Property DEFAULT_ALLINEAMENTO() As StringAlignment
            Get
                DEFAULT_ALLINEAMENTO = _defaultAllineamento
            End Get
            Set(ByVal value As StringAlignment)
                _defaultAllineamento = value
            End Set
        End Property

        Public Property DEFAULT_COLORE() As Brush
            Get
                DEFAULT_COLORE = _defaultColore
            End Get
            Set(ByVal value As Brush)
                _defaultColore = value
            End Set
        End Property

        Public Property DEFAULT_COLORE_GRAFICA() As Pen
            Get
                DEFAULT_COLORE_GRAFICA = _defaultColoreGrafica
            End Get
            Set(ByVal value As Pen)
                _defaultColoreGrafica = value
            End Set
        End Property

        'proprieta d supporto - Nome stampante windows
        Public Property NOME_STAMPANTE() As String
            Get
                Return IIf(IsNothing(_docToPrint), "", _docToPrint.PrinterSettings.PrinterName)
            End Get
            Set(ByVal value As String)
                Try
                    ' A non-empty name always creates a new PrintDocument, dropping the old
                    ' one and its settings. An empty name removes it, so STAMPA prints
                    ' nothing.
                    If value <> "" Then
                        _docToPrint = New PrintDocument
                        ' StandardPrintController spools without showing a printing status
                        ' dialog.
                        _docToPrint.PrintController = New Printing.StandardPrintController
                        _docToPrint.PrinterSettings.PrinterName = value
                    Else
                        _docToPrint = Nothing
                    End If

                Catch ex As Exception
                    Throw ex
                End Try
            End Set
        End Property

        Public Sub New(sfondoFoglio As Color, larghezzaFoglio As Decimal, defaultFont As Font, defaultAllineamento As StringAlignment, defaultColore As Brush, defaultColoreGrafica As Pen, nomeStampanteSistema As String)
            '
            'costruttore orfano
            Try

                _matGraphicsObj = Nothing
                _sfondoFoglio = sfondoFoglio
                _larghezzaFoglio = larghezzaFoglio
                _defaultFont = defaultFont
                _defaultAllineamento = defaultAllineamento
                _defaultColore = defaultColore
                _defaultColoreGrafica = defaultColoreGrafica

                ' With an empty name, _docToPrint stays Nothing, and lines can still be added
                ' but are never printed.
                If nomeStampanteSistema <> "" Then
                    _docToPrint = New PrintDocument
                    _docToPrint.PrintController = New Printing.StandardPrintController
                    _docToPrint.PrinterSettings.PrinterName = nomeStampanteSistema
                Else
                    _docToPrint = Nothing
                End If


            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' The ADD_TESTO overloads differ only in which values come from the arguments and
        ''' which from the defaults. Only the overloads with posizioneCursore set
        ''' impostaCursore. Fonts and brushes are stored by reference, not copied.
        ''' </summary>
        Public Sub ADD_TESTO(testo As String)
            'Aggiunge al foglio virtuale una stringa di testo
            'l'allineamento , gli stili e i colori sono quelli correnti
            Try
                Dim oggetto As oggettoGrafico
                oggetto = GetOggettoGraficoFormattato(TipiOggetto.TESTO, True, False, False, New Point(0, 0),
                    _larghezzaFoglio, testo, _defaultFont, New Rectangle(0, 0, 0, 0),
                    _defaultAllineamento, _defaultColore, _defaultColoreGrafica)
                '
                AggiungiElementoMatriceOggetti(_matGraphicsObj, oggetto)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub


        Public Sub ADD_TESTO(testo As String, stile As System.Drawing.FontStyle)
            'Aggiunge al foglio virtuale una stringa di testo
            'l'allineamento , gli stili e i colori sono quelli correnti
            Try
                Dim oggetto As oggettoGrafico
                ' This builds a new Font from the default font's name and size with the given
                ' style, leaving the default font unchanged.
                oggetto = GetOggettoGraficoFormattato(TipiOggetto.TESTO, True, False, False, New Point(0, 0),
                    _larghezzaFoglio, testo, New Font(_defaultFont.Name, _defaultFont.Size, stile), New Rectangle(0, 0, 0, 0),
                    _defaultAllineamento, _defaultColore, _defaultColoreGrafica)
                '
                AggiungiElementoMatriceOggetti(_matGraphicsObj, oggetto)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        Public Sub ADD_TESTO(testo As String, stile As System.Drawing.FontStyle, allineamento As StringAlignment)
            'Aggiunge al foglio virtuale una stringa di testo
            'l'allineamento , gli stili e i colori sono quelli correnti
            Try
                Dim oggetto As oggettoGrafico
                oggetto = GetOggettoGraficoFormattato(TipiOggetto.TESTO, True, False, False, New Point(0, 0),
                    _larghezzaFoglio, testo, New Font(_defaultFont.Name, _defaultFont.Size, stile), New Rectangle(0, 0, 0, 0),
                    allineamento, _defaultColore, _defaultColoreGrafica)
                '
                AggiungiElementoMatriceOggetti(_matGraphicsObj, oggetto)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        Public Sub ADD_TESTO(testo As String, font As Font)
            'Aggiunge al foglio virtuale una stringa di testo
            'l'allineamento , gli stili e i colori sono quelli correnti
            Try
                Dim oggetto As oggettoGrafico
                oggetto = GetOggettoGraficoFormattato(TipiOggetto.TESTO, True, False, False, New Point(0, 0),
                    _larghezzaFoglio, testo, font, New Rectangle(0, 0, 0, 0),
                    _defaultAllineamento, _defaultColore, _defaultColoreGrafica)
                '
                AggiungiElementoMatriceOggetti(_matGraphicsObj, oggetto)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        Public Sub ADD_TESTO(testo As String, allineamento As StringAlignment)
            'Aggiunge al foglio virtuale una stringa di testo
            'l'allineamento , gli stili e i colori sono quelli correnti
            Try
                Dim oggetto As oggettoGrafico
                oggetto = GetOggettoGraficoFormattato(TipiOggetto.TESTO, True, False, False, New Point(0, 0),
                    _larghezzaFoglio, testo, _defaultFont, New Rectangle(0, 0, 0, 0),
                    allineamento, _defaultColore, _defaultColoreGrafica)
                '
                AggiungiElementoMatriceOggetti(_matGraphicsObj, oggetto)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        Public Sub ADD_TESTO(testo As String, font As Font, allineamento As StringAlignment)
            'Aggiunge al foglio virtuale una stringa di testo
            'l'allineamento , gli stili e i colori sono quelli correnti
            Try
                Dim oggetto As oggettoGrafico
                oggetto = GetOggettoGraficoFormattato(TipiOggetto.TESTO, True, False, False, New Point(0, 0),
                    _larghezzaFoglio, testo, font, New Rectangle(0, 0, 0, 0),
                    allineamento, _defaultColore, _defaultColoreGrafica)
                '
                AggiungiElementoMatriceOggetti(_matGraphicsObj, oggetto)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        Public Sub ADD_TESTO(testo As String, font As Font, allineamento As StringAlignment, colore As Brush)
            'Aggiunge al foglio virtuale una stringa di testo
            'l'allineamento , gli stili e i colori sono quelli correnti
            Try
                Dim oggetto As oggettoGrafico
                oggetto = GetOggettoGraficoFormattato(TipiOggetto.TESTO, True, False, False, New Point(0, 0),
                    _larghezzaFoglio, testo, font, New Rectangle(0, 0, 0, 0),
                    allineamento, colore, _defaultColoreGrafica)
                '
                AggiungiElementoMatriceOggetti(_matGraphicsObj, oggetto)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        Public Sub ADD_TESTO(testo As String, font As Font, allineamento As StringAlignment, colore As Brush, posizioneCursore As Point)
            'Aggiunge al foglio virtuale una stringa di testo
            'Il colore e impostato secondo l'argomento
            Try
                Dim oggetto As oggettoGrafico
                oggetto = GetOggettoGraficoFormattato(TipiOggetto.TESTO, True, True, False, posizioneCursore,
                    _larghezzaFoglio, testo, font, New Rectangle(0, 0, 0, 0),
                    allineamento, colore, _defaultColoreGrafica)
                '
                AggiungiElementoMatriceOggetti(_matGraphicsObj, oggetto)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        Public Sub ADD_TESTO(testo As String, font As Font, allineamento As StringAlignment, colore As Brush, rettangoloTesto As Rectangle)
            'Aggiunge al foglio virtuale una stringa di testo inquadrata nel rettangolo indicato
            'Il colore e impostato secondo l'argomento
            Try
                Dim oggetto As oggettoGrafico
                oggetto = GetOggettoGraficoFormattato(TipiOggetto.TESTO, True, False, False, New Point(0, 0),
                    _larghezzaFoglio, testo, font, rettangoloTesto,
                    allineamento, colore, _defaultColoreGrafica)
                '
                AggiungiElementoMatriceOggetti(_matGraphicsObj, oggetto)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        Public Sub ADD_TESTO(testo As String, font As Font, allineamento As StringAlignment, colore As Brush, posizioneCursore As Point, rettangoloTesto As Rectangle)
            'Aggiunge al foglio virtuale una stringa di testo inquadrata nel rettangolo indicato
            'Il colore e impostato secondo l'argomento
            Try
                Dim oggetto As oggettoGrafico
                oggetto = GetOggettoGraficoFormattato(TipiOggetto.TESTO, True, True, False, posizioneCursore,
                    _larghezzaFoglio, testo, font, rettangoloTesto,
                    allineamento, colore, _defaultColoreGrafica)
                '
                AggiungiElementoMatriceOggetti(_matGraphicsObj, oggetto)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub


        'Stampo Prima il testo e poi metto la stringa di origine
        Public Sub ADD_TESTO_DA(testo As String)
            'Aggiunge al foglio virtuale una stringa di testo
            'l'allineamento , gli stili e i colori sono quelli correnti
            Try
                Dim oggetto As oggettoGrafico
                oggetto = GetOggettoGraficoFormattato(TipiOggetto.TESTO, True, False, True, New Point(0, 0),
                    _larghezzaFoglio, testo, _defaultFont, New Rectangle(0, 0, 0, 0),
                    _defaultAllineamento, _defaultColore, _defaultColoreGrafica)
                '
                AggiungiElementoMatriceOggetti(_matGraphicsObj, oggetto)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        Public Sub ADD_TESTO_DA(testo As String, font As Font)
            'Aggiunge al foglio virtuale una stringa di testo con il font indicato
            'l'allineamento e i colori sono quelli correnti
            Try
                Dim oggetto As oggettoGrafico
                oggetto = GetOggettoGraficoFormattato(TipiOggetto.TESTO, True, False, True, New Point(0, 0),
                    _larghezzaFoglio, testo, font, New Rectangle(0, 0, 0, 0),
                    _defaultAllineamento, _defaultColore, _defaultColoreGrafica)
                '
                AggiungiElementoMatriceOggetti(_matGraphicsObj, oggetto)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        Public Sub ADD_TESTO_DA(testo As String, font As Font, allineamento As StringAlignment, colore As Brush, posizioneCursore As Point, rettangoloTesto As Rectangle)
            'Aggiunge al foglio virtuale una stringa di testo
            'Il colore e impostato secondo l'argomento
            Try
                Dim oggetto As oggettoGrafico
                oggetto = GetOggettoGraficoFormattato(TipiOggetto.TESTO, True, True, True, posizioneCursore,
                     _larghezzaFoglio, testo, font, rettangoloTesto,
                    allineamento, colore, _defaultColoreGrafica)
                '
                AggiungiElementoMatriceOggetti(_matGraphicsObj, oggetto)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        Public Sub ADD_TESTO_DA(testo As String, font As Font, allineamento As StringAlignment)
            'Aggiunge al foglio virtuale una stringa di testo
            'l'allineamento , gli stili e i colori sono quelli correnti
            Try
                Dim oggetto As oggettoGrafico
                oggetto = GetOggettoGraficoFormattato(TipiOggetto.TESTO, True, False, True, New Point(0, 0),
                    _larghezzaFoglio, testo, font, New Rectangle(0, 0, 0, 0),
                    allineamento, _defaultColore, _defaultColoreGrafica)
                '
                AggiungiElementoMatriceOggetti(_matGraphicsObj, oggetto)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub


        ''' <summary>
        ''' The width given applies to this object only and does not change _larghezzaFoglio.
        ''' </summary>
        Public Sub ADD_TESTO_LA(testo As String, larghezzaFoglio As Decimal)
            'Aggiunge al foglio virtuale una stringa di testo specificando la larghezza del foglio
            'l'allineamento , gli stili e i colori sono quelli correnti
            'Un minimo ad un massimo
            Try
                Dim oggetto As oggettoGrafico
                oggetto = GetOggettoGraficoFormattato(TipiOggetto.TESTO, True, False, False, New Point(0, 0),
                    larghezzaFoglio, testo, _defaultFont, New Rectangle(0, 0, 0, 0),
                    _defaultAllineamento, _defaultColore, _defaultColoreGrafica)
                '
                AggiungiElementoMatriceOggetti(_matGraphicsObj, oggetto)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub


        Public Sub ADD_TESTO_LA(testo As String, font As Font, allineamento As StringAlignment, larghezzaFoglio As Decimal)
            'Aggiunge al foglio virtuale una stringa di testo specificando la larghezza del foglio
            'l'allineamento , gli stili e i colori sono quelli correnti
            'Un minimo ad un massimo
            Try
                Dim oggetto As oggettoGrafico
                oggetto = GetOggettoGraficoFormattato(TipiOggetto.TESTO, True, False, False, New Point(0, 0),
                    larghezzaFoglio, testo, font, New Rectangle(0, 0, 0, 0),
                    allineamento, _defaultColore, _defaultColoreGrafica)
                '
                AggiungiElementoMatriceOggetti(_matGraphicsObj, oggetto)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub



        Public Sub ADD_LINEA_SEPARATRICE()
            'Aggiunge al foglio virtuale una linea che lo attraversa nella sua interezza
            'il colore e quello di default per la grafica
            Try
                Dim oggetto As oggettoGrafico
                oggetto = GetOggettoGraficoFormattato(TipiOggetto.LINEA_SEPARATRICE, True, False, False, New Point(0, 0),
                    _larghezzaFoglio, "", _defaultFont, New Rectangle(0, 0, 0, 0),
                    _defaultAllineamento, _defaultColore, _defaultColoreGrafica)
                '
                AggiungiElementoMatriceOggetti(_matGraphicsObj, oggetto)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        Public Sub CLEAR()
            'Cancella le operazioni grafiche definite sul foglio virtuale
            Try
                ' This empties the sheet without printing.
                _matGraphicsObj = Nothing
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        Private Shared Function GetOggettoGraficoFormattato(tipoOggetto As TipiOggetto, attivo As Boolean,
                                                            impostaCursore As Boolean, disattivaAvanzamento As Boolean,
                                                            posizioneCursore As Point, larghezzaFoglio As Decimal,
                                                            stringaTesto As String, fontTesto As Font, rettangoloTesto As Rectangle,
                                                            allineamentoTesto As StringAlignment, pennelloTesto As Brush,
                                                            pennaGrafica As Pen) _
                                                            As oggettoGrafico
            '
            'costruisce e restituisce un elemento della struttura oggettoGrafico
            Dim elemento As New oggettoGrafico
            '
            Try
                elemento.tipoOggetto = tipoOggetto
                elemento.attivo = attivo
                elemento.impostaCursore = impostaCursore
                elemento.disattivaAvanzamento = disattivaAvanzamento
                elemento.posizioneCursore = posizioneCursore
                elemento.larghezzaFoglio = larghezzaFoglio
                elemento.stringaTesto = stringaTesto
                elemento.fontTesto = fontTesto
                elemento.rettangoloTesto = rettangoloTesto
                elemento.allineamentoTesto = allineamentoTesto
                elemento.pennelloTesto = pennelloTesto
                elemento.pennaGrafica = pennaGrafica
                '
                Return elemento
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Each call grows the array by one with ReDim Preserve and fills the last slot, so the
        ''' array order is the order of the calls. A Nothing array starts at index 0.
        ''' </summary>
        Private Shared Sub AggiungiElementoMatriceOggetti(ByRef matriceOggetti() As oggettoGrafico, ByRef elemento As oggettoGrafico)
            'aggiunge alla matrice di oggetti un nuovo elemento
            Dim maxIndice As Integer = 0
            '
            Try
                If Not IsNothing(matriceOggetti) Then maxIndice = UBound(matriceOggetti) + 1
                ReDim Preserve matriceOggetti(maxIndice)
                '
                With matriceOggetti(UBound(matriceOggetti))
                    .tipoOggetto = elemento.tipoOggetto
                    .attivo = elemento.attivo
                    .impostaCursore = elemento.impostaCursore
                    .disattivaAvanzamento = elemento.disattivaAvanzamento
                    .posizioneCursore = elemento.posizioneCursore
                    .larghezzaFoglio = elemento.larghezzaFoglio
                    .stringaTesto = elemento.stringaTesto
                    .fontTesto = elemento.fontTesto
                    .rettangoloTesto = elemento.rettangoloTesto
                    .allineamentoTesto = elemento.allineamentoTesto
                    .pennelloTesto = elemento.pennelloTesto
                    .pennaGrafica = elemento.pennaGrafica
                End With
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        Public Shared Function StampantePresente(nomeStampante As String) As Boolean
            Dim ret As Boolean = False
            'verifica la presenza della stampante nella lista delle stampanti installate
            Dim index As Integer
            Try
                ' The comparison is an exact string match against each installed printer name,
                ' and it stops at the first match.
                Dim listaStampantiInstallate As System.Drawing.Printing.PrinterSettings.StringCollection = PrinterSettings.InstalledPrinters
                '
                For index = 0 To listaStampantiInstallate.Count - 1
                    If listaStampantiInstallate(index).ToString = nomeStampante Then
                        ret = True
                        Exit For
                    End If
                Next index
            Catch ex As Exception
                Throw ex
            End Try
            '
            Return ret
        End Function

        Public Function LarghezzaFoglioStampante() As Decimal
            Dim ret As Decimal = 0.0
            'restituisce la largezza massima del foglio di stampa in pixel
            Try
                If Not IsNothing(_docToPrint) Then
                    ' PaperSize.Width is in hundredths of an inch. The result is 0 when no
                    ' printer name was set.
                    ret = _docToPrint.DefaultPageSettings.PaperSize.Width
                End If
            Catch ex As Exception
                Throw ex
            End Try
            Return ret
        End Function

        Public Sub STAMPA()
            'stamp su una stampante windows l'eventuale contenuto grafico
            Try
                If Not IsNothing(_docToPrint) Then
                    If Not IsNothing(_matGraphicsObj) Then
                        ' A name that is not an installed printer makes Print throw
                        ' InvalidPrinterException, which is rethrown to the caller.
                        _docToPrint.Print()
                    End If
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        Public Sub ANTEPRIMA_STAMPA(pagina As Integer, sender As Object, grafica As Graphics, anteprima As Boolean)
            'disegna il foglio virtuale sulla superficie indicata (stampante o anteprima a video)
            'il cursore scende di un oggetto alla volta, salvo gli oggetti che ne disattivano l'avanzamento
            Dim cursore As New Point(0, 0)
            Try
                If anteprima Then grafica.Clear(_sfondoFoglio)
                If IsNothing(_matGraphicsObj) Then Exit Sub
                '
                For Each oggetto As oggettoGrafico In _matGraphicsObj
                    If Not oggetto.attivo Then Continue For
                    If oggetto.impostaCursore Then cursore = oggetto.posizioneCursore
                    '
                    Dim larghezza As Single = oggetto.larghezzaFoglio
                    If larghezza <= 0 Then larghezza = grafica.VisibleClipBounds.Width
                    Dim altezza As Single = 0
                    '
                    Select Case oggetto.tipoOggetto
                        Case TipiOggetto.TESTO
                            Dim font As Font = IIf(IsNothing(oggetto.fontTesto), _defaultFont, oggetto.fontTesto)
                            Dim pennello As Brush = IIf(IsNothing(oggetto.pennelloTesto), Brushes.Black, oggetto.pennelloTesto)
                            Using formato As New StringFormat
                                formato.Alignment = oggetto.allineamentoTesto
                                Dim area As RectangleF
                                If oggetto.rettangoloTesto.Width > 0 And oggetto.rettangoloTesto.Height > 0 Then
                                    'il rettangolo e relativo alla posizione del cursore
                                    area = New RectangleF(cursore.X + oggetto.rettangoloTesto.X, cursore.Y + oggetto.rettangoloTesto.Y, oggetto.rettangoloTesto.Width, oggetto.rettangoloTesto.Height)
                                Else
                                    'una riga vuota occupa comunque l'altezza del font
                                    Dim misura As SizeF = grafica.MeasureString(IIf(oggetto.stringaTesto = "", " ", oggetto.stringaTesto), font, CInt(Math.Max(1, larghezza - cursore.X)), formato)
                                    area = New RectangleF(cursore.X, cursore.Y, Math.Max(1, larghezza - cursore.X), misura.Height)
                                    ' the area fits the text, so it needs no clip (Mono's printing keeps a wrapped text's clip, hiding the rest of the page)
                                    formato.FormatFlags = StringFormatFlags.NoClip
                                End If
                                grafica.DrawString(oggetto.stringaTesto, font, pennello, area, formato)
                                altezza = area.Bottom - cursore.Y
                            End Using
                        Case TipiOggetto.LINEA_SEPARATRICE
                            Dim penna As Pen = IIf(IsNothing(oggetto.pennaGrafica), Pens.Black, oggetto.pennaGrafica)
                            Dim y As Single = cursore.Y + penna.Width + 2
                            grafica.DrawLine(penna, 0, y, larghezza, y)
                            altezza = penna.Width + 4
                    End Select
                    '
                    If Not oggetto.disattivaAvanzamento Then cursore.Y += CInt(Math.Ceiling(altezza))
                Next
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        Private Sub _docToPrint_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles _docToPrint.PrintPage
            'renderizzazione su stampante di windows
            Try
                ' Rendering of the recorded objects is done by ANTEPRIMA_STAMPA onto the
                ' printer's Graphics for page 1.
                ANTEPRIMA_STAMPA(1, sender, e.Graphics, False)
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

    End Class

End Class
