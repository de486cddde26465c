''' <summary>
''' Declares plain data records as value-type Structures of public fields; the only logic is a
''' parameterised default property in Cliente that scores the customer's tax codes. Because
''' structures are value types, assigning one or passing it ByVal copies it, so changes made to the
''' copy leave the original untouched. Fields that are never assigned keep their type defaults:
''' Nothing for strings and arrays, 0 for numbers and for enums, False for Booleans, and 1 January
''' of year 1 for Date fields. Many amounts and dates are stored as text, so they are formatted
''' before a record is filled and must be parsed before any arithmetic.
''' </summary>
Public NotInheritable Class _Strutture
    ''' <summary>
    ''' Giacenza is text, while Quantita, Euro and Var are Decimal, so only the Decimal fields can
    ''' be summed or compared as numbers without parsing.
    ''' </summary>
    Public Structure ArticleForGridScontrino
        Public Codice As String
        Public Giacenza As String
        Public Descrizione As String
        Public Confezione As String
        Public Quantita As Decimal
        Public Euro As Decimal
        Public Var As Decimal
        Public IsRalretor As Boolean

        ''' <summary>
        ''' IDRiga is a Long and starts at 0 in a new instance, so the structure on its own cannot
        ''' tell an unassigned row id from a real id of 0.
        ''' </summary>
        Public IDRiga As Long
        Public CodiceListino As String
    End Structure

    ''' <summary>
    ''' Prices and stock levels here are Double, unlike the Decimal amounts in
    ''' ArticleForGridScontrino, so adding many of them can collect binary rounding error; for
    ''' example, 0.1 + 0.2 as Double is not exactly 0.3.
    ''' </summary>
    Public Structure Articolo_Edicola
        Public Titolo As String
        Public Sottotitolo As String
        Public Ubicazione As String
        Public Permanenza As String
        Public Barcode As String
        Public BarcodeUscita As String
        Public CodiceInforete As String
        Public ImmagineArticolo As String
        Public IdFormato As Int32
        Public CodiceTestata As String
        Public PrezzoVendita As Double
        Public PrezzoAcquisto As Double
        ''' <summary>
        ''' A DataPubblicazione that is never set stays at 1 January of year 1, so it compares as
        ''' earlier than any real date.
        ''' </summary>
        Public DataPubblicazione As Date
        Public GiacenzaIniziale As Double
        Public GiacenzaAttuale As Double
        Public Annotazione As String
        Public CodiceArticolo As String
    End Structure

    ''' <summary>
    ''' Data is a string here but a Date in AnaDocumento, so copying a value from one structure to
    ''' the other needs formatting or parsing.
    ''' </summary>
    Public Structure DocumentoForRicerca
        Public Numero As String
        Public Tipo As String
        Public Data As String
    End Structure

    Public Structure AnaDocumento
        Public Numero As String
        Public Data As Date
    End Structure

    ''' <summary>
    ''' Three Decimal amounts and an error code with its text. In a new instance codErrore is 0 and
    ''' desErrore is Nothing, so a reader that checks only codErrore sees 0 until something writes
    ''' to it.
    ''' </summary>
    Public Structure ScambioDatiRegistratori
        Public residuo As Decimal
        Public variazioneResidua As Decimal
        Public residuoBuoni As Decimal
        Public codErrore As Integer
        Public desErrore As String

    End Structure

    ''' <summary>
    ''' Every taxable amount and VAT amount is a string, each in its own named field. A total
    ''' therefore means parsing each field, and an empty string makes Decimal.Parse throw a
    ''' FormatException.
    ''' </summary>
    Public Structure RiepilogoTotali
        Public ImpEsente As String
        Public IvaEsente As String
        Public ImpQuattro As String
        Public IvaQuattro As String
        Public ImpDieci As String
        Public IvaDieci As String
        Public ImpVenti As String
        Public IvaVenti As String
    End Structure

    Public Structure CodiceABarre
        Public Codice As String
        Public Denominazione As String
    End Structure

    ''' <summary>
    ''' Mixes Boolean flags, Double prices and quantities, and string codes. The five PrezzoL values
    ''' are separate fields, not an array, so code picks a price level by field name and cannot loop
    ''' over them by index.
    ''' </summary>
    Public Structure Article
        Public Codice As String
        Public Denominazione As String
        Public InPromozione As Boolean
        Public Marca As String
        Public Gruppo As String
        Public Categoria As String
        Public Fornitore As String
        Public Barcode As String
        Public InConfezione As Boolean
        Public Confezione As String
        Public Qta As Double
        Public DescrizioneTouchScreen As String
        Public Image As String
        Public Notes As String
        Public CodeArtFornitore As String
        Public PrezzoVendita As Double
        Public PrezzoAcquisto As Double
        Public Agio As Double 'in lire
        Public UnitiesInVendita As String
        Public UnitiesInAcquisto As String
        Public UnitiesInRiordino As String
        Public Peso As Double 'in kg
        Public VenditaLibera As Boolean
        Public ArticoloComposto As Boolean
        Public GiacenzaImpostabileComposto As Boolean
        ''' <summary>
        ''' If the record is built without this field, it holds 1 January of year 1, which is
        ''' earlier than any real update.
        ''' </summary>
        Public DataUltimoAggiornamento As Date
        Public VisualizzazaSuStatistica As Boolean
        Public PrezzoL1 As Double
        Public PrezzoL2 As Double
        Public PrezzoL3 As Double
        Public PrezzoL4 As Double
        Public PrezzoL5 As Double
        ''' <summary>
        ''' A Byte holds 0 to 255. Converting a larger or negative number into this field throws an
        ''' OverflowException instead of wrapping around.
        ''' </summary>
        Public Tipoagio As Byte ' enum typeagio di iplm office est
    End Structure


    ''' <summary>
    ''' The address and contact fields match Cliente's, but Sconto, Maggiorazione and the two Aliq
    ''' fields are strings here, so each must be parsed before it can be used in a calculation.
    ''' </summary>
    Public Structure EmittenteBuoniPasto
        Public codice As String
        Public cognome As String
        Public nome As String
        Public via As String
        Public nomecomune As String
        Public telefono As String
        Public TipologiaPagamento As String

        Public fax As String
        Public cellulare As String
        Public mail As String
        Public codfisc As String
        Public piva As String
        Public denominazione As String
        Public nomebreve As String
        Public IBAN As String
        Public IBANDESC As String
        Public web As String
        Public Sconto As String
        Public Maggiorazione As String
        Public AliqSconto As String
        Public AliqMaggiorazione As String
        Public inordine As String
        Public CodiceComune As String

        Public cap As String
        Public prov As String

    End Structure

    ''' <summary>
    ''' Unlike Cliente, this record stores a mailPEC address instead of mail, and it adds two
    ''' optional groups of data, REA_ and RPF_, each headed by its own Boolean flag.
    ''' </summary>
    Public Structure Esercente
        Public codice As String
        Public cognome As String
        Public nome As String
        Public via As String
        Public nomecomune As String
        Public telefono As String
        Public TipologiaPagamento As String

        Public fax As String
        Public cellulare As String
        Public mailPEC As String

        Public codfisc As String
        Public piva As String
        Public denominazione As String
        Public IBAN As String
        Public IBANDESC As String
        Public web As String
        Public cap As String
        Public prov As String
        Public note As String
        Public codiceComune As String

        Public PersonaFisica As Boolean
        Public Nazione As String
        ''' <summary>
        ''' regimeFiscale, REA_SocioUnico and REA_StatoLiquidazione are enums defined in AdE, so in
        ''' a new instance each holds that enum's zero value, not an empty value.
        ''' </summary>
        Public regimeFiscale As AdE.RegimeFiscaleType

        Public CodEORI As String
        Public Titolo As String

        ''' <summary>
        ''' The structure does not link REA_enabled to the REA_ fields after it. Those fields can
        ''' hold data while the flag is False, so a reader has to check the flag before using them.
        ''' </summary>
        Public REA_enabled As Boolean
        Public REA_NumeroREA As String
        Public REA_Ufficio As String
        Public REA_CapitaleSociale As String
        Public REA_SocioUnico As AdE.SocioUnicoType
        Public REA_StatoLiquidazione As AdE.StatoLiquidazioneType

        ''' <summary>
        ''' RPF_enabled relates to the RPF_ fields in the same way: nothing here clears or checks
        ''' them, and RPF_PersonaFisica is a separate flag from the record's own PersonaFisica.
        ''' </summary>
        Public RPF_enabled As Boolean

        Public RPF_PersonaFisica As Boolean

        Public RPF_IdPaese As String

        Public RPF_IdCodice As String

        Public RPF_CodiceFiscale As String

        Public RPF_Denominazione As String

        Public RPF_Nome As String

        Public RPF_Cognome As String

        Public RPF_Titolo As String

        Public RPF_CodEORI As String

    End Structure

    ''' <summary>
    ''' Besides its fields, this record has the only code member in this file: a default property
    ''' that checks piva and codfisc and returns a score.
    ''' </summary>
    Public Structure Cliente
        Public codice As String
        Public cognome As String
        Public nome As String
        Public via As String
        Public nomecomune As String
        Public telefono As String
        Public TipologiaPagamento As String

        Public fax As String
        Public cellulare As String
        Public mail As String
        Public codfisc As String
        Public piva As String
        Public denominazione As String
        Public nomebreve As String
        Public IBAN As String
        Public IBANDESC As String
        Public web As String
        Public tipologiacliente As String
        Public Sconto As String
        Public Maggiorazione As String
        Public AliqSconto As String
        Public AliqMaggiorazione As String
        Public inordine As String
        Public nonInAutomatico As String

        Public cap As String
        Public prov As String
        Public note As String
        ''' <summary>
        ''' If dataDiNascita is never set it holds 1 January of year 1, so any age worked out from
        ''' it without a check comes out at about two thousand years.
        ''' </summary>
        Public dataDiNascita As Date
        Public sessoM As Boolean
        Public professione As String
        Public ANNOTAZIONI_DOCUMENTISTICA As String
        Public codiceComune As String
        Public consentiVariazioneSuEsenti As Boolean

        ''' <summary>
        ''' The ADE_ fields are plain data. The two payment fields are AdE enums and start at their
        ''' zero value; the rest are strings that start as Nothing.
        ''' </summary>
        Public ADE_PersonaFisica As Boolean
        Public ADE_SoggettoNonObbligatoFE As Boolean
        Public ADE_PaeseAssegnante As String
        Public ADE_NumeroCivico As String
        Public ADE_Nazione As String
        Public ADE_CodiceDestinatario As String
        Public ADE_CodeCondizionePagamento As AdE.CondizioniPagamentoType
        Public ADE_CodeModalitaPagamento As AdE.ModalitaPagamentoType


        ''' <summary>
        ''' ADE_SpecificaStabileOrganizzazione heads the ADE_STAORG_ address fields, but nothing in
        ''' the structure ties them together, so the fields can be filled while the flag is False.
        ''' </summary>
        Public ADE_SpecificaStabileOrganizzazione As Boolean

        Public ADE_STAORG_Via As String
        Public ADE_STAORG_NumeroCivico As String
        Public ADE_STAORG_NomeComune As String
        Public ADE_STAORG_CAP As String
        Public ADE_STAORG_Provincia As String
        Public ADE_STAORG_Nazione As String

        ''' <summary>
        ''' ADE_SpecificaRappresentanteFiscale heads the ADE_RAPFIS_ fields in the same loose way,
        ''' with no check between the flag and the fields.
        ''' </summary>
        Public ADE_SpecificaRappresentanteFiscale As Boolean

        Public ADE_RAPFIS_Denominazione As String
        Public ADE_RAPFIS_Cognome As String
        Public ADE_RAPFIS_Nome As String
        Public ADE_RAPFIS_IdCodice As String
        Public ADE_RAPFIS_Nazione As String

        Public ADE_ASSOCIAZIONE As Boolean

        ''' <summary>
        ''' Default property with a country-code parameter, so it is read by indexing a Cliente
        ''' value, as in c("IT"). It adds 2 for an accepted piva and 1 for a valid codfisc. The
        ''' result is 0 when neither counts, 1 for codfisc only, 2 for piva only and 3 for both.
        ''' Example: country "DE", piva "X" and an empty codfisc give 2, because piva is not
        ''' validated for foreign countries.
        ''' </summary>
        Default Public ReadOnly Property CTRLpersonaErr0Fisica1Giuridica2Entrambe3(codiceNazione As String) As Byte
            Get
                ' The score is built by adding to this Byte. The largest total is 2 + 1 = 3, so it
                ' cannot overflow.
                Dim res As Byte = 0
                ' Only the piva part is inside Try. If it throws, for example because
                ' codiceNazione is Nothing and Trim fails, the catch discards the error, piva adds
                ' nothing, and the codfisc check still runs.
                Try


                    ' In Visual Basic, comparing strings with <> treats Nothing as equal to "", so
                    ' a piva that is Nothing skips this block just as an empty one does.
                    If piva <> "" Then
                        ' Only for the country code "IT", after surrounding spaces are trimmed, is
                        ' piva passed to the validity check.
                        If codiceNazione.Trim = "IT" Then
                            ' For an Italian piva, the 2 is added only if
                            ' GestioneStringhe.ControlloPIVAValida accepts it; a piva it rejects
                            ' adds nothing.
                            If GestioneStringhe.ControlloPIVAValida(piva) Then
                                res += 2
                            End If
                        Else
                            ' For any code other than "IT", a non-empty piva adds 2 without any
                            ' validation.
                            res += 2
                        End If



                    End If

                Catch ex As Exception

                End Try
                ' This check is outside the Try, so an exception raised during the codfisc
                ' validation reaches the caller instead of being swallowed.
                If codfisc <> "" Then
                    ' 1 is added only when GestioneStringhe.ControlloCFISValido accepts codfisc,
                    ' so a non-empty but invalid code leaves the score as it was.
                    If GestioneStringhe.ControlloCFISValido(codfisc) Then
                        res += 1
                    End If
                End If
                ' The result encodes both outcomes in one number: bit value 2 for piva and 1 for
                ' codfisc.
                Return res

            End Get
        End Property

    End Structure


    Public Structure Gruppo
        Public Codice As String
        Public Denominazione As String
        Public Settore As String
    End Structure

    Public Structure Marca
        Public Codice As String
        Public Denominazione As String
    End Structure

    ''' <summary>
    ''' Agio and Aliquota are strings, while Tipoagio is a Byte, so the first two must be parsed
    ''' before any calculation and the last must be converted before it can be compared with an
    ''' enum.
    ''' </summary>
    Public Structure Categoria
        Public Codice As String
        Public Denominazione As String
        Public Agio As String
        Public Aliquota As String
        Public repartocassa As String
        Public Tipoagio As Byte
    End Structure

    Public Structure Settore
        Public Codice As String
        Public Denominazione As String
    End Structure

    Public Structure Comune
        Public Codice As String
        Public Descrizione As String
        Public CAP As String
        Public Provincia As String
        Public Prefisso As String
    End Structure

    ''' <summary>
    ''' Has exactly the same fields as Comune, but is a separate type, so a Comune value cannot be
    ''' assigned to a Scarichi variable; each field has to be copied.
    ''' </summary>
    Public Structure Scarichi
        Public Codice As String
        Public Descrizione As String
        Public CAP As String
        Public Provincia As String
        Public Prefisso As String
    End Structure

    Public Structure DatiDDT
        Public ragSocMittente As String
        Public indirizzoMittente As String
        Public cittaMittente As String
        Public CAPMittente As String
        Public provinciaMittente As String
        Public docTrasportoHeader As String

        Public intestazioneAzienda As String
        Public indirizzoAzienda As String
        Public comuneAzienda As String
        Public codiceAzienda As String
        Public partitaIvaAzienda As String

        Public intestazioneAziendaDest As String
        Public indirizzoAziendaDest As String
        Public comuneAziendaDest As String

        Public destinatario As String
        Public numOrdine As String
        Public dataOrdine As String
        ''' <summary>
        ''' Two fields declared on one line, separated by a colon. All the DDT totals in this
        ''' structure are strings.
        ''' </summary>
        Public qtaEvasaInUdmRiord As String : Public totLordo As String
        Public totSconto As String
        Public totNetto As String
        Public codOrdine As String
        ''' <summary>
        ''' data is the only field here that is not a string, while numOrdine and dataOrdine are
        ''' stored as text.
        ''' </summary>
        Public data As DateTime
        Public codiceDDT As String
    End Structure

    ''' <summary>
    ''' Addresses are split into four numbered lines each, R1 to R4, so a fifth address line has no
    ''' field to go in.
    ''' </summary>
    Public Structure DatiReportDDT_EMESSI
        Public AziendaR1 As String
        Public AziendaR2 As String
        Public AziendaR3 As String
        Public AziendaR4 As String
        Public DestinatarioR1 As String
        Public DestinatarioR2 As String
        Public DestinatarioR3 As String
        Public DestinatarioR4 As String
        Public IntestatarioR1 As String
        Public IntestatarioR2 As String
        Public IntestatarioR3 As String
        Public IntestatarioR4 As String
        Public CodiceCliente As String
        Public PartitaIva As String
        Public CodiceFiscale As String
        Public Agente As String
        Public TipoDocumento As String
        Public NumeroDocumento As String
        Public DataDocumento As String
        Public DescrizionePagamento As String
        Public BancaAppoggio As String
        Public Deposito As String
        Public TotaleMerce As String
        Public TotaleNettoMerce As String
        Public Trasporto As String
        Public Imballo As String
        Public SpeseBancarie As String
        Public NumeroSpedizione As String
        ''' <summary>
        ''' The VAT summary has five numbered slots for each of its four columns: Descrizione,
        ''' Imponibile, Aliquota and Importo. A sixth rate has no place in this structure.
        ''' </summary>
        Public DescrizioneIvaR1 As String
        Public DescrizioneIvaR2 As String
        Public DescrizioneIvaR3 As String
        Public DescrizioneIvaR4 As String
        Public DescrizioneIvaR5 As String
        Public ImponibileIvaR1 As String
        Public ImponibileIvaR2 As String
        Public ImponibileIvaR3 As String
        Public ImponibileIvaR4 As String
        Public ImponibileIvaR5 As String
        Public AliquotaIvaR1 As String
        Public AliquotaIvaR2 As String
        Public AliquotaIvaR3 As String
        Public AliquotaIvaR4 As String
        Public AliquotaIvaR5 As String
        Public ImportoIvaR1 As String
        Public ImportoIvaR2 As String
        Public ImportoIvaR3 As String
        Public ImportoIvaR4 As String
        Public ImportoIvaR5 As String
        Public TotaleImponibile As String
        Public TotaleIva As String
        Public SpeseArticolo15 As String
        Public SpeseBolli As String
        Public TotaleDocumento As String
        Public AbbuonoAnticipo As String
        Public TotaleDaPagare As String
        Public ScadenzeEffetti As String
        Public Vettori As String
        Public DataRitiroMerce As String
        Public OraRitiro As String
        Public Porto As String
        Public AspettoEsterioreDeiBeni As String
        Public DataInizioTrasporto As String
        Public OraInizio As String
        Public TrasportoACura As String
        Public CausaleDelTrasporto As String
        Public NumeroColli As String
        Public Peso As String
        Public ScontoSuTotale As String
        Public ScontoSuCliente As String
        Public Destinazione As String
        Public Note As String
        ''' <summary>
        ''' contoAttivo is an Integer and defaults to 0. Every other field in this report structure
        ''' is a string.
        ''' </summary>
        Public contoAttivo As Integer
        Public codicePostazione As String
        Public codiceOperatore As String
    End Structure

    ''' <summary>
    ''' visibleOnSell is a string, not a Boolean, so any test of it is a string comparison.
    ''' </summary>
    Public Structure TipologiePagamenti
        Public codice As String
        Public denominazione As String
        Public image As String
        Public visibleOnSell As String
    End Structure

    Public Structure Postazione
        Public codice As String
        Public denominazione As String
        Public password As String
        Public idharddisk As String
    End Structure

    ''' <summary>
    ''' orainizio and orafine are full DateTime values, so comparing them compares the date part as
    ''' well as the time of day.
    ''' </summary>
    Public Structure Turno
        Public codice As String
        Public denominazione As String
        Public orainizio As DateTime
        Public orafine As DateTime
        Public predefinito As Boolean
        Public codlistino As String

    End Structure

    ''' <summary>
    ''' Holds address and contact fields like Cliente, but spelled with different names and casing,
    ''' such as PIVA and CodiceFiscale instead of piva and codfisc. Copying between the two must map
    ''' the fields by hand.
    ''' </summary>
    Public Structure Fornitore
        Public Codice As String
        Public Denominazione As String
        Public Via As String
        Public Comune As String
        Public TipologiaPagamento As String
        Public Telefono As String
        Public Fax As String
        Public Cellulare As String
        Public Mail As String
        Public CodiceFiscale As String
        Public PIVA As String
        Public NomeBreve As String
        Public cognome As String
        Public nome As String
        Public IBAN As String
        Public IBANDESC As String
        Public web As String
        Public CodiceComune As String

        Public cap As String
        Public prov As String
    End Structure

    Public Structure ADE_EDocumentoDatiGenerali
        'Campi di tipo 00003
        Public TipoDocumento As String
        Public Divisa As String
        ''' <summary>
        ''' The date is stored twice: as Date in Data and as text in DataStr. Nothing keeps them in
        ''' step, so code that sets one must also set the other.
        ''' </summary>
        Public Data As Date
        Public DataStr As String
        Public Numero As String
        ''' <summary>
        ''' Numero and NumeroSenzaSezionale are two separate string fields for the document number,
        ''' and nothing here derives one from the other.
        ''' </summary>
        Public NumeroSenzaSezionale As String
        ''' <summary>
        ''' ImportoTotaleDocumento, ImportoPagamento, Variazione and Arrotondamento are strings, so
        ''' they are formatted before being stored and need parsing before any arithmetic.
        ''' </summary>
        Public ImportoTotaleDocumento As String
        Public ImportoPagamento As String
        Public Causale As String
        Public Variazione As String
        Public Arrotondamento As String
    End Structure

    Public Structure ADE_EDocumentoDatiPagamento
        ' Campi di tipo 00003
        Public CondizioniPagamento As AdE.CondizioniPagamentoType
        Public ModalitaPagamento As AdE.ModalitaPagamentoType
        Public ImportoPagamento As String
        Public IbanCedente As String
        ''' <summary>
        ''' DataScadenza is text, unlike the Date in the general document data, and nothing here
        ''' checks its format.
        ''' </summary>
        Public DataScadenza As String
    End Structure

    Public Structure DatiReportDocumentoGenerico
        Public AziendaR1 As String
        Public AziendaR2 As String
        Public AziendaR3 As String
        Public AziendaR4 As String
        Public DestinatarioR1 As String
        Public DestinatarioR2 As String
        Public DestinatarioR3 As String
        Public DestinatarioR4 As String
        Public IntestatarioR1 As String
        Public IntestatarioR2 As String
        Public IntestatarioR3 As String
        Public IntestatarioR4 As String
        Public CodiceCliente As String
        Public PartitaIva As String
        Public CodiceFiscale As String
        Public Agente As String
        Public TipoDocumento As String
        Public NumeroDocumento As String
        Public DataDocumento As String
        Public DescrizionePagamento As String
        Public BancaAppoggio As String
        Public Deposito As String
        Public TotaleMerce As String
        Public TotaleNettoMerce As String
        Public Trasporto As String
        Public Imballo As String
        Public SpeseBancarie As String
        Public NumeroSpedizione As String
        Public DescrizioneIvaR1 As String
        Public DescrizioneIvaR2 As String
        Public DescrizioneIvaR3 As String
        Public DescrizioneIvaR4 As String
        Public DescrizioneIvaR5 As String
        Public ImponibileIvaR1 As String
        Public ImponibileIvaR2 As String
        Public ImponibileIvaR3 As String
        Public ImponibileIvaR4 As String
        Public ImponibileIvaR5 As String
        Public AliquotaIvaR1 As String
        Public AliquotaIvaR2 As String
        Public AliquotaIvaR3 As String
        Public AliquotaIvaR4 As String
        Public AliquotaIvaR5 As String
        Public ImportoIvaR1 As String
        Public ImportoIvaR2 As String
        Public ImportoIvaR3 As String
        Public ImportoIvaR4 As String
        Public ImportoIvaR5 As String
        Public TotaleImponibile As String
        Public TotaleIva As String
        Public SpeseArticolo15 As String
        Public SpeseBolli As String
        Public TotaleDocumento As String
        Public AbbuonoAnticipo As String
        Public TotaleDaPagare As String
        Public ScadenzeEffetti As String
        Public Vettori As String
        Public DataRitiroMerce As String
        Public OraRitiro As String
        Public Porto As String
        Public AspettoEsterioreDeiBeni As String
        Public DataInizioTrasporto As String
        Public OraInizio As String
        Public TrasportoACura As String
        Public CausaleDelTrasporto As String
        Public NumeroColli As String
        Public Peso As String
        Public ScontoSuTotale As String
        Public ScontoSuCliente As String
        Public CodiceOrdine As String
        Public CodiceAzienda As String
        ''' <summary>
        ''' The only field with an enum type in this structure. Its type is nested in _Enumerazioni,
        ''' so an unset value holds that enum's zero member.
        ''' </summary>
        Public TipoOrdine As _Enumerazioni.TypeOrdine
    End Structure

    ''' <summary>
    ''' Same field list as DatiReportFATTURADIFFERITASEMPLIFICATA, but a distinct type, so a value
    ''' of one cannot be assigned to the other.
    ''' </summary>
    Public Structure DatiReportFATTURADIFFERITADETTAGLIATA
        Public AziendaR1 As String
        Public AziendaR2 As String
        Public AziendaR3 As String
        Public AziendaR4 As String
        Public DestinatarioR1 As String
        Public DestinatarioR2 As String
        Public DestinatarioR3 As String
        Public DestinatarioR4 As String
        Public IntestatarioR1 As String
        Public IntestatarioR2 As String
        Public IntestatarioR3 As String
        Public IntestatarioR4 As String
        Public CodiceCliente As String
        Public PartitaIva As String
        Public CodiceFiscale As String
        Public Agente As String
        Public TipoDocumento As String
        Public NumeroDocumento As String
        Public DataDocumento As String
        Public DescrizionePagamento As String
        Public BancaAppoggio As String
        Public Deposito As String
        Public TotaleMerce As String
        Public TotaleNettoMerce As String
        Public Trasporto As String
        Public Imballo As String
        Public SpeseBancarie As String
        Public NumeroSpedizione As String
        Public DescrizioneIvaR1 As String
        Public DescrizioneIvaR2 As String
        Public DescrizioneIvaR3 As String
        Public DescrizioneIvaR4 As String
        Public DescrizioneIvaR5 As String
        Public ImponibileIvaR1 As String
        Public ImponibileIvaR2 As String
        Public ImponibileIvaR3 As String
        Public ImponibileIvaR4 As String
        Public ImponibileIvaR5 As String
        Public AliquotaIvaR1 As String
        Public AliquotaIvaR2 As String
        Public AliquotaIvaR3 As String
        Public AliquotaIvaR4 As String
        Public AliquotaIvaR5 As String
        Public ImportoIvaR1 As String
        Public ImportoIvaR2 As String
        Public ImportoIvaR3 As String
        Public ImportoIvaR4 As String
        Public ImportoIvaR5 As String
        Public TotaleImponibile As String
        Public TotaleIva As String
        Public SpeseArticolo15 As String
        Public SpeseBolli As String
        Public TotaleDocumento As String
        Public AbbuonoAnticipo As String
        Public TotaleDaPagare As String
        Public ScadenzeEffetti As String
        Public Vettori As String
        Public DataRitiroMerce As String
        Public OraRitiro As String
        Public Porto As String
        Public AspettoEsterioreDeiBeni As String
        Public DataInizioTrasporto As String
        Public OraInizio As String
        Public TrasportoACura As String
        Public CausaleDelTrasporto As String
        Public NumeroColli As String
        Public Peso As String
        Public ScontoSuTotale As String
        Public ScontoSuCliente As String
        Public codiceAzienda As String
        ''' <summary>
        ''' The two search dates are Date values with no check that the start comes before the end.
        ''' When unset, both are 1 January of year 1.
        ''' </summary>
        Public dataInizioRicerca As Date
        Public dataFineRicerca As Date
    End Structure

    ''' <summary>
    ''' Same fields, in the same order, as DatiReportFATTURADIFFERITADETTAGLIATA, so a value can be
    ''' copied between the two only field by field.
    ''' </summary>
    Public Structure DatiReportFATTURADIFFERITASEMPLIFICATA
        Public AziendaR1 As String
        Public AziendaR2 As String
        Public AziendaR3 As String
        Public AziendaR4 As String
        Public DestinatarioR1 As String
        Public DestinatarioR2 As String
        Public DestinatarioR3 As String
        Public DestinatarioR4 As String
        Public IntestatarioR1 As String
        Public IntestatarioR2 As String
        Public IntestatarioR3 As String
        Public IntestatarioR4 As String
        Public CodiceCliente As String
        Public PartitaIva As String
        Public CodiceFiscale As String
        Public Agente As String
        Public TipoDocumento As String
        Public NumeroDocumento As String
        Public DataDocumento As String
        Public DescrizionePagamento As String
        Public BancaAppoggio As String
        Public Deposito As String
        Public TotaleMerce As String
        Public TotaleNettoMerce As String
        Public Trasporto As String
        Public Imballo As String
        Public SpeseBancarie As String
        Public NumeroSpedizione As String
        Public DescrizioneIvaR1 As String
        Public DescrizioneIvaR2 As String
        Public DescrizioneIvaR3 As String
        Public DescrizioneIvaR4 As String
        Public DescrizioneIvaR5 As String
        Public ImponibileIvaR1 As String
        Public ImponibileIvaR2 As String
        Public ImponibileIvaR3 As String
        Public ImponibileIvaR4 As String
        Public ImponibileIvaR5 As String
        Public AliquotaIvaR1 As String
        Public AliquotaIvaR2 As String
        Public AliquotaIvaR3 As String
        Public AliquotaIvaR4 As String
        Public AliquotaIvaR5 As String
        Public ImportoIvaR1 As String
        Public ImportoIvaR2 As String
        Public ImportoIvaR3 As String
        Public ImportoIvaR4 As String
        Public ImportoIvaR5 As String
        Public TotaleImponibile As String
        Public TotaleIva As String
        Public SpeseArticolo15 As String
        Public SpeseBolli As String
        Public TotaleDocumento As String
        Public AbbuonoAnticipo As String
        Public TotaleDaPagare As String
        Public ScadenzeEffetti As String
        Public Vettori As String
        Public DataRitiroMerce As String
        Public OraRitiro As String
        Public Porto As String
        Public AspettoEsterioreDeiBeni As String
        Public DataInizioTrasporto As String
        Public OraInizio As String
        Public TrasportoACura As String
        Public CausaleDelTrasporto As String
        Public NumeroColli As String
        Public Peso As String
        Public ScontoSuTotale As String
        Public ScontoSuCliente As String
        Public codiceAzienda As String
        Public dataInizioRicerca As Date
        Public dataFineRicerca As Date
    End Structure

    ''' <summary>
    ''' Apart from contoAttivo, an Integer, every field is a string, including the date of the card.
    ''' </summary>
    Public Structure DatiReportCARTE_VALORI_EMESSE
        Public numeroCartaValori As String
        Public dataCartaValori As String
        Public acquirente As String
        Public domicilioFiscale As String
        Public codiceFiscaleOIva As String
        Public contoAttivo As Integer

        Public codicePostazione As String
        Public codiceOperatore As String
        Public proprietarioCognome As String
        Public proprietarioNome As String
        Public proprietarioComune As String
        Public proprietarioNriv As String
    End Structure

    Public Structure DatiReportBuoniPasto
        Public SocietaEmittenteR1 As String
        Public SocietaEmittenteR2 As String
        Public SocietaEmittenteR3 As String
        Public SocietaEmittenteR4 As String
        Public CodiceAffiliato As String
        Public NumeroFattura As String
        Public DataFattura As String
        Public CodiceFiscaleSE As String
        Public PartitaIVASE As String
        Public DestinatarioR1 As String
        Public DestinatarioR2 As String
        Public DestinatarioR3 As String
        Public DestinatarioR4 As String
        Public ImportoScontato As String
        Public Scorporo As String
        Public Imponibile As String
        Public Iva10 As String
        Public Totale As String
        ''' <summary>
        ''' The search range is held as Date values, while DataFattura and all the amounts above are
        ''' text.
        ''' </summary>
        Public dataInizioRicerca As Date
        Public dataFineRicerca As Date
        Public codiceEmittente As String
        Public Variazione As String 'Es: "Iva a recupero(10)"
        Public TipoVariazione As String ' Es: "Iva a recupero(10) totale in lire Lire 10.000; totale in euro Euro 0,25"
        Public TipoVariazioneAggiuntiva As String ' indica variazione aggiuntiva attiva (es: compartecipazione 90/10) disponibile per alcune implementazioni
        Public scontoAggiuntivo As String ' calcolo dello sconto aggiuntivo tramite T_Sconto
    End Structure

    ''' <summary>
    ''' Extends the common report layout with note_sensibili, azienda_corrente, a fattura2 flag,
    ''' iban and Aliquote, all strings apart from the Integer contoAttivo and the Boolean fattura2.
    ''' </summary>
    Public Structure DatiReportFATTURE_EMESSE
        Public AziendaR1 As String
        Public AziendaR2 As String
        Public AziendaR3 As String
        Public AziendaR4 As String
        Public DestinatarioR1 As String
        Public DestinatarioR2 As String
        Public DestinatarioR3 As String
        Public DestinatarioR4 As String
        Public IntestatarioR1 As String
        Public IntestatarioR2 As String
        Public IntestatarioR3 As String
        Public IntestatarioR4 As String
        Public CodiceCliente As String
        Public PartitaIva As String
        Public CodiceFiscale As String
        Public Agente As String
        Public TipoDocumento As String
        Public NumeroDocumento As String
        Public DataDocumento As String
        Public DescrizionePagamento As String
        Public BancaAppoggio As String
        Public Deposito As String
        Public TotaleMerce As String
        Public TotaleNettoMerce As String
        Public Trasporto As String
        Public Imballo As String
        Public SpeseBancarie As String
        Public NumeroSpedizione As String
        Public DescrizioneIvaR1 As String
        Public DescrizioneIvaR2 As String
        Public DescrizioneIvaR3 As String
        Public DescrizioneIvaR4 As String
        Public DescrizioneIvaR5 As String
        Public ImponibileIvaR1 As String
        Public ImponibileIvaR2 As String
        Public ImponibileIvaR3 As String
        Public ImponibileIvaR4 As String
        Public ImponibileIvaR5 As String
        Public AliquotaIvaR1 As String
        Public AliquotaIvaR2 As String
        Public AliquotaIvaR3 As String
        Public AliquotaIvaR4 As String
        Public AliquotaIvaR5 As String
        Public ImportoIvaR1 As String
        Public ImportoIvaR2 As String
        Public ImportoIvaR3 As String
        Public ImportoIvaR4 As String
        Public ImportoIvaR5 As String
        Public TotaleImponibile As String
        Public TotaleIva As String
        Public SpeseArticolo15 As String
        Public SpeseBolli As String
        Public TotaleDocumento As String
        Public AbbuonoAnticipo As String
        Public TotaleDaPagare As String
        Public ScadenzeEffetti As String
        Public Vettori As String
        Public DataRitiroMerce As String
        Public OraRitiro As String
        Public Porto As String
        Public AspettoEsterioreDeiBeni As String
        Public DataInizioTrasporto As String
        Public OraInizio As String
        Public TrasportoACura As String
        Public CausaleDelTrasporto As String
        Public NumeroColli As String
        Public Peso As String
        Public ScontoSuTotale As String
        Public ScontoSuCliente As String
        Public Destinazione As String
        Public Note As String
        Public note_sensibili As String
        Public azienda_corrente As String
        Public contoAttivo As Integer
        Public codicePostazione As String
        Public codiceOperatore As String
        ''' <summary>
        ''' fattura2 is False in a new instance, so any record that never sets it reads as False.
        ''' </summary>
        Public fattura2 As Boolean
        Public iban As String
        ''' <summary>
        ''' Aliquote is one string, separate from the five AliquotaIva slots above, and nothing here
        ''' keeps it consistent with them.
        ''' </summary>
        Public Aliquote As String
    End Structure

    Public Structure DatiReportRICEVUTEFISCALI
        Public AziendaR1 As String
        Public AziendaR2 As String
        Public AziendaR3 As String
        Public AziendaR4 As String
        Public DestinatarioR1 As String
        Public DestinatarioR2 As String
        Public DestinatarioR3 As String
        Public DestinatarioR4 As String
        Public IntestatarioR1 As String
        Public IntestatarioR2 As String
        Public IntestatarioR3 As String
        Public IntestatarioR4 As String
        Public CodiceCliente As String
        Public PartitaIva As String
        Public CodiceFiscale As String
        Public Agente As String
        Public TipoDocumento As String
        Public NumeroDocumento As String
        Public DataDocumento As String
        Public DescrizionePagamento As String
        Public BancaAppoggio As String
        Public Deposito As String
        Public TotaleMerce As String
        Public TotaleNettoMerce As String
        Public Trasporto As String
        Public Imballo As String
        Public SpeseBancarie As String
        Public NumeroSpedizione As String
        Public DescrizioneIvaR1 As String
        Public DescrizioneIvaR2 As String
        Public DescrizioneIvaR3 As String
        Public DescrizioneIvaR4 As String
        Public DescrizioneIvaR5 As String
        Public ImponibileIvaR1 As String
        Public ImponibileIvaR2 As String
        Public ImponibileIvaR3 As String
        Public ImponibileIvaR4 As String
        Public ImponibileIvaR5 As String
        Public AliquotaIvaR1 As String
        Public AliquotaIvaR2 As String
        Public AliquotaIvaR3 As String
        Public AliquotaIvaR4 As String
        Public AliquotaIvaR5 As String
        Public ImportoIvaR1 As String
        Public ImportoIvaR2 As String
        Public ImportoIvaR3 As String
        Public ImportoIvaR4 As String
        Public ImportoIvaR5 As String
        Public TotaleImponibile As String
        Public TotaleIva As String
        Public SpeseArticolo15 As String
        Public SpeseBolli As String
        Public TotaleDocumento As String
        Public AbbuonoAnticipo As String
        Public TotaleDaPagare As String
        Public ScadenzeEffetti As String
        Public Vettori As String
        Public DataRitiroMerce As String
        Public OraRitiro As String
        Public Porto As String
        Public AspettoEsterioreDeiBeni As String
        Public DataInizioTrasporto As String
        Public OraInizio As String
        Public TrasportoACura As String
        Public CausaleDelTrasporto As String
        Public NumeroColli As String
        Public Peso As String
        Public ScontoSuTotale As String
        Public ScontoSuCliente As String
        Public Destinazione As String
        Public Note As String
        Public contoAttivo As Integer
        Public codicePostazione As String
        Public codiceOperatore As String
        ''' <summary>
        ''' ricevuta2 is the only field that sets this structure apart from the last members of the
        ''' fattura layout, and it defaults to False.
        ''' </summary>
        Public ricevuta2 As Boolean
    End Structure

    ''' <summary>
    ''' Every field except urgente is a string, including the numbered ones, so digits are stored as
    ''' text and any leading zeros in them are kept.
    ''' </summary>
    Public Structure DatiReportU88DataFax
        Public DepFisc As String
        Public NumRiv As String
        Public Comune As String
        Public Titolare As String
        Public RichNum01 As String
        Public RichNum02 As String
        Public RichNum03 As String
        Public RichNum04 As String
        Public Tipo As String
        Public G01 As String
        Public G02 As String
        Public M01 As String
        Public M02 As String
        Public A01 As String
        Public A02 As String
        Public T01 As String
        Public T02 As String
        Public T03 As String
        Public T04 As String
        Public T05 As String
        Public T06 As String
        Public T07 As String
        Public cognome As String
        Public nome As String
        Public tel As String
        Public codice_cliente As String
        Public codiceOrdine As String
        Public codiceAzienda As String
        ''' <summary>
        ''' urgente defaults to False when the record is built without it.
        ''' </summary>
        Public urgente As Boolean

    End Structure

    Public Structure DatiReportU88_PATENTINO
        Public numeroU88 As String
        Public dataU88 As String
        Public totaleQuantita As String
        Public totaleImportoLordo As String
        Public aggi As String
        Public importoNetto As String
        Public daziDoganali As String
        Public importoComplessivo As String
        Public cliente As String
        Public cognome As String
        Public comune As String
        Public via As String
        Public nrivendita As String
        Public comuneRivendita As String
        Public viarivendita As String
        Public contoAttivo As Integer
        Public codicePostazione As String
        Public codiceOperatore As String
    End Structure

    ''' <summary>
    ''' Has the same first eight fields as DatiReportU88_PATENTINO but is its own type, so values
    ''' pass between the two only by copying those fields one at a time.
    ''' </summary>
    Public Structure DatiReportU88_PATENTINOORDINIINTERNI
        Public numeroU88 As String
        Public dataU88 As String
        Public totaleQuantita As String
        Public totaleImportoLordo As String
        Public aggi As String
        Public importoNetto As String
        Public daziDoganali As String
        Public importoComplessivo As String
    End Structure

    Public Structure DatiReportATTESTATOVENDITAEMESSO
        Public AziendaR1 As String
        Public AziendaR2 As String
        Public AziendaR3 As String
        Public AziendaR4 As String
        Public DestinatarioR1 As String
        Public DestinatarioR2 As String
        Public DestinatarioR3 As String
        Public DestinatarioR4 As String
        Public DestinatarioR5 As String
        Public DestinatarioR6 As String
        Public codiceAzienda As String
        Public dataInizioRicerca As Date
        Public dataFineRicerca As Date
        Public NumeroDocumento As String
        Public DataDocumento As String
        ''' <summary>
        ''' DestinatarioR7 is declared after the search fields, not next to R1 to R6, so copying
        ''' these fields by position would put it out of order.
        ''' </summary>
        Public DestinatarioR7 As String
        Public Note As String
        Public Banca As String
        Public Iban As String
        Public Pagamento As String
        ''' <summary>
        ''' OmettiDate is a Boolean that defaults to False, so a record that never sets it reads as
        ''' dates not omitted.
        ''' </summary>
        Public OmettiDate As Boolean
    End Structure

    ''' <summary>
    ''' Almost every field is a string, including the purchase and sale prices, while the five
    ''' PrezzoL levels are Double. Prezzoacq and PrezzoVen need parsing before they can be compared
    ''' with PrezzoL1 to PrezzoL5.
    ''' </summary>
    Public Structure Confezione
        Public Codice As String
        Public Denominazione As String
        Public CodiceConfezioneFornitore As String
        Public Scontoacq As String
        Public Maggiorazioneacq As String
        Public AliqScontoacq As String
        Public AliqMaggiorazioneacq As String
        Public Scontoven As String
        Public Maggiorazioneven As String
        Public AliqScontoven As String
        Public AliqMaggiorazioneven As String
        Public Prezzoacq As String
        Public PrezzoVen As String
        Public Quantita As String
        Public CodiceBarre As String
        Public QuantitaConfezioni As String
        Public fornitore As String
        Public Valorescmagacq As String
        Public Valorescmagven As String
        Public CodiceArtFornitore As String
        Public InPromozione As String
        Public Agio As String
        Public ModeAcquisto As String
        Public ModeVendita As String
        Public Peso As String
        Public UdmRiordino As String
        Public isdefault As String
        Public PrezzoL1 As Double
        Public PrezzoL2 As Double
        Public PrezzoL3 As Double
        Public PrezzoL4 As Double
        Public PrezzoL5 As Double
        Public TipoAgio As String
    End Structure

    Public Structure ConfezioneQuantita
        Public Codice As String
        Public Denominazione As String
        Public Quantita As String
    End Structure

    ''' <summary>
    ''' tariffavettore is stored as text like the contact fields, so it must be parsed before use as
    ''' an amount.
    ''' </summary>
    Public Structure Vettore
        Public Codice As String
        Public Denominazione As String
        Public cognome As String
        Public nome As String
        Public Via As String
        Public Comune As String
        Public Telefono As String
        Public Fax As String
        Public Cellulare As String
        Public Mail As String
        Public CodiceFiscale As String
        Public PIVA As String
        Public NomeBreve As String
        Public tariffavettore As String
    End Structure
    ''' <summary>
    ''' Level and count are Double, so fractional values are allowed and exact equality tests can be
    ''' thrown off by rounding.
    ''' </summary>
    Public Structure ScartaConfezioni

        Public CodArticolo As String

        Public LivelloGiacenza As Double

        Public nConf As Double

    End Structure

    Public Structure Operatore 'aggiunte scadenzaPassword e password
        Public codice As String
        Public denominazione As String
        Public cognome As String
        Public nome As String
        Public via As String
        Public comune As String
        Public telefono As String
        Public fax As String
        Public cellulare As String
        Public mail As String
        Public web As String
        Public codiceFiscale As String
        Public iva As String
        Public barcode As String
        Public codiceAzienda As String
        Public tipologiaoperatore As String
        ''' <summary>
        ''' The fifteen fc fields are Single, which keeps only about seven significant digits, so
        ''' large values or long sums can lose precision.
        ''' </summary>
        Public fc500e As Single
        Public fc200e As Single
        Public fc100e As Single
        Public fc50e As Single
        Public fc20e As Single
        Public fc10e As Single
        Public fc5e As Single
        Public fc2e As Single
        Public fc1e As Single
        Public fc50c As Single
        Public fc20c As Single
        Public fc10c As Single
        Public fc5c As Single
        Public fc2c As Single
        Public fc1c As Single
        Public utente As String  ' matricola
        Public password As String

        ''' <summary>
        ''' If these are not loaded, both password dates stay at 1 January of year 1. The structure
        ''' does not relate them to noScadenzaPwd.
        ''' </summary>
        Public dataInizioPwd As Date
        Public dataFinePwd As Date
        Public noScadenzaPwd As Boolean

        Public improntaBiometrica As String

    End Structure

    ''' <summary>
    ''' One field-name and value pair, both strings, so a number or date passed through it is
    ''' already formatted text.
    ''' </summary>
    Public Structure ParametroReport
        Public NomeCampo As String
        Public Valore As String
    End Structure

    Public Structure Fidelity
        Public codice As String
        ''' <summary>
        ''' Amounts and thresholds are Decimal, so sums of them avoid the binary rounding of the
        ''' Double prices elsewhere in this file.
        ''' </summary>
        Public euro As Decimal
        Public punti As Decimal
        Public valoreCorrente As Decimal
        Public fidoMassimo As Decimal
        Public validitaPeriodica As Boolean
        ''' <summary>
        ''' The validity bounds are Date values with no check that the start comes before the end.
        ''' validitaPeriodica is a separate flag that the structure does not connect to them.
        ''' </summary>
        Public inizioValidita As Date
        Public fineValidita As Date
        Public idTipologia As Int32
        Public idUnita As Int32
        Public immagine As String
        Public bonus As Decimal
        Public sogliaBonus As Decimal
        Public ripetitivo As Boolean
        Public stampaTagliando As Boolean
        Public barcode As String
        Public barcode2D As String
        Public improntaBiometrica As String
        Public ShopRelaxPassword As String
    End Structure

    Public Structure Valute
        Public codice As String
        Public divisa As String
        ''' <summary>
        ''' cambio is a string, so a rate must be parsed before any conversion, and how it parses
        ''' depends on the decimal separator of the culture used.
        ''' </summary>
        Public cambio As String
        Public divisariferimento As String
        Public image As String
    End Structure


    'Aggiunta nuova struttura di ritorno per la ricerca generica
    Public Structure RisultatiRicercaGenerica
        Public Codice As String
        Public Descrizione As String
    End Structure

    Public Structure GruppoTouch
        Public Codice As String
        Public Nome As String
        Public Testo As String
        ''' <summary>
        ''' Ordine is a Byte, so values run from 0 to 255. Every unset group has 0 and sorts as
        ''' equal to the others.
        ''' </summary>
        Public Ordine As Byte
        Public Predefinito As Boolean
    End Structure

    Public Structure ArticoloTouch
        Public Codice As String
        Public Testo As String
        Public Immagine As String
        Public Formato As String
    End Structure

    Public Structure GiacenzaInModeAcquisto 'mode acquisto dipende dalla confezione se articolo è confezionato, altrimenti è uguale a controparte per riordino
        Public Codice As String
        ''' <summary>
        ''' Quantita is text while UdmModeAcquisto names its unit, so the quantity must be parsed
        ''' before stock can be added up.
        ''' </summary>
        Public Quantita As String
        Public UdmModeAcquisto As String
    End Structure

    Public Structure ArticoloCompostoFiglio
        Public codice As String
        Public descrizione As String
        ''' <summary>
        ''' Quantity and waste are Decimal. The composto flag marks a child that is itself
        ''' composite, but this type has no list of its own components.
        ''' </summary>
        Public quantitaInUDMA As Decimal
        Public scartoInUDMA As Decimal
        Public udmAcquisto As String
        Public composto As Boolean
    End Structure

    Public Structure ArticoloCompostoPadre

        Public codice As String

        Public descrizione As String

        ''' <summary>
        ''' An array inside a structure is a reference. Copying an ArticoloCompostoPadre copies only
        ''' the reference, so both copies share the same children, and edits made through one show
        ''' in the other. The array is Nothing until it is assigned.
        ''' </summary>
        Public articoliFigli() As ArticoloCompostoFiglio

    End Structure


    Public Structure ArticoloInFormConfezione '5.3.2

        Public Denominazione As String

        Public Fornitore As String

        ''' <summary>
        ''' Both prices are strings here, unlike the Double PrezzoVendita and PrezzoAcquisto of
        ''' Article, so moving values between the two needs parsing or formatting.
        ''' </summary>
        Public PrezzoAcquisto As String

        Public PrezzoVendita As String


        Public CodArtFornitore As String

    End Structure

    Public Structure ArticoloConfezione '5.3.2

        Public Denominazione As String
        ''' <summary>
        ''' Qta is a Double, so a package can hold a fractional quantity.
        ''' </summary>
        Public Qta As Double

    End Structure

End Class
