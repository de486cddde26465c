' Loads a FatturaElettronica XML string into an XmlDocument and offers readers that copy its
' header and body sections into the program's structures, dictionaries and DataTables. The caller
' sets the text through _docXML_ and must call caricaFileDOM first, because every reader queries
' the shared _EDocumentoDOM built there. Each reader runs its own XPath queries. Optional elements
' become empty strings or fixed enum defaults. On any exception a reader passes it to TraceErr and
' signals failure by returning False, Nothing or an emptied table. DettaglioLinee_DDT repeats the
' line reading of DettaglioLinee and then joins the lines with the DatiDDT references, grouping
' them under one header row per DDT number.
Imports System.Web.HttpUtility
Imports System.Xml

Public Class eDocumentoLoader
    Implements IDisposable

    ''' <summary>
    ''' Shared parse result used by every reader below. It stays Nothing until caricaFileDOM runs,
    ''' so a reader called before that fails on its first DocumentElement access and takes its catch
    ''' path.
    ''' </summary>
    Dim _EDocumentoDOM As XmlDocument = Nothing
    Dim _pathFile As String = String.Empty
    ''' <summary>
    ''' Raw XML text parsed by caricaFileDOM. It starts empty, so loading without assigning it first
    ''' makes LoadXml throw and caricaFileDOM return False.
    ''' </summary>
    Dim _docXML As String = String.Empty

    ''' <summary>
    ''' Trim runs on the incoming value, so assigning Nothing throws a NullReferenceException here
    ''' instead of storing an empty path.
    ''' </summary>
    WriteOnly Property _pathFile_() As String
        Set(ByVal value As String)
            _pathFile = value.Trim
        End Set
    End Property

    ''' <summary>
    ''' Stores the text as given, without trimming. It is parsed only when caricaFileDOM is called,
    ''' so a new assignment has no effect on an already loaded DOM until caricaFileDOM runs again.
    ''' </summary>
    WriteOnly Property _docXML_() As String
        Set(ByVal value As String)
            _docXML = value
        End Set
    End Property

    ''' <summary>
    ''' Builds a fresh XmlDocument on every call, replacing any earlier one, and returns True only
    ''' when _docXML parses as well-formed XML. Malformed or empty text goes to TraceErr and gives
    ''' False. In that case _EDocumentoDOM already holds the new empty document, so the readers then
    ''' fail instead of reading the previously loaded invoice.
    ''' </summary>
    Public Function caricaFileDOM() As Boolean
        Try

            _EDocumentoDOM = New XmlDocument
            ' With no resolver, external DTDs and entities referenced by the text are not fetched
            ' while the document loads.
            _EDocumentoDOM.XmlResolver = Nothing
            _EDocumentoDOM.LoadXml(_docXML)
            Return True
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Returns a new Esercente filled from CedentePrestatore and RappresentanteFiscale, or Nothing
    ''' if any step throws. Optional elements are tested with IsNothing and become empty strings.
    ''' Indirizzo, CAP, Comune, Nazione, IdCodice and RegimeFiscale are read directly, so if any one
    ''' of them is missing, InnerText on Nothing throws and the whole result is discarded.
    ''' </summary>
    Public Function Cedente() As Esercente
        Dim result As Esercente = Nothing
        Try

            result = New Esercente

            With result

                ' DATI ANAGRAFICI
                If IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CedentePrestatore/DatiAnagrafici/Anagrafica/Denominazione")) Then
                    ._DA_denominazione = String.Empty
                Else
                    ' The path is evaluated twice, once for the test and once for the value. The
                    ' DOM does not change in between, so both calls return the same node.
                    ._DA_denominazione = _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CedentePrestatore/DatiAnagrafici/Anagrafica/Denominazione").InnerText
                End If
                If IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CedentePrestatore/DatiAnagrafici/Anagrafica/Nome")) Then
                    ._DA_nome = String.Empty
                Else
                    ._DA_nome = _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CedentePrestatore/DatiAnagrafici/Anagrafica/Nome").InnerText
                End If
                If IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CedentePrestatore/DatiAnagrafici/Anagrafica/Cognome")) Then
                    ._DA_cognome = String.Empty
                Else
                    ._DA_cognome = _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CedentePrestatore/DatiAnagrafici/Anagrafica/Cognome").InnerText
                End If

                ' INDIRIZZO
                ._DA_indirizzo = _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CedentePrestatore/Sede/Indirizzo").InnerText
                ._DA_cap = _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CedentePrestatore/Sede/CAP").InnerText
                ._DA_comune = _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CedentePrestatore/Sede/Comune").InnerText
                ' Provincia is read only for an Italian seat. For any other Nazione, _DA_prov is
                ' not assigned and keeps whatever a new Esercente holds. When Nazione is IT and
                ' Provincia is absent, InnerText on Nothing throws and Cedente returns Nothing.
                If _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CedentePrestatore/Sede/Nazione").InnerText = "IT" Then
                    ._DA_prov = _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CedentePrestatore/Sede/Provincia").InnerText
                End If
                If IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CedentePrestatore/Sede/NumeroCivico")) Then
                    ._DA_numCivico = String.Empty
                Else
                    ._DA_numCivico = _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CedentePrestatore/Sede/NumeroCivico").InnerText
                End If

                ' CEDENTE
                ' ------------------------
                ._DA_codice = _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CedentePrestatore/DatiAnagrafici/IdFiscaleIVA/IdCodice").InnerText
                ' Enum.Parse matches the element text, case-sensitively, against the
                ' AdE.RegimeFiscaleType member names, and also accepts a numeric string. Text that
                ' matches neither throws ArgumentException, which makes Cedente return Nothing.
                ._DA_regimeFiscale = DirectCast([Enum].Parse(GetType(AdE.RegimeFiscaleType), _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CedentePrestatore/DatiAnagrafici/RegimeFiscale").InnerText), AdE.RegimeFiscaleType)
                ' CodiceFiscale is read from DatiAnagrafici itself and not from IdFiscaleIVA, so a
                ' seller identified only by a VAT code gets an empty _DA_cFiscale.
                If IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CedentePrestatore/DatiAnagrafici/CodiceFiscale")) Then
                    ._DA_cFiscale = String.Empty
                Else
                    ._DA_cFiscale = _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CedentePrestatore/DatiAnagrafici/CodiceFiscale").InnerText
                End If
                ' Each Contatti element is tested on its own, so a missing Telefono, Fax or Email
                ' becomes an empty string without affecting the other two.
                If IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CedentePrestatore/Contatti/Telefono")) Then
                    ._DA_telefono = String.Empty
                Else
                    ._DA_telefono = _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CedentePrestatore/Contatti/Telefono").InnerText
                End If
                If IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CedentePrestatore/Contatti/Fax")) Then
                    ._DA_fax = String.Empty
                Else
                    ._DA_fax = _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CedentePrestatore/Contatti/Fax").InnerText
                End If
                If IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CedentePrestatore/Contatti/Email")) Then
                    ._DA_mail = String.Empty
                Else
                    ._DA_mail = _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CedentePrestatore/Contatti/Email").InnerText
                End If

                ' STABILE ORGANIZZAZIONE
                ' ------------------------
                If IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CedentePrestatore/StabileOrganizzazione/Indirizzo")) Then
                    ._SO_indirizzo = String.Empty
                Else
                    ._SO_indirizzo = _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CedentePrestatore/StabileOrganizzazione/Indirizzo").InnerText
                End If
                If IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CedentePrestatore/StabileOrganizzazione/CAP")) Then
                    ._SO_cap = String.Empty
                Else
                    ._SO_cap = _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CedentePrestatore/StabileOrganizzazione/CAP").InnerText
                End If
                If IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CedentePrestatore/StabileOrganizzazione/Comune")) Then
                    ._SO_comune = String.Empty
                Else
                    ._SO_comune = _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CedentePrestatore/StabileOrganizzazione/Comune").InnerText
                End If
                ' Unlike the main Sede, the StabileOrganizzazione Provincia is read whatever its
                ' Nazione, because every element of that block is optional here.
                If IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CedentePrestatore/StabileOrganizzazione/Provincia")) Then
                    ._SO_prov = String.Empty
                Else
                    ._SO_prov = _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CedentePrestatore/StabileOrganizzazione/Provincia").InnerText
                End If
                If IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CedentePrestatore/StabileOrganizzazione/Nazione")) Then
                    ._SO_nazione = String.Empty
                Else
                    ._SO_nazione = _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CedentePrestatore/StabileOrganizzazione/Nazione").InnerText
                End If
                If IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CedentePrestatore/StabileOrganizzazione/NumeroCivico")) Then
                    ._SO_numCivico = String.Empty
                Else
                    ._SO_numCivico = _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CedentePrestatore/StabileOrganizzazione/NumeroCivico").InnerText
                End If

                ' RAPPRESENTANTE FISCALE
                ' ------------------------
                If IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/RappresentanteFiscale/DatiAnagrafici/IdFiscaleIVA/IdCodice")) Then
                    ._RF_codice = String.Empty
                Else
                    ._RF_codice = _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/RappresentanteFiscale/DatiAnagrafici/IdFiscaleIVA/IdCodice").InnerText
                End If
                ' Each RappresentanteFiscale element is checked on its own, so a document without
                ' that block leaves every _RF_ field as an empty string.
                If IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/RappresentanteFiscale/DatiAnagrafici/CodiceFiscale")) Then
                    ._RF_cFiscale = String.Empty
                Else
                    ._RF_cFiscale = _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/RappresentanteFiscale/DatiAnagrafici/CodiceFiscale").InnerText
                End If
                If IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/RappresentanteFiscale/DatiAnagrafici/Anagrafica/Nome")) Then
                    ._RF_nome = String.Empty
                Else
                    ._RF_nome = _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/RappresentanteFiscale/DatiAnagrafici/Anagrafica/Nome").InnerText
                End If
                If IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/RappresentanteFiscale/DatiAnagrafici/Anagrafica/Cognome")) Then
                    ._RF_cognome = String.Empty
                Else
                    ._RF_cognome = _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/RappresentanteFiscale/DatiAnagrafici/Anagrafica/Cognome").InnerText
                End If
                If IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/RappresentanteFiscale/DatiAnagrafici/Anagrafica/Denominazione")) Then
                    ._RF_denominazione = String.Empty
                Else
                    ._RF_denominazione = _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/RappresentanteFiscale/DatiAnagrafici/Anagrafica/Denominazione").InnerText
                End If

            End With

        Catch ex As Exception
            ' The partly filled Esercente is dropped, so callers see Nothing instead of an object
            ' with only some fields set. Callers must test for Nothing; no exception leaves this
            ' method.
            If Not IsNothing(result) Then result = Nothing
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Fills the caller's Cliente from CessionarioCommittente, plus the recipient data in
    ''' DatiTrasmissione, and returns True. Any exception goes to TraceErr and gives False.
    ''' Sede/Indirizzo and Sede/CAP are read without an existence check, so a missing one ends the
    ''' call with False.
    ''' </summary>
    Public Function Cessionario(ByRef result As _Strutture.Cliente) As Boolean
        Try
            result = Nothing

            With result

                ' DATI ANAGRAFICI
                If IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CessionarioCommittente/DatiAnagrafici/Anagrafica/Denominazione")) Then
                    .denominazione = String.Empty
                Else
                    .denominazione = _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CessionarioCommittente/DatiAnagrafici/Anagrafica/Denominazione").InnerText
                End If

                ' INDIRIZZO
                .via = _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CessionarioCommittente/Sede/Indirizzo").InnerText
                .cap = _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CessionarioCommittente/Sede/CAP").InnerText
                If IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CessionarioCommittente/Sede/NumeroCivico")) Then
                    .ADE_NumeroCivico = String.Empty
                Else
                    .ADE_NumeroCivico = _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CessionarioCommittente/Sede/NumeroCivico").InnerText
                End If
                ' Comune is optional for the buyer, unlike in Cedente, where a missing Comune
                ' fails the whole read.
                If IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CessionarioCommittente/Sede/Comune")) Then
                    .nomecomune = String.Empty
                Else
                    .nomecomune = _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CessionarioCommittente/Sede/Comune").InnerText
                End If
                If IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CessionarioCommittente/Sede/Nazione")) Then
                    .ADE_Nazione = String.Empty
                Else
                    .ADE_Nazione = _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CessionarioCommittente/Sede/Nazione").InnerText
                End If
                ' Provincia is read only when Nazione is exactly IT. If Nazione is absent,
                ' ADE_Nazione is empty and prov is left unassigned. IT without a Provincia element
                ' throws, and the method returns False.
                If .ADE_Nazione = "IT" Then
                    .prov = _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CessionarioCommittente/Sede/Provincia").InnerText
                End If

                ' piva receives IdCodice alone; the IdPaese element is not read anywhere in this
                ' method.
                If IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CessionarioCommittente/DatiAnagrafici/IdFiscaleIVA/IdCodice")) Then
                    .piva = String.Empty
                Else
                    .piva = _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CessionarioCommittente/DatiAnagrafici/IdFiscaleIVA/IdCodice").InnerText
                End If
                If IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CessionarioCommittente/DatiAnagrafici/CodiceFiscale")) Then
                    .codfisc = String.Empty
                Else
                    .codfisc = _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CessionarioCommittente/DatiAnagrafici/CodiceFiscale").InnerText
                End If

                If IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CessionarioCommittente/DatiAnagrafici/Anagrafica/Nome")) Then
                    .nome = String.Empty
                Else
                    .nome = _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CessionarioCommittente/DatiAnagrafici/Anagrafica/Nome").InnerText
                End If
                If IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CessionarioCommittente/DatiAnagrafici/Anagrafica/Cognome")) Then
                    .cognome = String.Empty
                Else
                    .cognome = _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/CessionarioCommittente/DatiAnagrafici/Anagrafica/Cognome").InnerText
                End If

                ' TRASMISSIONE
                If IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/DatiTrasmissione/CodiceDestinatario")) Then
                    .ADE_CodiceDestinatario = String.Empty
                Else
                    .ADE_CodiceDestinatario = _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/DatiTrasmissione/CodiceDestinatario").InnerText
                End If
                ' The recipient's PEC address is stored in the fax member, so callers reading fax
                ' get PECDestinatario or an empty string.
                If IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/DatiTrasmissione/PECDestinatario")) Then
                    .fax = String.Empty
                Else
                    .fax = _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaHeader/DatiTrasmissione/PECDestinatario").InnerText
                End If

            End With

            Return True

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Copies the first-level children of DatiGeneraliDocumento into the structure by element name.
    ''' All matching nodes are walked, so in a document with several bodies each later one
    ''' overwrites the fields set by earlier ones. A repeated child such as Causale keeps only its
    ''' last value.
    ''' </summary>
    Public Function DatiGenerali(ByRef result As _Strutture.ADE_EDocumentoDatiGenerali) As Boolean
        Try
            result = Nothing

            Dim nList As XmlNodeList
            nList = _EDocumentoDOM.DocumentElement.SelectNodes("//FatturaElettronicaBody/DatiGenerali/DatiGeneraliDocumento")
            For Each nNode As XmlNode In nList
                ' Nodes without children are skipped. Children are matched by exact,
                ' case-sensitive Name, and Name includes any prefix, so a prefixed element name
                ' would not match.
                If nNode.HasChildNodes Then
                    For Each xNode As XmlNode In nNode.ChildNodes
                        If xNode.Name = "TipoDocumento" Then result.TipoDocumento = xNode.InnerText
                        If xNode.Name = "Divisa" Then result.Divisa = xNode.InnerText
                        If xNode.Name = "Data" Then result.DataStr = xNode.InnerText
                        If xNode.Name = "Numero" Then result.Numero = xNode.InnerText
                        ' Amounts pass through SPCV before they are stored, while the codes, the
                        ' number and the date above keep their raw text.
                        If xNode.Name = "ImportoTotaleDocumento" Then result.ImportoTotaleDocumento = SPCV(xNode.InnerText)
                        If xNode.Name = "Causale" Then result.Causale = xNode.InnerText
                        If xNode.Name = "ScontoMaggiorazione" Then result.Variazione = SPCV(xNode.InnerText)
                        If xNode.Name = "Arrotondamento" Then result.Arrotondamento = SPCV(xNode.InnerText)
                    Next
                End If
            Next


            ' Elements absent from the XML leave their fields Nothing after the loop. These lines
            ' turn each one into an empty string, so callers can compare against String.Empty.
            If IsNothing(result.TipoDocumento) Then result.TipoDocumento = String.Empty
            If IsNothing(result.Divisa) Then result.Divisa = String.Empty
            If IsNothing(result.DataStr) Then result.DataStr = String.Empty
            If IsNothing(result.Numero) Then result.Numero = String.Empty
            If IsNothing(result.ImportoTotaleDocumento) Then result.ImportoTotaleDocumento = String.Empty
            If IsNothing(result.Causale) Then result.Causale = String.Empty
            If IsNothing(result.Variazione) Then result.Variazione = String.Empty
            If IsNothing(result.Arrotondamento) Then result.Arrotondamento = String.Empty

            Return True

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Fills the payment structure. Missing CondizioniPagamento defaults to TP02 and missing
    ''' ModalitaPagamento to MP01; the string fields default to empty. An unknown code makes
    ''' Enum.Parse throw, and the method returns False with only the fields before the failing one
    ''' assigned.
    ''' </summary>
    Public Function DatiPagamento(ByRef result As _Strutture.ADE_EDocumentoDatiPagamento) As Boolean
        Try
            'FatturaElettronica/FatturaElettronicaBody/DatiPagamento/CondizioniPagamento
            If IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaBody/DatiPagamento/CondizioniPagamento")) Then
                result.CondizioniPagamento = AdE.CondizioniPagamentoType.TP02
            Else
                result.CondizioniPagamento = DirectCast([Enum].Parse(GetType(AdE.CondizioniPagamentoType), _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaBody/DatiPagamento/CondizioniPagamento").InnerText), AdE.CondizioniPagamentoType)
            End If

            'FatturaElettronica/FatturaElettronicaBody/DatiPagamento/DettaglioPagamento'
            If IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaBody/DatiPagamento/DettaglioPagamento/ModalitaPagamento")) Then
                result.ModalitaPagamento = AdE.ModalitaPagamentoType.MP01
            Else
                result.ModalitaPagamento = DirectCast([Enum].Parse(GetType(AdE.ModalitaPagamentoType), _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaBody/DatiPagamento/DettaglioPagamento/ModalitaPagamento").InnerText), AdE.ModalitaPagamentoType)
            End If
            ' Each path is resolved separately on its first match. With two DettaglioPagamento of
            ' 60 and 40, ImportoPagamento holds 60 and the 40 is never read. IBAN or
            ' DataScadenzaPagamento can come from the second block when the first has none.
            If IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaBody/DatiPagamento/DettaglioPagamento/ImportoPagamento")) Then
                result.ImportoPagamento = String.Empty
            Else
                result.ImportoPagamento = SPCV(_EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaBody/DatiPagamento/DettaglioPagamento/ImportoPagamento").InnerText)
            End If
            If IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaBody/DatiPagamento/DettaglioPagamento/IBAN")) Then
                result.IbanCedente = String.Empty
            Else
                result.IbanCedente = _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaBody/DatiPagamento/DettaglioPagamento/IBAN").InnerText
            End If
            If IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaBody/DatiPagamento/DettaglioPagamento/DataScadenzaPagamento")) Then
                result.DataScadenza = String.Empty
            Else
                result.DataScadenza = _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaBody/DatiPagamento/DettaglioPagamento/DataScadenzaPagamento").InnerText
            End If

            Return True

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Builds one row per DettaglioLinee element, with quantities, prices and rates passed through
    ''' SPCV and kept as strings. On an exception, the rows gathered so far are removed but the
    ''' table and its columns are still returned. An empty table can therefore mean either no lines
    ''' or a failure.
    ''' </summary>
    Public Function DettaglioLinee() As DataTable
        Dim result As DataTable = Nothing

        Try
            ' The order of these 15 columns is the contract for the positional Rows.Add calls
            ' below and is repeated in DettaglioLinee_DDT. Adding or moving a column means
            ' updating every such Rows.Add.
            result = New DataTable("ADE_FT_ORDINARIA_DETTAGLIO_LINEE")
            With result
                .Columns.Add("NUMEROLINEA", GetType(Integer))
                .Columns.Add("TIPOCESSIONE", GetType(String))
                .Columns.Add("CODICETIPO", GetType(String))
                .Columns.Add("CODICEVALORE", GetType(String))
                .Columns.Add("DESCRIZIONE", GetType(String))
                .Columns.Add("QUANTITA", GetType(String))
                .Columns.Add("UNITAMISURA", GetType(String))
                .Columns.Add("DATAINIZIO", GetType(String))
                .Columns.Add("DATAFINE", GetType(String))
                .Columns.Add("PREZZOUNITARIO", GetType(String))
                .Columns.Add("VALSCMAG", GetType(String))
                .Columns.Add("PREZZOTOTALE", GetType(String))
                .Columns.Add("ALIQIVA", GetType(String))
                .Columns.Add("NATURA_IVA", GetType(String))
                .Columns.Add("TIPOVARIAZIONE", GetType(String))
            End With

            Dim nList As XmlNodeList
            nList = _EDocumentoDOM.DocumentElement.SelectNodes("//FatturaElettronicaBody/DatiBeniServizi/DettaglioLinee")
            For Each nNode As XmlNode In nList

                If nNode.HasChildNodes Then
                    ' The locals are fresh for each line, so a field missing from one
                    ' DettaglioLinee is empty (or 0 for the line number) instead of inheriting the
                    ' previous line's value.
                    Dim NUMEROLINEA As Integer = 0
                    Dim TIPOCESSIONE As String = String.Empty
                    Dim CODICETIPO As String = String.Empty
                    Dim CODICEVALORE As String = String.Empty
                    Dim DESCRIZIONE As String = String.Empty
                    Dim QUANTITA As String = String.Empty
                    Dim UNITAMISURA As String = String.Empty
                    Dim DATAINIZIO As String = String.Empty
                    Dim DATAFINE As String = String.Empty
                    Dim PREZZOUNITARIO As String = String.Empty
                    Dim VALSCMAG_PERC As String = String.Empty
                    Dim PREZZOTOTALE As String = String.Empty
                    Dim ALIQIVA As String = String.Empty
                    Dim NATURAIVA As String = String.Empty

                    For Each xNode As XmlNode In nNode.ChildNodes
                        ' InnerText is converted implicitly to Integer. Text that is not a whole
                        ' number throws, and the catch empties the table.
                        If xNode.Name = "NumeroLinea" Then NUMEROLINEA = xNode.InnerText
                        If xNode.Name = "TipoCessione" Then TIPOCESSIONE = xNode.InnerText

                        Dim xCodiceArticolo As String = String.Empty
                        ' InnerXml is non-empty only for a CodiceArticolo with content, so an
                        ' empty element is skipped. A line may carry several CodiceArticolo
                        ' blocks; each one overwrites CODICETIPO and CODICEVALORE, so the values
                        ' from the last block are kept.
                        If xNode.Name = "CodiceArticolo" Then xCodiceArticolo = xNode.InnerXml
                        If xCodiceArticolo <> String.Empty Then

                            For Each xNode2 As XmlNode In xNode.ChildNodes
                                If xNode2.HasChildNodes Then
                                    If xNode2.Name = "CodiceTipo" Then CODICETIPO = xNode2.InnerText
                                    If xNode2.Name = "CodiceValore" Then CODICEVALORE = xNode2.InnerText
                                End If
                            Next

                        End If

                        If xNode.Name = "Descrizione" Then DESCRIZIONE = xNode.InnerText
                        If xNode.Name = "Quantita" Then QUANTITA = xNode.InnerText
                        If xNode.Name = "UnitaMisura" Then UNITAMISURA = xNode.InnerText
                        If xNode.Name = "DataInizioPeriodo" Then DATAINIZIO = xNode.InnerText
                        If xNode.Name = "DataFinePeriodo" Then DATAFINE = xNode.InnerText
                        If xNode.Name = "PrezzoUnitario" Then PREZZOUNITARIO = xNode.InnerText

                        Dim xScontoMaggiorazione As String = String.Empty
                        ' Tipo SC produces a leading minus and any other Tipo a plus. For example,
                        ' Tipo SC with Percentuale 10.00 gives -10.00. A block with an Importo and
                        ' no Percentuale leaves only the sign. A later ScontoMaggiorazione on the
                        ' same line replaces an earlier one.
                        If xNode.Name = "ScontoMaggiorazione" Then xScontoMaggiorazione = xNode.InnerXml
                        If xScontoMaggiorazione <> String.Empty Then
                            Dim TIPO As String = String.Empty
                            Dim PERCENTUALE As String = String.Empty
                            For Each xNode2 As XmlNode In xNode.ChildNodes
                                If xNode2.HasChildNodes Then
                                    If xNode2.Name = "Tipo" Then TIPO = xNode2.InnerText
                                    If xNode2.Name = "Percentuale" Then PERCENTUALE = xNode2.InnerText
                                End If
                            Next
                            VALSCMAG_PERC = IIf(TIPO = "SC", "-", "+") & PERCENTUALE
                        End If

                        If xNode.Name = "PrezzoTotale" Then PREZZOTOTALE = xNode.InnerText
                        If xNode.Name = "AliquotaIVA" Then ALIQIVA = xNode.InnerText
                        If xNode.Name = "Natura" Then NATURAIVA = xNode.InnerText

                    Next

                    ' Values are added by position, in the column order above. The percent sign
                    ' goes after VALSCMAG only when SPCV returns a non-empty string, whereas
                    ' ALIQIVA always receives one. TIPOVARIAZIONE is always an empty string here.
                    result.Rows.Add(NUMEROLINEA, _
                                    TIPOCESSIONE, _
                                    CODICETIPO, _
                                    CODICEVALORE, _
                                    DESCRIZIONE, _
                                    SPCV(QUANTITA), _
                                    UNITAMISURA, _
                                    DATAINIZIO, _
                                    DATAFINE, _
                                    SPCV(PREZZOUNITARIO), _
                                    SPCV(VALSCMAG_PERC) & IIf(SPCV(VALSCMAG_PERC) = String.Empty, "", "%"), _
                                    SPCV(PREZZOTOTALE), _
                                    SPCV(ALIQIVA) & "%", _
                                    NATURAIVA, _
                                    String.Empty)

                End If

            Next

        Catch ex As Exception
            If Not IsNothing(result) Then result.Clear()
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Reads the same line data as DettaglioLinee, then groups the lines under the DDT numbers
    ''' listed in DatiDDT. Each group gets a header row whose DESCRIZIONE is "DOC N. &lt;number&gt;
    ''' del &lt;date&gt;" plus any AltriDatiGestionali reference. With dettagliata True the group's
    ''' lines follow its header; otherwise the header alone carries the summed PREZZOTOTALE. Without
    ''' any DatiDDT, the returned table has no rows.
    ''' </summary>
    Public Function DettaglioLinee_DDT(ByVal dettagliata As Boolean) As DataTable
        Dim result As DataTable = Nothing

        Try
            result = New DataTable("ADE_FT_ORDINARIA_DETTAGLIO_LINEE")
            With result
                .Columns.Add("NUMEROLINEA", GetType(Integer))
                .Columns.Add("TIPOCESSIONE", GetType(String))
                .Columns.Add("CODICETIPO", GetType(String))
                .Columns.Add("CODICEVALORE", GetType(String))
                .Columns.Add("DESCRIZIONE", GetType(String))
                .Columns.Add("QUANTITA", GetType(String))
                .Columns.Add("UNITAMISURA", GetType(String))
                .Columns.Add("DATAINIZIO", GetType(String))
                .Columns.Add("DATAFINE", GetType(String))
                .Columns.Add("PREZZOUNITARIO", GetType(String))
                .Columns.Add("VALSCMAG", GetType(String))
                .Columns.Add("PREZZOTOTALE", GetType(String))
                .Columns.Add("ALIQIVA", GetType(String))
                .Columns.Add("NATURA_IVA", GetType(String))
                .Columns.Add("TIPOVARIAZIONE", GetType(String))
            End With

            ' Clone copies only the schema of result and replaces the empty table just created, so
            ' tLinee starts with the same 15 columns and table name and no rows. The three extra
            ' columns hold the reference text and, later in tFinal, the DDT number and date.
            Dim tLinee As New DataTable("TEMP_LINEE")
            tLinee = result.Clone

            tLinee.Columns.Add("RIFERIMENTONUMERO", GetType(String))
            tLinee.Columns.Add("NUMERODDT", GetType(String))
            tLinee.Columns.Add("DATADDT", GetType(String))

            Dim nList As XmlNodeList
            nList = _EDocumentoDOM.DocumentElement.SelectNodes("//FatturaElettronicaBody/DatiBeniServizi/DettaglioLinee")
            For Each nNode As XmlNode In nList

                If nNode.HasChildNodes Then
                    Dim NUMEROLINEA As Integer = 0
                    Dim TIPOCESSIONE As String = String.Empty
                    Dim CODICETIPO As String = String.Empty
                    Dim CODICEVALORE As String = String.Empty
                    Dim DESCRIZIONE As String = String.Empty
                    Dim QUANTITA As String = String.Empty
                    Dim UNITAMISURA As String = String.Empty
                    Dim DATAINIZIO As String = String.Empty
                    Dim DATAFINE As String = String.Empty
                    Dim PREZZOUNITARIO As String = String.Empty
                    Dim VALSCMAG_PERC As String = String.Empty
                    Dim PREZZOTOTALE As String = String.Empty
                    Dim ALIQIVA As String = String.Empty
                    Dim NATURAIVA As String = String.Empty
                    ' Built from AltriDatiGestionali below; it stays empty when the line has none.
                    Dim RIFERIMENTONUMERO As String = String.Empty

                    For Each xNode As XmlNode In nNode.ChildNodes
                        If xNode.Name = "NumeroLinea" Then NUMEROLINEA = xNode.InnerText
                        If xNode.Name = "TipoCessione" Then TIPOCESSIONE = xNode.InnerText

                        Dim xCodiceArticolo As String = String.Empty
                        If xNode.Name = "CodiceArticolo" Then xCodiceArticolo = xNode.InnerXml
                        If xCodiceArticolo <> String.Empty Then

                            For Each xNode2 As XmlNode In xNode.ChildNodes
                                If xNode2.HasChildNodes Then
                                    If xNode2.Name = "CodiceTipo" Then CODICETIPO = xNode2.InnerText
                                    If xNode2.Name = "CodiceValore" Then CODICEVALORE = xNode2.InnerText
                                End If
                            Next

                        End If

                        If xNode.Name = "Descrizione" Then DESCRIZIONE = xNode.InnerText
                        If xNode.Name = "Quantita" Then QUANTITA = xNode.InnerText
                        If xNode.Name = "UnitaMisura" Then UNITAMISURA = xNode.InnerText
                        If xNode.Name = "DataInizioPeriodo" Then DATAINIZIO = xNode.InnerText
                        If xNode.Name = "DataFinePeriodo" Then DATAFINE = xNode.InnerText
                        If xNode.Name = "PrezzoUnitario" Then PREZZOUNITARIO = xNode.InnerText

                        Dim xScontoMaggiorazione As String = String.Empty
                        If xNode.Name = "ScontoMaggiorazione" Then xScontoMaggiorazione = xNode.InnerXml
                        If xScontoMaggiorazione <> String.Empty Then
                            Dim TIPO As String = String.Empty
                            Dim PERCENTUALE As String = String.Empty
                            For Each xNode2 As XmlNode In xNode.ChildNodes
                                If xNode2.HasChildNodes Then
                                    If xNode2.Name = "Tipo" Then TIPO = xNode2.InnerText
                                    If xNode2.Name = "Percentuale" Then PERCENTUALE = xNode2.InnerText
                                End If
                            Next
                            VALSCMAG_PERC = IIf(TIPO = "SC", "-", "+") & PERCENTUALE
                        End If

                        If xNode.Name = "PrezzoTotale" Then PREZZOTOTALE = xNode.InnerText
                        If xNode.Name = "AliquotaIVA" Then ALIQIVA = xNode.InnerText
                        If xNode.Name = "Natura" Then NATURAIVA = xNode.InnerText

                        Dim xAltriDati As String = String.Empty
                        ' For a line with AltriDatiGestionali, TipoDato, RiferimentoNumero and
                        ' RiferimentoData become text such as "(Rif. X Num. 12 del
                        ' <RiferimentoData>)". If a line has several such blocks, only the last
                        ' one is kept.
                        If xNode.Name = "AltriDatiGestionali" Then xAltriDati = xNode.InnerXml
                        If xAltriDati <> String.Empty Then
                            Dim xTipoDato As String = String.Empty
                            Dim xNumero As String = String.Empty
                            Dim xData As String = String.Empty
                            For Each xNode2 As XmlNode In xNode.ChildNodes
                                If xNode2.HasChildNodes Then
                                    If xNode2.Name = "TipoDato" Then xTipoDato = xNode2.InnerText
                                    If xNode2.Name = "RiferimentoNumero" Then
                                        ' RiferimentoNumero passes through SPCV and is stored in
                                        ' an Integer, so the reference shows as a whole number.
                                        ' Text that cannot convert throws, and the catch empties
                                        ' the table.
                                        Dim xn As Integer = SPCV(xNode2.InnerText)
                                        xNumero = xn.ToString
                                    End If
                                    If xNode2.Name = "RiferimentoData" Then xData = xNode2.InnerText
                                End If
                            Next
                            RIFERIMENTONUMERO = "(Rif. " & xTipoDato & " Num. " & xNumero & " del " & xData & ")"
                        End If


                    Next

                    ' Sixteen values are given, ending with RIFERIMENTONUMERO. NUMERODDT and
                    ' DATADDT stay DBNull in tLinee and are filled only in tFinal.
                    tLinee.Rows.Add(NUMEROLINEA, _
                                     TIPOCESSIONE, _
                                     CODICETIPO, _
                                     CODICEVALORE, _
                                     DESCRIZIONE, _
                                     SPCV(QUANTITA), _
                                     UNITAMISURA, _
                                     DATAINIZIO, _
                                     DATAFINE, _
                                     SPCV(PREZZOUNITARIO), _
                                     SPCV(VALSCMAG_PERC) & IIf(SPCV(VALSCMAG_PERC) = String.Empty, "", "%"), _
                                     SPCV(PREZZOTOTALE), _
                                     SPCV(ALIQIVA) & "%", _
                                     NATURAIVA, _
                                     String.Empty, _
                                     RIFERIMENTONUMERO)

                End If

            Next

            'LEGGIAMO IL PATH DDT'
            Dim tDDT As New DataTable("TEMP_DDT")
            ' Holds one row per pair of DDT and referenced line: NUMERODDT and DATADDT come from
            ' DatiDDT, and LINEA_RIF from one RiferimentoNumeroLinea.
            With tDDT
                .Columns.Add("NUMERODDT", GetType(String))
                .Columns.Add("DATADDT", GetType(String))
                .Columns.Add("LINEA_RIF", GetType(Integer))
            End With

            Dim nListDDT As XmlNodeList
            nListDDT = _EDocumentoDOM.DocumentElement.SelectNodes("//FatturaElettronicaBody/DatiGenerali/DatiDDT")
            For Each nNodeDDT As XmlNode In nListDDT

                'Se legge smo sul ddt, non dobbiamo leere RIFERIMENTOFASE quauindi il link andrà cercato sulle linee...
                Dim tNumLinee As New DataTable("T")
                ' Collects this DDT's RiferimentoNumeroLinea values. The table is recreated for
                ' each DatiDDT, so references never carry over between DDTs. A DatiDDT without
                ' child nodes adds nothing to tDDT.
                tNumLinee.Columns.Add("LINEA_RIF", GetType(Integer))

                If nNodeDDT.HasChildNodes Then
                    Dim xDataDDT As String = String.Empty
                    Dim xNumeroDDT As String = String.Empty
                    Dim xLiNEAART As Integer = 0
                    For Each xNodeDDT As XmlNode In nNodeDDT.ChildNodes
                        If xNodeDDT.Name = "NumeroDDT" Then xNumeroDDT = xNodeDDT.InnerText
                        If xNodeDDT.Name = "DataDDT" Then xDataDDT = xNodeDDT.InnerText
                        If xNodeDDT.Name = "RiferimentoNumeroLinea" Then
                            ' Implicit conversion to Integer: non-numeric text throws, and the
                            ' whole table is cleared.
                            xLiNEAART = xNodeDDT.InnerText
                            tNumLinee.Rows.Add(xLiNEAART)

                        End If
                    Next

                    'Se non trovaimo dentro il DDT I RIFERIMENTI... 
                    'Allora cerchiamo in tutte le linee FCT che, possieda come RIFERIMENTOFASE ("ID-DDN" + NUMERODDT)
                    'Se li  trovo buona non lacio nulla da pareggiare....
                    'In fase di pareggio il DDT andrà cercato nella ricerca avanzata
                    If tNumLinee.Rows.Count = 0 Then
                        ' A DDT that cites no line still gets one row, with LINEA_RIF 0, the
                        ' initial value of xLiNEAART.
                        With tDDT
                            .Rows.Add(xNumeroDDT, xDataDDT, xLiNEAART)
                        End With
                    Else
                        For Each r As DataRow In tNumLinee.Rows
                            With tDDT
                                .Rows.Add(xNumeroDDT, xDataDDT, r("LINEA_RIF"))
                            End With
                        Next
                    End If

                End If

                tNumLinee = Nothing

            Next

            ' Exactly one tDDT row means a single DDT citing at most one line, and the whole
            ' invoice is then treated as belonging to it. tLinee.Rows(0) supplies the reference
            ' text, so an invoice with no lines throws here and the table is cleared.
            If tDDT.Rows.Count = 1 Then

                If Not dettagliata Then

                    ' Sums PREZZOTOTALE over every line of the invoice, not only the cited one.
                    ' Lines with totals of 100 and 50 give a header total of 150.
                    Dim CostTot As Decimal = 0
                    For Each r As DataRow In tLinee.Rows
                        CostTot += SPCV(r("PREZZOTOTALE"))
                    Next

                    result.Rows.Add(DBNull.Value, _
                                        String.Empty, _
                                        String.Empty, _
                                        String.Empty, _
                                        "DOC N. " & tDDT.Rows(0).Item("NUMERODDT") & " del " & tDDT.Rows(0).Item("DATADDT") & IIf(tLinee.Rows(0).Item("RIFERIMENTONUMERO") = String.Empty, "", " - ") & tLinee.Rows(0).Item("RIFERIMENTONUMERO"), _
                                        String.Empty, _
                                        String.Empty, _
                                        String.Empty, _
                                        String.Empty, _
                                        String.Empty, _
                                        String.Empty, _
                                        CostTot.ToString, _
                                        String.Empty, _
                                        String.Empty, _
                                        String.Empty)
                    ' Returns early with only the summary row; the grouping below is not reached.
                    Return result

                Else

                    result.Rows.Add(DBNull.Value, _
                                        String.Empty, _
                                        String.Empty, _
                                        String.Empty, _
                                        "DOC N. " & tDDT.Rows(0).Item("NUMERODDT") & " del " & tDDT.Rows(0).Item("DATADDT") & IIf(tLinee.Rows(0).Item("RIFERIMENTONUMERO") = String.Empty, "", " - ") & tLinee.Rows(0).Item("RIFERIMENTONUMERO"), _
                                        String.Empty, _
                                        String.Empty, _
                                        String.Empty, _
                                        String.Empty, _
                                        String.Empty, _
                                        String.Empty, _
                                        String.Empty, _
                                        String.Empty, _
                                        String.Empty, _
                                        String.Empty)

                    ' Merge appends the rows of tLinee after the header. With the default
                    ' MissingSchemaAction.Add, the tLinee columns that result lacks are added to
                    ' result as well.
                    result.Merge(tLinee)

                    Return result
                End If
            End If

            ' tDDT_RIF keeps only the DDT rows whose LINEA_RIF equals an actual NUMEROLINEA, each
            ' with that line's reference text. A DDT stored with LINEA_RIF 0 matches only a line
            ' that has no NumeroLinea (and so holds 0). Otherwise it gets no entry here and does
            ' not appear in the output of this path.
            Dim tDDT_RIF As DataTable
            tDDT_RIF = tDDT.Clone

            tDDT_RIF.Columns.Add("RIFERIMENTONUMERO", GetType(String))

            For Each r As DataRow In tDDT.Rows
                For Each r2 As DataRow In tLinee.Rows
                    If r("LINEA_RIF") = r2("NUMEROLINEA") Then
                        tDDT_RIF.Rows.Add(r("NUMERODDT"), _
                                          r("DATADDT"), _
                                          r("LINEA_RIF"), _
                                          r2("RIFERIMENTONUMERO"))
                    End If
                Next
            Next

            ' tFinal holds one row per matching pair of line and DDT, now with NUMERODDT and
            ' DATADDT filled. A line cited by two DDTs appears twice, and a line cited by none is
            ' dropped.
            Dim tFinal As DataTable
            tFinal = tLinee.Clone

            Dim tClean As DataTable
            ' tClean has the same 18-column schema and collects the rows that are finally
            ' returned.
            tClean = tFinal.Clone

            For Each r2 As DataRow In tLinee.Rows
                For Each r As DataRow In tDDT.Rows
                    If r2("NUMEROLINEA") = r("LINEA_RIF") Then
                        tFinal.Rows.Add(r2("NUMEROLINEA"), _
                                        r2("TIPOCESSIONE"), _
                                        r2("CODICETIPO"), _
                                        r2("CODICEVALORE"), _
                                        r2("DESCRIZIONE"), _
                                        r2("QUANTITA"), _
                                        r2("UNITAMISURA"), _
                                        r2("DATAINIZIO"), _
                                        r2("DATAFINE"), _
                                        r2("PREZZOUNITARIO"), _
                                        r2("VALSCMAG"), _
                                        r2("PREZZOTOTALE"), _
                                        r2("ALIQIVA"), _
                                        r2("NATURA_IVA"), _
                                        r2("TIPOVARIAZIONE"), _
                                        r2("RIFERIMENTONUMERO"), _
                                        r("NUMERODDT"), _
                                        r("DATADDT"))

                    End If

                Next
            Next

            ' Maps each distinct DDT number to "date|reference". The first tDDT_RIF row for each
            ' number wins. SortedDictionary orders the keys as strings with the default comparer,
            ' so DDT 10 is listed before DDT 9.
            Dim tDDTList As New Generic.SortedDictionary(Of String, String)

            For Each r As DataRow In tDDT_RIF.Rows
                If tDDTList.ContainsKey(r("NUMERODDT")) Then Continue For
                ' The pipe joins the two parts so the header code can split them again: element 0
                ' is the date and element 1 is the reference text.
                tDDTList.Add(r("NUMERODDT"), r("DATADDT") & "|" & r("RIFERIMENTONUMERO"))
            Next

            If dettagliata Then

                For Each r As Generic.KeyValuePair(Of String, String) In tDDTList
                    ' Doubling the quotes escapes the key inside the filter literal. Rows added to
                    ' tClean below receive only 15 values, so their NUMERODDT stays DBNull and the
                    ' filter finds no match; each DDT key therefore gets exactly one header row.
                    If tClean.Select("NUMERODDT ='" & r.Key.Replace("'", "''") & "'").Length = 0 Then

                        ' Header row: NUMEROLINEA is DBNull, and DESCRIZIONE is "DOC N. <key> del
                        ' <date>". It is followed by " - " and the reference only when a reference
                        ' exists.
                        tClean.Rows.Add(DBNull.Value, _
                                        String.Empty, _
                                        String.Empty, _
                                        String.Empty, _
                                        "DOC N. " & r.Key & " del " & r.Value.Split("|")(0) & IIf(r.Value.Split("|")(1) = String.Empty, "", " - ") & r.Value.Split("|")(1), _
                                        String.Empty, _
                                        String.Empty, _
                                        String.Empty, _
                                        String.Empty, _
                                        String.Empty, _
                                        String.Empty, _
                                        String.Empty, _
                                        String.Empty, _
                                        String.Empty, _
                                        String.Empty)

                    End If

                    ' This DDT's lines follow its header in tFinal order. r2("NUMERODDT") holds a
                    ' string, so the comparison with the key is textual.
                    For Each r2 As DataRow In tFinal.Rows
                        If r.Key = r2("NUMERODDT") Then

                            tClean.Rows.Add(r2("NUMEROLINEA"), _
                                            r2("TIPOCESSIONE"), _
                                            r2("CODICETIPO"), _
                                            r2("CODICEVALORE"), _
                                            r2("DESCRIZIONE"), _
                                            r2("QUANTITA"), _
                                            r2("UNITAMISURA"), _
                                            r2("DATAINIZIO"), _
                                            r2("DATAFINE"), _
                                            r2("PREZZOUNITARIO"), _
                                            r2("VALSCMAG"), _
                                            r2("PREZZOTOTALE"), _
                                            r2("ALIQIVA"), _
                                            r2("NATURA_IVA"), _
                                            r2("TIPOVARIAZIONE"))

                        End If
                    Next

                Next

            Else

                For Each r As Generic.KeyValuePair(Of String, String) In tDDTList

                    Dim CostTot As Decimal = 0
                    For Each r2 As DataRow In tFinal.Rows
                        If r.Key = r2("NUMERODDT") Then
                            CostTot += SPCV(r2("PREZZOTOTALE"))
                        End If
                    Next

                    tClean.Rows.Add(DBNull.Value, _
                                        String.Empty, _
                                        String.Empty, _
                                        String.Empty, _
                                        "DOC N. " & r.Key & " del " & r.Value.Split("|")(0) & IIf(r.Value.Split("|")(1) = String.Empty, "", " - ") & r.Value.Split("|")(1), _
                                        String.Empty, _
                                        String.Empty, _
                                        String.Empty, _
                                        String.Empty, _
                                        String.Empty, _
                                        String.Empty, _
                                        CostTot.ToString, _
                                        String.Empty, _
                                        String.Empty, _
                                        String.Empty)
                Next

            End If

            ' The helper columns are dropped, so this path returns the same 15 columns as
            ' DettaglioLinee.
            result = tClean
            result.Columns.Remove("RIFERIMENTONUMERO")
            result.Columns.Remove("NUMERODDT")
            result.Columns.Remove("DATADDT")


        Catch ex As Exception
            ' The rows are cleared but the table is still returned, so callers receive a zero-row
            ' table instead of Nothing.
            If Not IsNothing(result) Then result.Clear()
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Builds one row per DatiRiepilogo element, with amounts passed through SPCV and the rate
    ''' suffixed with %. EsigibilitaIVA becomes the Description text of its AdE.EsigibilitaIVAType
    ''' member. An unknown code throws in Enum.Parse, and the catch returns the table emptied.
    ''' </summary>
    Public Function DatiRiepilogo() As DataTable
        Dim result As DataTable = Nothing

        Try
            result = New DataTable("ADE_FT_ORDINARIA_DATI_RIEPILOGO")
            With result
                .Columns.Add("ALIQUOTAIVA", GetType(String))
                .Columns.Add("NATURA_IVA", GetType(String))
                .Columns.Add("IMPONIBILEIMPORTO", GetType(String))
                .Columns.Add("IMPOSTA", GetType(String))
                .Columns.Add("ARROTONDAMENTO", GetType(String))
                .Columns.Add("ESIGIBILITA", GetType(String))
                .Columns.Add("RIF_NORMATIVO", GetType(String))
            End With

            Dim nList As XmlNodeList
            nList = _EDocumentoDOM.DocumentElement.SelectNodes("//FatturaElettronicaBody/DatiBeniServizi/DatiRiepilogo")
            For Each nNode As XmlNode In nList

                If nNode.HasChildNodes Then
                    Dim ALIQIVA As String = String.Empty
                    Dim NATURAIVA As String = String.Empty
                    Dim IMPONIBILEIMPORTO As String = String.Empty
                    Dim IMPOSTA As String = String.Empty
                    Dim ARROTONDAMENTO As String = String.Empty
                    Dim ESIGIBILITA As String = String.Empty
                    Dim RIFNORMATIVO As String = String.Empty

                    ' A repeated child overwrites the earlier one; missing children stay empty
                    ' strings.
                    For Each xNode As XmlNode In nNode.ChildNodes
                        If xNode.Name = "AliquotaIVA" Then ALIQIVA = xNode.InnerText
                        If xNode.Name = "Natura" Then NATURAIVA = xNode.InnerText
                        If xNode.Name = "ImponibileImporto" Then IMPONIBILEIMPORTO = xNode.InnerText
                        If xNode.Name = "Imposta" Then IMPOSTA = xNode.InnerText
                        If xNode.Name = "Arrotondamento" Then ARROTONDAMENTO = xNode.InnerText
                        If xNode.Name = "EsigibilitaIVA" Then ESIGIBILITA = xNode.InnerText
                        If xNode.Name = "RiferimentoNormativo" Then RIFNORMATIVO = xNode.InnerText
                    Next

                    ' Only non-empty codes are translated, because Enum.Parse rejects an empty
                    ' string. A member without a Description attribute comes back as its own name.
                    If ESIGIBILITA <> String.Empty Then ESIGIBILITA = descrizioneEnumerazione(DirectCast([Enum].Parse(GetType(AdE.EsigibilitaIVAType), ESIGIBILITA), AdE.EsigibilitaIVAType))

                    result.Rows.Add(SPCV(ALIQIVA) & "%", _
                                        NATURAIVA, _
                                        SPCV(IMPONIBILEIMPORTO), _
                                        SPCV(IMPOSTA), _
                                        SPCV(ARROTONDAMENTO), _
                                        ESIGIBILITA, _
                                        RIFNORMATIVO)

                End If

            Next

        Catch ex As Exception
            If Not IsNothing(result) Then result.Clear()
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Fills a dictionary with the keys ORDINE, CUP and CIG from DatiOrdineAcquisto. With no
    ''' IdDocumento it sets result to Nothing and still returns True. So True with Nothing means
    ''' there is no purchase order, while False means an exception occurred.
    ''' </summary>
    Public Function DatiOrdineAcquisto(ByRef result As Generic.Dictionary(Of String, String)) As Boolean
        Try
            result = Nothing

            ' A new dictionary on every call, so each of the three keys is added once and Add
            ' never meets a duplicate.
            result = New Generic.Dictionary(Of String, String)
            With result

                If IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaBody/DatiGenerali/DatiOrdineAcquisto/IdDocumento")) Then
                    result = Nothing
                    Return True
                Else
                    Dim _orderNumber As String = _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaBody/DatiGenerali/DatiOrdineAcquisto/IdDocumento").InnerText
                    .Add("ORDINE", _orderNumber)
                End If

                ' Each path is resolved on its first match in the whole document. With several
                ' DatiOrdineAcquisto blocks, CUP or CIG can come from a different block than
                ' IdDocumento when the first block lacks them.
                If IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaBody/DatiGenerali/DatiOrdineAcquisto/CodiceCUP")) Then
                    .Add("CUP", String.Empty)
                Else
                    Dim _codiceCUP As String = _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaBody/DatiGenerali/DatiOrdineAcquisto/CodiceCUP").InnerText
                    .Add("CUP", _codiceCUP)
                End If
                If IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaBody/DatiGenerali/DatiOrdineAcquisto/CodiceCIG")) Then
                    .Add("CIG", String.Empty)
                Else
                    Dim _codiceCIG As String = _EDocumentoDOM.DocumentElement.SelectSingleNode("//FatturaElettronicaBody/DatiGenerali/DatiOrdineAcquisto/CodiceCIG").InnerText
                    .Add("CIG", _codiceCIG)
                End If

            End With

            Return True

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the Description attribute text of an enum value's field, or the value's name when
    ''' the field has no such attribute. A value that is not a single named member, such as an
    ''' undefined number, has no field. GetCustomAttributes then throws, and the method returns an
    ''' empty string after TraceErr.
    ''' </summary>
    Public Shared Function descrizioneEnumerazione(ByVal EnumConstant As [Enum]) As String
        Dim result As String = String.Empty
        Try
            Dim fi As Reflection.FieldInfo = EnumConstant.GetType().GetField(EnumConstant.ToString())
            Dim attributi As System.ComponentModel.DescriptionAttribute() = DirectCast(fi.GetCustomAttributes(GetType(System.ComponentModel.DescriptionAttribute), False), System.ComponentModel.DescriptionAttribute())
            If attributi.Length > 0 Then
                result = attributi(0).Description
            Else
                result = EnumConstant.ToString()
            End If
        Catch ex As Exception
            result = String.Empty
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Set once Dispose has run, so repeated calls do nothing further.
    ''' </summary>
    Private disposedValue As Boolean ' Per rilevare chiamate ridondanti

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Questo codice è aggiunto da Visual Basic per implementare in modo corretto il modello Disposable.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Non modificare questo codice. Inserire il codice di pulitlura in Dispose(ByVal disposing As Boolean).
        Dispose(True)
        ' Tells the runtime not to run a finalizer for this object, since Dispose(True) has
        ' already run.
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
