' Holds identity, address, transmission, mailing, hosting and file-naming settings in public
' fields, and checks them before use. isOK walks the groups in a fixed order. Each check takes a
' named pattern from the shared _VG_ADE_dictOfRegex and matches it through IsValid. The first
' failed check writes a message into mancante and returns False. Optional groups are checked only
' when their _enabled flag is set, and three person flags pick between a denominazione check and a
' cognome/nome check. Clone makes a field-by-field copy, and Dispose only marks the object as
' disposed.
Imports System.Text.RegularExpressions
Imports System.Xml

' ****************************************************
'
'                  Classe ESCERCENTE 
'
' **************************************************
Public NotInheritable Class Esercente
    Implements IDisposable
    Implements ICloneable

    ''' <summary>
    ''' _codice is the only string field given an initial value; the others start as Nothing. isOK
    ''' reads Length or runs Regex.IsMatch on most of them, and both throw on Nothing. Callers must
    ''' therefore fill every checked string, using an empty string for optional ones, or isOK ends
    ''' in its Catch and returns False.
    ''' </summary>
    Public _codice As String = ""
    Public _default As Boolean = False
    ''' <summary>
    ''' True sends isOK down the denominazione check for the Dati Anagrafici area; False switches to
    ''' the cognome/nome check plus an optional codice fiscale check.
    ''' </summary>
    Public _personaGiuridica As Boolean = True
    Public _codiceAzienda As String
    Public _DA_paeseAssegnante As String
    Public _DA_codice As String
    Public _DA_cFiscale As String
    Public _DA_denominazione As String
    Public _DA_cognome As String
    Public _DA_nome As String
    Public _DA_titolo As String
    Public _DA_eoriCode As String
    ''' <summary>
    ''' isOK rejects the initial XXXX value, so a regime must be set explicitly before validation
    ''' can pass.
    ''' </summary>
    Public _DA_regimeFiscale As AdE.RegimeFiscaleType = AdE.RegimeFiscaleType.XXXX
    Public _DA_indirizzo As String
    Public _DA_comune As String
    Public _DA_numCivico As String
    Public _DA_cap As String
    Public _DA_prov As String
    Public _DA_nazione As String
    Public _DA_telefono As String
    Public _DA_mail As String
    Public _DA_fax As String
    Public _DA_Iban As String
    ''' <summary>
    ''' When this is False, isOK skips the whole REA block, so the REA strings may stay unset.
    ''' </summary>
    Public _REA_enabled As Boolean = False
    Public _REA_ufficioCode As String
    Public _REA_numero As String
    Public _REA_capSociale As String
    Public _REA_socioUnico As AdE.SocioUnicoType = AdE.SocioUnicoType.XX
    ''' <summary>
    ''' The initial XX value fails validation only while _REA_enabled is True.
    ''' </summary>
    Public _REA_statoLiquidazione As AdE.StatoLiquidazioneType = AdE.StatoLiquidazioneType.XX
    Public _FE_paeseAssegnante As String
    Public _FE_codice As String
    Public _FE_sezionale As String
    ''' <summary>
    ''' _FE_sezionale is optional; when it is non-empty it must match String20Type.
    ''' </summary>
    Public _FE_TipoSezionale As Boolean = True
    ''' <summary>
    ''' isOK requires this to be non-empty and at most 500 characters; Nothing also counts as empty.
    ''' </summary>
    Public _FE_PathFile As String
    ''' <summary>
    ''' This may be True only while _FE_cmbCartelle is still SA; any other folder mode with this set
    ''' fails validation.
    ''' </summary>
    Public _FE_DividiPathXgg As Boolean = False
    ''' <summary>
    ''' This gates the SO address checks in isOK; when it is False the _SO_ fields are ignored.
    ''' </summary>
    Public _SO_enabled As Boolean = False
    Public _SO_indirizzo As String
    Public _SO_comune As String
    Public _SO_numCivico As String
    Public _SO_cap As String
    Public _SO_prov As String
    Public _SO_nazione As String
    ''' <summary>
    ''' This picks denominazione versus cognome/nome for the RF block, which runs only when
    ''' _RF_enabled is set.
    ''' </summary>
    Public _RF_personaGiuridica As Boolean = True
    Public _RF_enabled As Boolean = False
    Public _RF_paeseAssegnante As String
    Public _RF_codice As String
    Public _RF_cFiscale As String
    Public _RF_denominazione As String
    Public _RF_cognome As String
    Public _RF_nome As String
    Public _RF_titolo As String
    Public _RF_eoriCode As String
    ''' <summary>
    ''' isOK rejects PEC and HO when both are enabled, so only one of the two sending modes can be
    ''' active.
    ''' </summary>
    Public _PEC_enabled As Boolean = False
    Public _PEC_mailEsercente As String
    Public _PEC_smtp As String
    ''' <summary>
    ''' The default 0 counts as missing once _PEC_enabled is True.
    ''' </summary>
    Public _PEC_porta As Integer
    Public _PEC_usr As String
    Public _PEC_pwd As String
    Public _PEC_BCCenabled As Boolean = False
    Public _PEC_mailADE As String
    Public _PEC_InviaIntermediario As Boolean = False
    Public _visible As Boolean = True
    ''' <summary>
    ''' This works like _personaGiuridica, but for the SE block, which runs only when _SE_enabled is
    ''' set.
    ''' </summary>
    Public _SE_personaGiuridica As Boolean = True
    Public _SE_enabled As Boolean = False
    Public _SE_paeseAssegnante As String
    Public _SE_codice As String
    Public _SE_cFiscale As String
    Public _SE_denominazione As String
    Public _SE_cognome As String
    Public _SE_nome As String
    Public _SE_titolo As String
    Public _SE_eoriCode As String
    Public _SEM_enabled As Boolean = False
    ''' <summary>
    ''' The initial XX value is rejected only when _SEM_enabled is True.
    ''' </summary>
    Public _SEM_tipoSoggetto As AdE.SoggettoEmittenteType = AdE.SoggettoEmittenteType.XX
    ''' <summary>
    ''' When this is set, isOK requires _HO_url, _HO_usr and _HO_pwd to be non-empty.
    ''' </summary>
    Public _HO_enabled As Boolean = False
    Public _HO_url As String
    Public _HO_usr As String
    Public _HO_pwd As String
    Public _HO_iv As String
    Public _HO_azienda As String
    Public _FE_telefono As String
    Public _FE_mail As String
    ''' <summary>
    ''' The default SA is the only folder mode that allows _FE_DividiPathXgg.
    ''' </summary>
    Public _FE_cmbCartelle As A213_Esercente.A213_gestioneCartelle = A213_Esercente.A213_gestioneCartelle.SA
    ''' <summary>
    ''' This must match StringCodNameFileType and then pass the A/B range checks at the end of isOK.
    ''' </summary>
    Public _NF_codNomeFile As String
    Public _TMP_iban As String
    Public _TMP_sezionale As String
    Public _corrente As Boolean = False

    ''' <summary>
    ''' Returns True only when every enabled group passes. On the first failure it puts a readable
    ''' reason in mancante and returns False. mancante is left as the caller passed it when True is
    ''' returned or when an exception is caught.
    ''' </summary>
    Public Function isOK(ByRef mancante As String) As Boolean


        ' Any exception inside, for example Length on a field still Nothing, is logged by the
        ' Catch. The function then ends without a Return, so VB yields the default Boolean False.
        Try

            ' ****************************************** AREA DATI ANAGRAFICI *******************************************

            If Not IsValid(_DA_paeseAssegnante, _VG_ADE_dictOfRegex("NazioneType")) Then
                mancante = "Formato Paese assegnante in Area Dati Anagrafici non corretto"
                Return False
            End If

            ' A company must have a denominazione matching String80LatinType; the name fields are
            ' not read on this path.
            If _personaGiuridica Then
                If Not IsValid(_DA_denominazione, _VG_ADE_dictOfRegex("String80LatinType")) Then
                    mancante = "Area Dati Anagrafici: Denominazione Mancante o errata"
                    Return False
                End If
            End If

            ' For an IT company with _VG_ADE_forzaControlloPIVA set, _DA_codice must match the
            ' Piva pattern. Without that flag, or for another country, any non-empty value is
            ' accepted.
            If _personaGiuridica Then
                If _DA_paeseAssegnante = "IT" Then
                    If _VG_ADE_forzaControlloPIVA Then
                        If Not IsValid(_DA_codice, _VG_ADE_dictOfRegex("Piva")) Then
                            mancante = "Area Dati Anagrafici: Codice Errato"
                            Return False
                        End If
                    Else
                        ' This checks only Length with no Trim, so a single space passes here,
                        ' unlike the SE block, which trims.
                        If _DA_codice.Length = 0 Then
                            mancante = "Area Dati Anagrafici: Codice Errato"
                            Return False
                        End If
                    End If
                Else
                    If _DA_codice.Length = 0 Then
                        mancante = "Area Dati Anagrafici: Codice Errato"
                        Return False
                    End If
                End If
            End If

            ' A private person needs both cognome and nome to match String60LatinType; the codice
            ' fiscale is checked only if one is given.
            If Not _personaGiuridica Then
                If Not IsValid(_DA_cognome, _VG_ADE_dictOfRegex("String60LatinType")) OrElse
                   Not IsValid(_DA_nome, _VG_ADE_dictOfRegex("String60LatinType")) Then
                    mancante = "Area Dati Anagrafici Mancanti o errati : Nome-Cognome"
                    Return False
                End If

                ' An empty codice fiscale is allowed. A Nothing value throws on Length and ends in
                ' the Catch instead.
                If _DA_cFiscale.Length > 0 Then
                    If Not IsValid(_DA_cFiscale, _VG_ADE_dictOfRegex("CodiceFiscaleType")) Then
                        mancante = "Area Dati Anagrafici Mancanti o errati : CodiceFiscale"
                        Return False
                    End If
                End If

            End If

            ' All three conditions share one message, so mancante does not say which of regime,
            ' indirizzo or comune failed.
            If _DA_regimeFiscale = AdE.RegimeFiscaleType.XXXX OrElse
               Not IsValid(_DA_indirizzo, _VG_ADE_dictOfRegex("String60LatinType")) OrElse
               Not IsValid(_DA_comune, _VG_ADE_dictOfRegex("String60LatinType")) Then
                mancante = "Area Dati Anagrafici incompleta o errata : Regime Fiscale o indirizzo o comune"
                Return False
            End If

            If _DA_titolo.Length > 0 Then
                If Not IsValid(_DA_titolo, _VG_ADE_dictOfRegex("TitoloType")) Then
                    mancante = "Area Dati Anagrafici incompleta o errata : Titolo"
                    Return False
                End If
            End If

            ' EORI codes are checked only for a minimum of 13 characters when present. For
            ' example, a 12-character code fails and an empty one passes.
            If _DA_eoriCode.Length > 0 Then
                If _DA_eoriCode.Length < 13 Then
                    mancante = "Area Dati Anagrafici incompleta o errata : EoriCode"
                    Return False
                End If
            End If

            ' *******************  AREA DATI ANAGRAFICI      ********************

            If Not IsValid(_DA_nazione, _VG_ADE_dictOfRegex("NazioneType")) Then
                mancante = "Area Dati Anagrafici incompleta o errata : Nazione"
                Return False
            End If

            ' The provincia is required only for an Italian address; for other nations _DA_prov is
            ' not examined.
            If _DA_nazione = "IT" Then
                If Not IsValid(_DA_prov, _VG_ADE_dictOfRegex("ProvinciaType")) Then
                    mancante = "Area Dati Anagrafici incompleta o errata : Provincia"
                    Return False
                End If
            End If

            If _DA_numCivico.Length > 0 Then
                If Not IsValid(_DA_numCivico, _VG_ADE_dictOfRegex("NumeroCivicoType")) Then
                    mancante = "Area Dati Anagrafici incompleta o errata : NumCivico"
                    Return False
                End If
            End If

            ' The CAP has no empty-skip guard, so it must match CAPType for every nation.
            If Not IsValid(_DA_cap, _VG_ADE_dictOfRegex("CAPType")) Then
                mancante = "Area Dati Anagrafici incompleta o errata : CAP"
                Return False
            End If

            ' IBAN, telephone and fax follow the same rule: empty skips the check, and any other
            ' value must match its pattern.
            If _DA_Iban.Length > 0 Then
                If Not IsValid(_DA_Iban, _VG_ADE_dictOfRegex("IbanType")) Then
                    mancante = "Area Dati Anagrafici incompleta o errata : Iban"
                    Return False
                End If
            End If

            If _DA_telefono.Length > 0 Then
                If Not IsValid(_DA_telefono, _VG_ADE_dictOfRegex("TelFaxType")) Then
                    mancante = "Area Contatti Anagrafici errata : Tel"
                    Return False
                End If
            End If

            If _DA_fax.Length > 0 Then
                If Not IsValid(_DA_fax, _VG_ADE_dictOfRegex("TelFaxType")) Then
                    mancante = "Area Contatti Anagrafici errata : Fax"
                    Return False
                End If
            End If

            If _DA_mail.Length > 0 Then
                ' The length bounds are checked before the format, so a 6-character address fails
                ' with the length message even if its shape is valid.
                If _DA_mail.Length < 7 OrElse _DA_mail.Length > 256 Then
                    mancante = "Area Contatti Anagrafici errata : Lunghezza Mail"
                    Return False
                End If

                If Not IsValid(_DA_mail, _VG_ADE_dictOfRegex("Mail")) Then
                    mancante = "Area Contatti Anagrafici errata : Mail"
                    Return False
                End If
            End If

            ' ********************* AREA DATI TRASMISSIONE  *************************

            If Not IsValid(_FE_paeseAssegnante, _VG_ADE_dictOfRegex("NazioneType")) Then
                mancante = "Area Dati Trasmissione : ID Paese Assegnante non completo o errato"
                Return False
            End If

            ' For IT the transmission code must match CodiceFiscaleType; for any other country
            ' only non-emptiness is required.
            If _FE_paeseAssegnante = "IT" Then
                If Not IsValid(_FE_codice, _VG_ADE_dictOfRegex("CodiceFiscaleType")) Then
                    mancante = "Area Dati Trasmissione : ID Codice non completo o errato"
                    Return False
                End If
            Else
                If _FE_codice.Length = 0 Then
                    mancante = "Area Dati Trasmissione : ID Codice non completo"
                    Return False
                End If
            End If


            ' In VB string comparison Nothing equals String.Empty, so a Nothing sezionale skips
            ' the regex instead of throwing.
            If _FE_sezionale <> String.Empty Then
                If Not IsValid(_FE_sezionale, _VG_ADE_dictOfRegex("String20Type")) Then
                    mancante = "Area Dati Trasmissione : Sezionale non Valido"
                    Return False
                End If
            End If

            ' ********************* AREA DATI REA       ***************************************

            If _REA_enabled Then
                ' All four REA conditions share one message. _REA_ufficioCode is matched against
                ' the provincia pattern, and the capital against Amount2DecimalType.
                If Not IsValid(_REA_numero, _VG_ADE_dictOfRegex("String20Type")) _
                    OrElse Not IsValid(_REA_ufficioCode, _VG_ADE_dictOfRegex("ProvinciaType")) _
                    OrElse Not IsValid(_REA_capSociale, _VG_ADE_dictOfRegex("Amount2DecimalType")) _
                    OrElse _REA_statoLiquidazione = AdE.StatoLiquidazioneType.XX Then
                    mancante = "Area Dati Rea incompleta o errata "
                    Return False
                End If
            End If

            ' ********************* AREA DATI STABILE ORGANIZZAZIONE *********************

            If _SO_enabled Then
                ' Indirizzo, comune and provincia are mandatory for this block whatever
                ' _SO_nazione holds.
                If Not IsValid(_SO_indirizzo, _VG_ADE_dictOfRegex("String60LatinType")) OrElse
                   Not IsValid(_SO_comune, _VG_ADE_dictOfRegex("String60LatinType")) OrElse
                   Not IsValid(_SO_prov, _VG_ADE_dictOfRegex("ProvinciaType")) Then
                    mancante = "Area Dati Stabile Organizzazione incompleta o errata"
                    Return False
                End If

                If Not IsValid(_SO_cap, _VG_ADE_dictOfRegex("CAPType")) OrElse
                   _DA_nazione.Length <> 2 Then
                    mancante = "Area Dati Stabile Organizzazione incompleta o errata : CAP"
                    Return False
                End If


                If _SO_numCivico.Length > 0 Then
                    If Not IsValid(_SO_numCivico, _VG_ADE_dictOfRegex("NumeroCivicoType")) Then
                        mancante = "Area Dati Stabile Organizzazione incompleta o errata : NumCivico"
                        Return False
                    End If
                End If

                ' The SO nation must be a valid NazioneType even though the address fields were
                ' already checked above.
                If Not IsValid(_SO_nazione, _VG_ADE_dictOfRegex("NazioneType")) Then
                    mancante = "Area Dati Stabile Organizzazione incompleta o errata : Nazione"
                    Return False
                End If

                If _SO_nazione = "IT" Then
                    If Not IsValid(_SO_prov, _VG_ADE_dictOfRegex("ProvinciaType")) Then
                        mancante = "Area Dati Stabile Organizzazione incompleta o errata : Provincia"
                        Return False
                    End If
                End If

            End If

            ' ********************* AREA DATI RAPPRESENTANTE FISCALE *************************

            If _RF_enabled Then
                ' Same company/person split as the Dati Anagrafici area, driven by
                ' _RF_personaGiuridica.
                If _RF_personaGiuridica Then
                    If Not IsValid(_RF_denominazione, _VG_ADE_dictOfRegex("String80LatinType")) Then
                        mancante = "Area Dati Rappresentante Fiscale incompleta o errata : Denominazione"
                        Return False
                    End If
                Else
                    If Not IsValid(_RF_cognome, _VG_ADE_dictOfRegex("String60LatinType")) OrElse
                       Not IsValid(_RF_nome, _VG_ADE_dictOfRegex("String60LatinType")) Then
                        mancante = "Area Dati Rappresentante Fiscale incompleta o errata : Nome-Cognome"
                        Return False
                    End If

                    ' The <> String.Empty test treats Nothing as empty, so an unset RF codice
                    ' fiscale is skipped rather than throwing.
                    If _RF_cFiscale <> String.Empty Then
                        If Not IsValid(_RF_cFiscale, _VG_ADE_dictOfRegex("CodiceFiscaleType")) Then
                            mancante = "Area Dati Rappresentante Fiscale incompleta o errata : CodFiscale"
                            Return False
                        End If
                    End If
                End If


                If Not IsValid(_RF_paeseAssegnante, _VG_ADE_dictOfRegex("NazioneType")) Then
                    mancante = "Area Dati Rappresentante Fiscale incompleta o errata : Nazione"
                    Return False
                End If
                ' Same codice rule as _DA_codice: the Piva regex applies only for IT with the
                ' global flag set; otherwise only non-empty is required.
                If _RF_paeseAssegnante = "IT" Then
                    If _VG_ADE_forzaControlloPIVA Then
                        If Not IsValid(_RF_codice, _VG_ADE_dictOfRegex("Piva")) Then
                            mancante = "Area Dati Rappresentante Fiscale incompleta o errata : ID.Codice"
                            Return False
                        End If
                    Else
                        If _RF_codice.Length = 0 Then
                            mancante = "Area Dati Rappresentante Fiscale incompleta o errata : ID.Codice"
                            Return False
                        End If
                    End If
                Else
                    If _RF_codice.Length = 0 Then
                        mancante = "Area Dati Rappresentante Fiscale incompleta o errata : ID.Codice"
                        Return False
                    End If
                End If

                If _RF_titolo.Length > 0 Then
                    If Not IsValid(_RF_titolo, _VG_ADE_dictOfRegex("TitoloType")) Then
                        mancante = "Area Dati Rappresentante Fiscale incompleta o errata : Titolo"
                        Return False
                    End If
                End If

                ' Same 13-character minimum as the other EORI checks; empty passes.
                If _RF_eoriCode.Length > 0 Then
                    If _RF_eoriCode.Length < 13 Then
                        mancante = "Area Dati Rappresentante Fiscale incompleta o errata : Codice Eori"
                        Return False
                    End If
                End If
            End If

            ' ********************* AREA INVIO   *************************************

            If _PEC_enabled Then
                ' A port of 0 or an empty SMTP server, user or password rejects the sending
                ' settings; the values are otherwise not checked.
                If _PEC_porta = 0 OrElse
                    _PEC_pwd.Length = 0 OrElse
                    _PEC_smtp.Length = 0 OrElse
                    _PEC_usr.Length = 0 Then
                    mancante = "Area Dati Invio: Dati Incompleti o errati"
                    Return False
                End If

                ' Both addresses must be 7 to 256 characters long; only after that is each matched
                ' against the Mail pattern.
                If _PEC_mailADE.Length > 256 OrElse _PEC_mailEsercente.Length > 256 OrElse _PEC_mailADE.Length < 7 OrElse _PEC_mailEsercente.Length < 7 Then
                    mancante = "Lunghezza PEC errata"
                    Return False
                End If

                If Not IsValid(_PEC_mailADE, _VG_ADE_dictOfRegex("Mail")) Then
                    mancante = "Formato indirizzo Email PEC AdE non valido"
                    Return False
                End If

                If Not IsValid(_PEC_mailEsercente, _VG_ADE_dictOfRegex("Mail")) Then
                    mancante = "Formato indirizzo Email PEC Esercente non valido"
                    Return False
                End If
            End If

            ' ********************* AREA DATI TERZO INTERMEDIARIO O SOGGETTO EMITTENTE  *************************

            If _SE_enabled Then
                ' Same company/person split again, driven by _SE_personaGiuridica.
                If _SE_personaGiuridica Then
                    If Not IsValid(_SE_denominazione, _VG_ADE_dictOfRegex("String80LatinType")) Then
                        mancante = "Area Dati TerzoIntermediarioOsoggettoEmittente incompleta o errata : Denominazione"
                        Return False
                    End If
                Else
                    If Not IsValid(_SE_cognome, _VG_ADE_dictOfRegex("String60LatinType")) OrElse
                       Not IsValid(_SE_nome, _VG_ADE_dictOfRegex("String60LatinType")) Then
                        mancante = "Area Dati TerzoIntermediarioOsoggettoEmittente incompleta o errata : Nome-Cognome"
                        Return False
                    End If

                    If _SE_cFiscale <> String.Empty Then
                        If Not IsValid(_SE_cFiscale, _VG_ADE_dictOfRegex("CodiceFiscaleType")) Then
                            mancante = "Area Dati TerzoIntermediarioOsoggettoEmittente incompleta o errata : CodFiscale"
                            Return False
                        End If
                    End If
                End If

                If Not IsValid(_SE_paeseAssegnante, _VG_ADE_dictOfRegex("NazioneType")) Then
                    mancante = "Area Dati TerzoIntermediarioOsoggettoEmittente incompleta o errata : Nazione"
                    Return False
                End If
                If _SE_paeseAssegnante = "IT" Then
                    If _VG_ADE_forzaControlloPIVA Then
                        If Not IsValid(_SE_codice, _VG_ADE_dictOfRegex("Piva")) Then
                            mancante = "Area Dati TerzoIntermediarioOsoggettoEmittente incompleta o errata : ID.Codice"
                            Return False
                        End If
                    Else
                        ' Trim is applied here, so a codice made only of spaces fails in this
                        ' block but would pass the DA and RF checks.
                        If _SE_codice.Trim.Length = 0 Then
                            mancante = "Area Dati TerzoIntermediarioOsoggettoEmittente incompleta o errata : ID.Codice"
                            Return False
                        End If
                    End If
                Else
                    If _SE_codice.Trim.Length = 0 Then
                        mancante = "Area Dati TerzoIntermediarioOsoggettoEmittente incompleta o errata : ID.Codice"
                        Return False
                    End If
                End If

                If _SE_titolo.Length > 0 Then
                    If Not IsValid(_SE_titolo, _VG_ADE_dictOfRegex("TitoloType")) Then
                        mancante = "Area Dati TerzoIntermediarioOsoggettoEmittente incompleta o errata : Titolo"
                        Return False
                    End If
                End If

                ' Same EORI length rule as the other blocks.
                If _SE_eoriCode.Length > 0 Then
                    If _SE_eoriCode.Length < 13 Then
                        mancante = "Area Dati TerzoIntermediarioOsoggettoEmittente incompleta o errata : Codice Eori"
                        Return False
                    End If
                End If

            End If

            ' ********************* AREA DATI SOGGETTO EMITTENTE  *************************

            If _SEM_enabled Then
                ' The XX default counts as "not chosen" and fails only when _SEM_enabled is True.
                If _SEM_tipoSoggetto = AdE.SoggettoEmittenteType.XX Then
                    mancante = "Area Dati SoggettoEmittente errata"
                    Return False
                End If
            End If

            ' ********************* AREA DATI INDIRIZZI MAIL  *************************
            If _FE_mail.Length > 0 Then
                ' The transmitter mail has a 7-character minimum but no 256 upper bound, unlike
                ' _DA_mail.
                If _FE_mail.Length < 7 Then
                    mancante = "Lunghezza indirizzo Email Trasmittente non valido"
                    Return False
                End If
                If Not IsValid(_FE_mail, _VG_ADE_dictOfRegex("Mail")) Then
                    mancante = "Formato indirizzo Email Trasmittente non valido"
                    Return False
                End If
            End If

            ' The transmitter telephone uses the same TelFaxType pattern as _DA_telefono, and
            ' empty skips it.
            If _FE_telefono.Length > 0 Then
                If Not IsValid(_FE_telefono, _VG_ADE_dictOfRegex("TelFaxType")) Then
                    mancante = "Formato numero Telefono Trasmittente non valido"
                    Return False
                End If
            End If


            ' ********************* AREA ABILITAZIONE HOSTING   *************************************************************

            If _HO_enabled AndAlso _PEC_enabled Then
                ' This runs before the HO field checks, so with both modes on, mancante reports
                ' the conflict rather than missing HO data.
                mancante = "E' possibile attivare solo un tipo di invio Automatico"
                Return False
            End If

            If _HO_enabled Then
                If _HO_pwd.Length = 0 OrElse
                    _HO_url.Length = 0 OrElse
                    _HO_usr.Length = 0 Then
                    mancante = "Area Dati Hosting: Dati Incompleti o errati"
                    Return False
                End If
            End If


            ' Per-day splitting is accepted only with folder mode SA. For example, any other mode
            ' with _FE_DividiPathXgg True fails here.
            If _FE_cmbCartelle <> A213_Esercente.A213_gestioneCartelle.SA AndAlso _FE_DividiPathXgg Then
                mancante = "Area Gestione File: La suddivisione per giorni è possibile solo con l'opzione UNICA CARTELLA"
                Return False
            End If

            ' = String.Empty is also True for Nothing, and OrElse then skips the Length read, so
            ' an unset path fails cleanly here.
            If _FE_PathFile = String.Empty OrElse
                 _FE_PathFile.Length > 500 Then
                mancante = "Area Gestione File: Cartella non valida o percorso troppo lungo"
                Return False
            End If


            ' The format check runs first; the two range checks below then read the two characters
            ' after the first letter as a number.
            If Not IsValid(_NF_codNomeFile, _VG_ADE_dictOfRegex("StringCodNameFileType")) Then
                mancante = "Area Gestione File: Il Codice Nome File XML deve essere di 3 Chr senza spazi, valori ammessi da A01 a B15"
                Return False
            End If

            ' An A code with digits 00 is rejected. For example, "A00" gives CInt("00") = 0 and
            ' fails, while "A01" gives 1 and passes.
            If _NF_codNomeFile.StartsWith("A") AndAlso CInt(_NF_codNomeFile.Substring(1, 2)) = 0 Then
                mancante = "Area Gestione File: Il Codice Nome File XML deve essere di 3 Chr senza spazi, valori ammessi da A01 a B15"
                Return False
            End If

            ' A B code above 15 is rejected. For example, "B16" gives 16 and fails, while "B15"
            ' gives 15 and passes; codes starting with other letters skip both range checks.
            If _NF_codNomeFile.StartsWith("B") AndAlso CInt(_NF_codNomeFile.Substring(1, 2)) > 15 Then
                mancante = "Area Gestione File: Il Codice Nome File XML deve essere di 3 Chr senza spazi, valori ammessi da A01 a B15"
                Return False
            End If




            ' Reached only when no earlier check returned, so every enabled group has passed.
            Return True

        Catch ex As Exception
            ' The error goes to the shared logger with _VG_errRoot and _VG_errMode; mancante gets
            ' no message on this path.
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
        End Try

    End Function


    ''' <summary>
    ''' MemberwiseClone copies every field value. Since all fields here are strings, enums, Booleans
    ''' or an Integer, edits to the copy do not change the original. The result is an Object, so
    ''' callers cast it back to Esercente.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Try
            Return Me.MemberwiseClone
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Uses the static Regex.IsMatch, so the pattern matches anywhere in value unless it carries
    ''' its own anchors. A Nothing value throws ArgumentNullException, and a malformed pattern
    ''' throws ArgumentException; both are rethrown into isOK's Catch.
    ''' </summary>
    Private Function IsValid(ByRef value As String, _
                     ByVal pattern As String) As Boolean

        Try
            Return Regex.IsMatch(value, pattern)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

#Region " IDisposable Support "
    ' Per rilevare chiamate ridondanti
    Private disposedValue As Boolean
    ''' <summary>
    ''' No resources are released; the method only sets disposedValue, so calling it more than once
    ''' has no extra effect.
    ''' </summary>
    Protected Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then

        End If
        Me.disposedValue = True
    End Sub
    ''' <summary>
    ''' Calls Dispose(True) and then tells the garbage collector to skip finalization for this
    ''' instance.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region


End Class
