' Keeps the signed-in operator as process-wide shared state and reads and writes that operator's
' permissions and per-workstation settings through stored procedures. LOGIN checks the credentials
' and, unless only a check is asked for, fills the shared code, name, password and type fields and
' the permission structure. GETFULL_tipologiaOperatore builds that structure by starting from
' GETEMPTY_tipologiaOperatore and copying one column per flag. LOGIN_BY_BARCODE and
' LOGIN_BY_CODOPERATORE only look up a user name and password pair, leaving the shared state
' alone. GET_ImpostazioniPostazione, SET_ImpostazioniPostazione and gestioneConsumi key their
' calls on the _codice stored by the last successful full LOGIN. Each database method opens its
' own SqlConnection from GestioneDB.CNS and releases it before returning.
Imports System.Data.SqlClient

''' <summary>
''' Only shared members are declared, so the class works as a single operator session for the whole
''' process, and its values last until another full LOGIN overwrites them.
''' </summary>
Public NotInheritable Class Operatore

#Region "Strutture"

    ''' <summary>
    ''' One Boolean per permission flag of an operator type, plus its code and description. Each
    ''' flag has a column of the same name in the result of
    ''' SP_SELECT_FULL_TIPOLOGIAOPERATORE_FROM_CODICE. Adding a flag means declaring it here,
    ''' copying it in GETFULL_tipologiaOperatore and clearing it in GETEMPTY_tipologiaOperatore; if
    ''' the procedure does not return the column, the reader lookup throws at login.
    ''' </summary>
    Public Structure _tipologiaOperatore
        ''' <summary>
        ''' Filled from the code passed to GETFULL_tipologiaOperatore, not from a column, and only
        ''' when at least one row comes back; otherwise it stays an empty string.
        ''' </summary>
        Public codice As String
        ''' <summary>
        ''' Read from the DENOMINAZIONE column by implicit string conversion, so a NULL description
        ''' throws and aborts the whole permission load.
        ''' </summary>
        Public denominazione As String
        Public MAIN_ANAGRAFICHE As Boolean
        Public MAIN_VENDITA As Boolean
        Public MAIN_DOCUMENTI As Boolean
        Public TASTO_REGISTRATORI As Boolean
        Public TASTO_ARTICOLI As Boolean
        Public TASTO_CODICEABARRE As Boolean
        Public TASTO_CONFEZIONI As Boolean
        Public TASTO_GIACENZE As Boolean
        Public TASTO_MARCHE As Boolean
        Public VENDITA_MODIFICA_PREZZO As Boolean
        Public TASTO_MULTILISTINI As Boolean
        Public TASTO_BANCHE As Boolean
        Public TASTO_CATEGORIE As Boolean
        Public TASTO_VALUTE As Boolean
        Public TASTO_GRUPPI As Boolean
        Public TASTO_GRUPPITOUCH As Boolean
        Public TASTO_TIPIDIPAGAMENTO As Boolean
        Public TASTO_SETTORI As Boolean
        Public TASTO_ORDINI As Boolean
        Public TASTO_ORDINI_RICEVUTI As Boolean
        Public TASTO_FORNITORI As Boolean
        Public TASTO_CLIENTI As Boolean
        Public TASTO_TIPOLOGIECLIENTI As Boolean
        Public TASTO_OPERATORI As Boolean
        Public TASTO_TIPOLOGIEOPERATORI As Boolean
        Public TASTO_VETTORI As Boolean
        Public TASTO_EMITTENTIBUONIPASTO As Boolean
        Public TASTO_DISTRIBUTORIEDICOLA As Boolean
        Public TASTO_CARDS As Boolean
        Public TASTO_TURNI As Boolean
        Public TASTO_ARTICOLIFORNITORI As Boolean
        Public TASTO_SITUAZIONEARTICOLI As Boolean
        Public TASTO_DOCUMENTIFISCALI As Boolean
        Public TASTO_BARCODES As Boolean
        Public TASTO_FATTUREDIFFERITE As Boolean
        Public VENDITA_CAMBIOTURNO As Boolean
        Public VENDITA_SCONTO As Boolean
        Public VENDITA_VENDITAACLIENTI As Boolean
        Public VENDITA_OPERATORIINVENDITA As Boolean
        Public VENDITA_RESTO As Boolean
        Public AUTOCONSUMO As Boolean
        Public ARTICOLI_PREZZOACQUISTO As Boolean
        Public ARTICOLI_PREZZOVENDITA As Boolean
        Public ARTICOLI_UNITAMISURE As Boolean
        Public ARTICOLI_PARAMETRIRIORDINO As Boolean
        Public ARTICOLI_QTAARTICOLO As Boolean
        Public ARTICOLI_INSERISCI As Boolean
        Public ARTICOLI_ELIMINA As Boolean
        '------------------------------------
        Public ORDINI_TABCOMPILAZIONE As Boolean
        Public ORDINI_TABRICEZIONE As Boolean
        Public ORDINI_TABEVASI As Boolean
        Public ORDINI_TABDASALDARE As Boolean
        '------------------------------------
        Public ORDINI_TABCOMPILAZIONE_INSERIMENTOARTICOLI As Boolean
        Public ORDINI_TABRICEZIONE_INSERIMENTOARTICOLI As Boolean
        Public ORDINI_TABEVASI_INSERIMENTOARTICOLI As Boolean
        Public ORDINI_TABDASALDARE_INSERIMENTOARTICOLI As Boolean
        '-----------------------------
        Public VENDITA_BLOCCATOUCH As Boolean
        Public TASTO_EDICOLA As Boolean
        '+ PHOTOEURO 3
        Public TASTO_PHOTOEURO3 As Boolean

        Public TASTO_BACKUP As Boolean
        Public TASTO_ESPORTAZIONESIGLA As Boolean
        Public TASTO_STATISTICHE As Boolean
        Public TASTO_STAMPE As Boolean
        '+ PREORDINI
        Public TASTO_FATTURAZIONEBUONIPASTO As Boolean
        Public TASTO_ORDINIINTERNI As Boolean
        '+ FILTRI STATISTICHE
        Public STATISTICHE_FILTRO_FATTURE_EMESSE As Boolean
        Public STATISTICHE_FILTRO_FIDELITY As Boolean
        Public STATISTICHE_FILTRO_GIACENZE As Boolean
        Public STATISTICHE_FILTRO_LETTORE_BIOMETRICO As Boolean
        Public STATISTICHE_FILTRO_MARGINI As Boolean
        Public STATISTICHE_FILTRO_MOVIMENTI As Boolean
        Public STATISTICHE_FILTRO_ORDINI_FRN_ESTERNO As Boolean
        Public STATISTICHE_FILTRO_ORDINI_FRN_INTERNO As Boolean
        Public STATISTICHE_FILTRO_RESI As Boolean
        Public STATISTICHE_FILTRO_VENDITE As Boolean
        '+ FORM VENDITA
        Public VENDITA_VENDITA_LIBERA As Boolean
        Public VENDITA_VENDITA_VALORE As Boolean
        '+ FORM CHIUSURE FISCALI
        Public FORM_CHIUSURE_FISCALI As Boolean
        '+ FORM FUNZIONI SAFEPAY
        Public SAFEPAY_FORM_FUNZIONI As Boolean
        Public SAFEPAY_FORM_FUNZIONI_TASTO_PRELIEVO As Boolean
        Public SAFEPAY_FORM_FUNZIONI_TASTO_CARICO As Boolean
        Public SAFEPAY_FORM_FUNZIONI_TASTO_CASSETTO As Boolean
        '+ Toolbar principale
        Public PRINCIPALE_CONSENTI_MINIMIZZA As Boolean
        Public PRINCIPALE_CONSENTI_CHIUDI As Boolean

        Public STATISTICHE_FILTRO_OPERATORI As Boolean

        Public GLORYCASH_POWER As Boolean

        ' Rimuovere articoli precedentemente inseriti da uno scontrino
        Public SCONTRINO_RESOSUSINGOLO As Boolean

        '+ RISTO
        Public RISTO_ELIMINA_TAVOLO As Boolean

        '+ Fidelity
        Public FIDELITY_TASTO_CARICA_CARD As Boolean

        '+ Casjlogy
        Public CASHLOGY_FUNZIONI As Boolean

        '+ripristino articoli ordini
        Public ORDINI_NEW_RIPRISTINA_ORDINI As Boolean

        Public SCONTRINO_ELIMINARIGACONTO As Boolean
        Public CASHLOGY_ABILITA_STATUS As Boolean

        Public CASHLOGY_ABILITA_ADDCHANGE As Boolean
        Public CASHLOGY_ABILITA_ADDCHANGEONECENT As Boolean
        Public CASHLOGY_ABILITA_REMOVECASH As Boolean
        Public CASHLOGY_ABILITA_REMOVESTACKER As Boolean
        Public CASHLOGY_ABILITA_COMPLETEEMPTY As Boolean

        Public CASHLOGY_ABILITA_GIVECHANGE As Boolean
        Public CASHLOGY_ABILITA_CLOSETILLFLOAT As Boolean
        Public CASHLOGY_ABILITA_SEELOG As Boolean
        Public CASHLOGY_ABILITA_SETTHECOINTOZERO As Boolean
        Public CASHLOGY_ABILITA_STATISTICS As Boolean
        Public CASHLOGY_ABILITA_SCREENONTOP As Boolean
        Public CASHLOGY_ABILITA_MAINTENANCE As Boolean

        Public CASHLOGY_CAMBIO_ABILITAEMISSIONE As Boolean
        Public CASHLOGY_CAMBIO_SEESECONDSCREEN As Boolean
        Public CASHLOGY_CAMBIO_ACCEPTBUTTON As Boolean
        Public CASHLOGY_CAMBIO_PARTIALCHARGING As Boolean 'CHECK SOLAMENTE -CARICAMENTO PARZIALE DA RIEMPIRE IN POSTAZIONI
        Public CASHLOGY_CAMBIO_INTRODUCECENTSMANUALLY As Boolean 'INSERISCI MONETE DA RESTITUIRE MANUALMENTE
        Public CASHLOGY_CAMBIO_MANUALDEPOSITBUTTON As Boolean 'PULSANTE DEPOSITO MANUALE

        ' CASHLOGY 2 ---------------------------------------
        '+ cash2
        Public CASHKEEPER_FUNZIONI As Boolean
        Public CASHKEEPER_EMISSIONE As Boolean

        Public CASHKEEPER_RESET As Boolean
        Public CASHKEEPER_CONFIGURAZIONI As Boolean
        Public CASHKEEPER_RESET1C As Boolean
        Public CASHKEEPER_TRASFERIMENTO As Boolean
        Public CASHKEEPER_CASSETTO As Boolean
        Public CASHKEEPER_VEDICONTENUTO As Boolean

        ' GLORY CASH EVO
        Public GLORYCASHEVO_FUNZIONI As Boolean
        Public GLORYCASHEVO_INVENTARIO As Boolean
        Public GLORYCASHEVO_PRELIEVO As Boolean
        Public GLORYCASHEVO_DEPOSITO As Boolean
        Public GLORYCASHEVO_CAMBIO As Boolean
        Public GLORYCASHEVO_MANUTENZIONE As Boolean
        Public GLORYCASHEVO_ARCHIVIAZIONE As Boolean
        Public GLORYCASHEVO_VENDITA_INVENTARIO As Boolean
        Public GLORYCASHEVO_VENDITA_EMISSIONE As Boolean

        '+ECFV8: Tipo chiusura in Principale
        Public CHIUSURE_FLAG_TIPO_CHIUSURE As Boolean
        '+ECFV8: Imposta operatore e cliente sessione
        Public SCONTRINO_IMPOSTA_OPERATORE_CONTO As Boolean
        '+Chiusure customizzate
        Public CHIUSURE_CUSTOMIZED As Boolean

        Public SAFEPAY_FORM_FUNZIONI_TASTO_USCITA_CONTANTE As Boolean

        Public SAFEPAY_VENDITA_VISUALIZZA_TOTALE As Boolean
        Public VENDITA_CHIUSURA_CONTO As Boolean
        Public SCONTRINO_ELIMINA_DOPO_COMANDA As Boolean
        Public SCONTRINO_IMPOSTA_QTA As Boolean
        Public SCONTRINO_IMPOSTA_QTA_DOPO_COMANDA As Boolean
        Public SETTAGGI_IMPOSTAZIONI As Boolean
        Public VENDITA_RESO_VALORE_NEGATIVO As Boolean
        Public DOCUMENTI_ELIMINAZIONE As Boolean
        Public CHIUSURE_RAPPORTO_X As Boolean
        'Cassetti Operatori
        Public CASSETTI_OPERATORI_CHIUSURA_IMMEDIATA As Boolean

        Public VENDITA_CAMBIO_LISTINO As Boolean

    End Structure

    ''' <summary>
    ''' Per-operator, per-workstation display and filter settings, read by
    ''' GET_ImpostazioniPostazione and written by SET_ImpostazioniPostazione.
    ''' </summary>
    Public Structure _impostazioniOperatorePostazione

        ''' <summary>
        ''' GET_ImpostazioniPostazione and SET_ImpostazioniPostazione neither read nor fill
        ''' codOperatore and codPostazione; both key the row on the shared _codice and
        ''' AppParameters.Postazione.
        ''' </summary>
        Public codOperatore As String
        Public codPostazione As String

        ''' <summary>
        ''' 
        ''' IMPOSTAZIONI VISUALIZZAZIONE LISTA DOCUMENTI (FORM DOCUMENTI FISCALI)
        ''' 
        ''' </summary>
        ''' <remarks></remarks>

        Public CHECK_CNF_SEMPLIFICATA As Boolean
        Public CHECK_CNF_ORDINARIA As Boolean

        Public CHECK_CF_SEMPLIFICATA As Boolean
        Public CHECK_CF_ORDINARIA As Boolean

        Public VENDITALIBERAREPARTI_BLOCCATA As Boolean
        Public VISUALIZZA_ARTICOLI_DISPLAY As Boolean
        Public VISUALIZZA_SUBTOTALE_DISPLAY As Boolean
        ''' <summary>
        ''' 1)Tutti
        ''' 2)Cliente di Contanti
        ''' 3)Per cliente specificato
        ''' </summary>
        ''' <remarks></remarks>
        Public FILTRA_CNF_POS_OP As Byte
        ''' <summary>
        ''' 1)Tutti
        ''' 2)Cliente di Contanti
        ''' 3)Per cliente specificato
        ''' </summary>
        ''' <remarks></remarks>
        Public FILTRA_CF_POS_OP As Byte

    End Structure

#End Region

    ''' <summary>
    ''' Stabliste a che postazione e' connesso l'Operatore(false=no 1=eseguito)
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared _connesso As Boolean = False
    ''' <summary>
    ''' Operator code returned by SP_LOGIN_UTENTE. It stays Nothing until the first successful full
    ''' LOGIN and is the key sent by the settings and consumption methods.
    ''' </summary>
    Public Shared _codice As String
    Public Shared _nome As String
    ''' <summary>
    ''' Holds the password exactly as it was passed to the last full LOGIN.
    ''' </summary>
    Public Shared _password As String
    Public Shared _tipologia As String
    ''' <summary>
    ''' Permission set of the current operator. Because it is a structure, a caller reading it gets
    ''' a copy, and changes made to that copy do not reach this field.
    ''' </summary>
    Public Shared _permessi As _tipologiaOperatore

    ''' <summary>
    ''' Alert text and type from the last gestioneConsumi call whose result was 1 or less. A result
    ''' of 2 or a failure leaves the previous values in place.
    ''' </summary>
    Public Shared _gestioneConsumiTextAllert As String = String.Empty
    Public Shared _gestioneConsumiTypeAllert As Byte = 0

    Public Shared Function LOGIN(ByVal nomeUtente As String, ByVal password As String, Optional ByVal soloControllo As Boolean = False) As Boolean
        Dim ok As Boolean = False
        ' Created outside the Try block so that the Finally block can always reach it, even when
        ' opening fails.
        Dim cn As New SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS

            cn.Open()

            ' VB array bounds are upper indices, so prm(5) holds six parameters, 0 through 5.
            Dim prm(5) As SqlParameter

            prm(0) = GestioneDB.GetPar__IN("@UTENTE", nomeUtente, SqlDbType.VarChar, 100)
            prm(1) = GestioneDB.GetPar__IN("@PASSWORD", password, SqlDbType.VarChar, 20)
            ' The three outputs come back as fixed-length NChar(16) values; only the operator and
            ' type codes are copied below.
            prm(2) = GestioneDB.GetPar_OUT("@CODOPERATORE", "", SqlDbType.NChar, 16)
            prm(3) = GestioneDB.GetPar_OUT("@CODTIPOLOGIAOPERATORE", "", SqlDbType.NChar, 16)
            prm(4) = GestioneDB.GetPar_OUT("@CODAZIENDA", "", SqlDbType.NChar, 16)
            ' @LOGGATO is the only success signal; the code outputs are not checked for emptiness.
            prm(5) = GestioneDB.GetPar_OUT("@LOGGATO", 0, SqlDbType.Bit, 0)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_LOGIN_UTENTE", prm, 0)

            ' CBool turns the bit output into the result; a NULL here would make CBool throw, and
            ' the error would propagate to the caller.
            If CBool(prm(5).Value) = True Then

                ' Order matters in this block: _tipologia must be set before
                ' GETFULL_tipologiaOperatore is called with it.
                If soloControllo = False Then
                    _connesso = True 'Segnalo che mi sono loggato con successo
                    _codice = prm(2).Value
                    _nome = nomeUtente
                    _password = password
                    _tipologia = prm(3).Value
                    ' Opens a second connection while cn is still open. If it throws, the
                    ' exception leaves LOGIN after _connesso, _codice, _nome, _password and
                    ' _tipologia were already set, and _permessi keeps its previous value.
                    _permessi = GETFULL_tipologiaOperatore(_tipologia)
                End If

                ' Set for any valid credential pair, whether or not the session fields were
                ' updated.
                ok = True

            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' Runs on both the success path and the exception path, so the connection is released
            ' either way.
            GestioneDB.KillConn(cn)
        End Try

        Return ok

    End Function

    ''' <summary>
    ''' Looks up the user name and password linked to a barcode through
    ''' SP_RETURN_OPEARTORE_FROM_BARCODE and hands them back through UID and PSW, in the shape LOGIN
    ''' takes as arguments. It does not sign anyone in and leaves the shared session fields alone.
    ''' It returns True only when both outputs are non-empty.
    ''' </summary>
    Public Shared Function LOGIN_BY_BARCODE(ByVal barcode As String, ByRef UID As String, ByRef PSW As String) As Boolean
        Dim cn As New SqlConnection
        Dim ok As Boolean = False

        ' Cleared first so that a False result never leaves values from an earlier call in the
        ' caller's variables.
        UID = ""
        PSW = ""

        Try

            ' An empty barcode returns False without touching the database. Exit Try still passes
            ' through Finally, so KillConn runs on a connection that was never opened.
            If barcode = "" Then
                Exit Try
            End If

            cn.ConnectionString = GestioneDB.CNS

            cn.Open()

            Dim prm(2) As SqlParameter

            prm(0) = GestioneDB.GetPar__IN("@barcode", barcode, SqlDbType.NVarChar, 100)
            prm(1) = GestioneDB.GetPar_OUT("@uid", "", SqlDbType.VarChar, 100)
            prm(2) = GestioneDB.GetPar_OUT("@pwd", "", SqlDbType.VarChar, 100)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_RETURN_OPEARTORE_FROM_BARCODE", prm, 0)

            ' DBNull.ToString gives an empty string, so a missing match and a blank value are both
            ' treated as failure.
            If prm(1).Value.ToString = "" Then Exit Try
            If prm(2).Value.ToString = "" Then Exit Try

            ' Written only after both checks pass, so UID and PSW are either both filled or both
            ' empty.
            UID = prm(1).Value.ToString
            PSW = prm(2).Value.ToString

            ok = True

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(cn)
        End Try

        Return ok
    End Function

    ''' <summary>
    ''' Performs the same lookup as LOGIN_BY_BARCODE, keyed on an operator code passed as NChar(16)
    ''' to SP_RETURN_OPERATORE_FROM_CODICE. The same reset, empty-input and empty-output rules
    ''' apply.
    ''' </summary>
    Public Shared Function LOGIN_BY_CODOPERATORE(ByVal codiceOperatore As String, ByRef UID As String, ByRef PSW As String) As Boolean

        Dim cn As New SqlConnection
        Dim ok As Boolean = False
        UID = ""
        PSW = ""

        Try

            ' An empty code returns False with UID and PSW already cleared, and no procedure call
            ' is made.
            If codiceOperatore = "" Then
                Exit Try
            End If

            cn.ConnectionString = GestioneDB.CNS

            cn.Open()

            Dim prm(2) As SqlParameter

            prm(0) = GestioneDB.GetPar__IN("@codoperatore", codiceOperatore, SqlDbType.NChar, 16)
            prm(1) = GestioneDB.GetPar_OUT("@uid", "", SqlDbType.VarChar, 100)
            prm(2) = GestioneDB.GetPar_OUT("@pwd", "", SqlDbType.VarChar, 100)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_RETURN_OPERATORE_FROM_CODICE", prm, 0)

            ' If either output is empty or NULL, there are no usable credentials, so the method
            ' returns False.
            If prm(1).Value.ToString = "" Then Exit Try
            If prm(2).Value.ToString = "" Then Exit Try

            UID = prm(1).Value.ToString
            PSW = prm(2).Value.ToString

            ok = True

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(cn)
        End Try

        Return ok

    End Function

    ''' <summary>
    ''' Builds the permission set of one operator type. It starts from the all-False structure and
    ''' overwrites each flag from the matching column of
    ''' SP_SELECT_FULL_TIPOLOGIAOPERATORE_FROM_CODICE. When no row comes back, the empty structure
    ''' is returned and every flag is denied. A missing column or a NULL value makes the conversion
    ''' throw, and the exception reaches the caller.
    ''' </summary>
    Public Shared Function GETFULL_tipologiaOperatore(ByVal codice As String) As _tipologiaOperatore

        ' Starting from the cleared structure means an unknown code yields codice and
        ' denominazione as empty strings instead of Nothing.
        Dim ret As _tipologiaOperatore = GETEMPTY_tipologiaOperatore()

        Dim cn As New SqlConnection
        ' Starts as Nothing; the Dispose call below is reached only after the loop has read every
        ' row.
        Dim rd As SqlDataReader = Nothing

        Try
            cn.ConnectionString = GestioneDB.CNS

            cn.Open()

            Dim prm(0) As SqlParameter

            prm(0) = GestioneDB.GetPar__IN("@code", codice, SqlDbType.NChar, 16)

            GestioneDB.FillReaderBySPInTransazione(cn, Nothing, "SP_SELECT_FULL_TIPOLOGIAOPERATORE_FROM_CODICE", prm, rd)

            ' Each row overwrites every field, so when several rows come back, the last one wins.
            While rd.Read
                ret.codice = codice
                ret.denominazione = rd.Item("DENOMINAZIONE")
                ' Some assignments rely on implicit conversion from the Object column value and
                ' others on CBool or Convert.ToBoolean. For a bit column they all give the same
                ' Boolean, and a NULL throws under each of them.
                ret.MAIN_ANAGRAFICHE = rd.Item("MAIN_ANAGRAFICHE")
                ret.MAIN_VENDITA = rd.Item("MAIN_VENDITA")
                ret.MAIN_DOCUMENTI = rd.Item("MAIN_DOCUMENTI")
                ret.TASTO_REGISTRATORI = rd.Item("TASTO_REGISTRATORI")
                ret.TASTO_ARTICOLI = rd.Item("TASTO_ARTICOLI")
                ret.TASTO_CODICEABARRE = rd.Item("TASTO_CODICEABARRE")
                ret.TASTO_CONFEZIONI = rd.Item("TASTO_CONFEZIONI")
                ret.TASTO_GIACENZE = rd.Item("TASTO_GIACENZE")
                ret.TASTO_MARCHE = rd.Item("TASTO_MARCHE")
                ret.VENDITA_MODIFICA_PREZZO = rd.Item("VENDITA_MODIFICA_PREZZO")
                '-----------------------------------------------------
                ret.TASTO_MULTILISTINI = rd.Item("TASTO_MULTILISTINI")
                ret.TASTO_BANCHE = rd.Item("TASTO_BANCHE")
                ret.TASTO_CATEGORIE = rd.Item("TASTO_CATEGORIE")
                ret.TASTO_VALUTE = rd.Item("TASTO_VALUTE")
                ret.TASTO_GRUPPI = rd.Item("TASTO_GRUPPI")
                ret.TASTO_GRUPPITOUCH = rd.Item("TASTO_GRUPPITOUCH")
                ret.TASTO_TIPIDIPAGAMENTO = rd.Item("TASTO_TIPIDIPAGAMENTO")
                ret.TASTO_SETTORI = rd.Item("TASTO_SETTORI")
                ret.TASTO_ORDINI = rd.Item("TASTO_ORDINI")
                ret.TASTO_ORDINI_RICEVUTI = rd.Item("TASTO_ORDINI_RICEVUTI")
                ret.TASTO_FORNITORI = rd.Item("TASTO_FORNITORI")
                ret.TASTO_CLIENTI = rd.Item("TASTO_CLIENTI")
                ret.TASTO_TIPOLOGIECLIENTI = rd.Item("TASTO_TIPOLOGIECLIENTI")
                ret.TASTO_OPERATORI = rd.Item("TASTO_OPERATORI")
                ret.TASTO_TIPOLOGIEOPERATORI = rd.Item("TASTO_TIPOLOGIEOPERATORI")
                ret.TASTO_VETTORI = rd.Item("TASTO_VETTORI")
                ret.TASTO_EMITTENTIBUONIPASTO = rd.Item("TASTO_EMITTENTIBUONIPASTO")
                ret.TASTO_DISTRIBUTORIEDICOLA = rd.Item("TASTO_DISTRIBUTORIEDICOLA")
                ret.TASTO_CARDS = rd.Item("TASTO_CARDS")
                ret.TASTO_TURNI = rd.Item("TASTO_TURNI")
                ret.TASTO_ARTICOLIFORNITORI = rd.Item("TASTO_ARTICOLIFORNITORI")
                ret.TASTO_SITUAZIONEARTICOLI = rd.Item("TASTO_SITUAZIONEARTICOLI")
                ret.TASTO_DOCUMENTIFISCALI = rd.Item("TASTO_DOCUMENTIFISCALI")
                ret.TASTO_BARCODES = rd.Item("TASTO_BARCODES")
                ret.TASTO_FATTUREDIFFERITE = rd.Item("TASTO_FATTUREDIFFERITE")
                ret.VENDITA_CAMBIOTURNO = rd.Item("VENDITA_CAMBIOTURNO")
                ret.VENDITA_SCONTO = rd.Item("VENDITA_SCONTO")
                ret.VENDITA_VENDITAACLIENTI = rd.Item("VENDITA_VENDITAACLIENTI")
                ret.VENDITA_OPERATORIINVENDITA = rd.Item("VENDITA_OPERATORIINVENDITA")
                ret.VENDITA_RESTO = rd.Item("VENDITA_RESTO")
                ret.AUTOCONSUMO = rd.Item("AUTOCONSUMO")
                ret.ARTICOLI_PREZZOACQUISTO = rd.Item("ARTICOLI_PREZZOACQUISTO")
                ret.ARTICOLI_PREZZOVENDITA = rd.Item("ARTICOLI_PREZZOVENDITA")
                '-----------------------------------------------------
                ret.ARTICOLI_UNITAMISURE = rd.Item("ARTICOLI_UNITAMISURE")
                ret.ARTICOLI_PARAMETRIRIORDINO = rd.Item("ARTICOLI_PARAMETRIRIORDINO")
                ret.ARTICOLI_QTAARTICOLO = rd.Item("ARTICOLI_QTAARTICOLO")
                ret.ARTICOLI_INSERISCI = rd.Item("ARTICOLI_INSERISCI")
                ret.ARTICOLI_ELIMINA = rd.Item("ARTICOLI_ELIMINA")
                '-------------------------------------------
                ret.ORDINI_TABCOMPILAZIONE = CBool(rd.Item("ORDINI_TABCOMPILAZIONE"))
                ret.ORDINI_TABRICEZIONE = CBool(rd.Item("ORDINI_TABRICEZIONE"))
                ret.ORDINI_TABEVASI = CBool(rd.Item("ORDINI_TABEVASI"))
                ret.ORDINI_TABDASALDARE = CBool(rd.Item("ORDINI_TABDASALDARE"))
                '----------------------------------------------------
                ret.ORDINI_TABCOMPILAZIONE_INSERIMENTOARTICOLI = CBool(rd.Item("ORDINI_TABCOMPILAZIONE_INSERIMENTOARTICOLI"))
                ret.ORDINI_TABRICEZIONE_INSERIMENTOARTICOLI = CBool(rd.Item("ORDINI_TABRICEZIONE_INSERIMENTOARTICOLI"))
                ret.ORDINI_TABEVASI_INSERIMENTOARTICOLI = CBool(rd.Item("ORDINI_TABEVASI_INSERIMENTOARTICOLI"))
                ret.ORDINI_TABDASALDARE_INSERIMENTOARTICOLI = CBool(rd.Item("ORDINI_TABDASALDARE_INSERIMENTOARTICOLI"))
                ' ---------------------------------------------------
                ret.VENDITA_BLOCCATOUCH = CBool(rd.Item("VENDITA_BLOCCATOUCH"))
                ret.TASTO_EDICOLA = CBool(rd.Item("TASTO_EDICOLA"))
                '+ PHOTOEURO3
                ret.TASTO_PHOTOEURO3 = CBool(rd.Item("TASTO_PHOTOEURO3"))

                ret.TASTO_BACKUP = CBool(rd.Item("TASTO_BACKUP"))
                ret.TASTO_ESPORTAZIONESIGLA = CBool(rd.Item("TASTO_ESPORTAZIONESIGLA"))
                ret.TASTO_STATISTICHE = CBool(rd.Item("TASTO_STATISTICHE"))
                ret.TASTO_STAMPE = CBool(rd.Item("TASTO_STAMPE"))

                'PREORDINI
                ret.TASTO_FATTURAZIONEBUONIPASTO = CBool(rd.Item("TASTO_FATTURAZIONEBUONIPASTO"))
                ret.TASTO_ORDINIINTERNI = CBool(rd.Item("TASTO_ORDINIINTERNI"))

                '+ filtri statistiche ----------------------------------
                ret.STATISTICHE_FILTRO_FATTURE_EMESSE = CBool(rd.Item("STATISTICHE_FILTRO_FATTURE_EMESSE"))
                ret.STATISTICHE_FILTRO_FIDELITY = CBool(rd.Item("STATISTICHE_FILTRO_FIDELITY"))
                ret.STATISTICHE_FILTRO_GIACENZE = CBool(rd.Item("STATISTICHE_FILTRO_GIACENZE"))
                ret.STATISTICHE_FILTRO_LETTORE_BIOMETRICO = CBool(rd.Item("STATISTICHE_FILTRO_LETTORE_BIOMETRICO"))
                ret.STATISTICHE_FILTRO_MARGINI = CBool(rd.Item("STATISTICHE_FILTRO_MARGINI"))
                ret.STATISTICHE_FILTRO_MOVIMENTI = CBool(rd.Item("STATISTICHE_FILTRO_MOVIMENTI"))
                ret.STATISTICHE_FILTRO_ORDINI_FRN_ESTERNO = CBool(rd.Item("STATISTICHE_FILTRO_ORDINI_FRN_ESTERNO"))
                ret.STATISTICHE_FILTRO_ORDINI_FRN_INTERNO = CBool(rd.Item("STATISTICHE_FILTRO_ORDINI_FRN_INTERNO"))
                ret.STATISTICHE_FILTRO_RESI = CBool(rd.Item("STATISTICHE_FILTRO_RESI"))
                ret.STATISTICHE_FILTRO_VENDITE = CBool(rd.Item("STATISTICHE_FILTRO_VENDITE"))
                '---------------------------------------------
                ret.VENDITA_VENDITA_LIBERA = CBool(rd.Item("VENDITA_VENDITA_LIBERA"))
                ret.VENDITA_VENDITA_VALORE = CBool(rd.Item("VENDITA_VENDITA_VALORE"))
                '+ FORM CHIUSURE FISCALI --------------------------
                ret.FORM_CHIUSURE_FISCALI = Convert.ToBoolean(rd.Item("FORM_CHIUSURE_FISCALI"))
                '------------------------------------------
                '+ FORM FUNZIONI SAFEPAY
                ret.SAFEPAY_FORM_FUNZIONI = Convert.ToBoolean(rd.Item("SAFEPAY_FORM_FUNZIONI"))
                ret.SAFEPAY_FORM_FUNZIONI_TASTO_PRELIEVO = Convert.ToBoolean(rd.Item("SAFEPAY_FORM_FUNZIONI_TASTO_PRELIEVO"))
                ret.SAFEPAY_FORM_FUNZIONI_TASTO_CARICO = Convert.ToBoolean(rd.Item("SAFEPAY_FORM_FUNZIONI_TASTO_CARICO"))
                ret.SAFEPAY_FORM_FUNZIONI_TASTO_CASSETTO = Convert.ToBoolean(rd.Item("SAFEPAY_FORM_FUNZIONI_TASTO_CASSETTO"))
                '------------------------------------------
                '+ Bottoni principale (minimizza e chiudi)
                ret.PRINCIPALE_CONSENTI_MINIMIZZA = Convert.ToBoolean(rd.Item("PRINCIPALE_CONSENTI_MINIMIZZA"))
                ret.PRINCIPALE_CONSENTI_CHIUDI = Convert.ToBoolean(rd.Item("PRINCIPALE_CONSENTI_CHIUDI"))
                ret.STATISTICHE_FILTRO_OPERATORI = Convert.ToBoolean(rd.Item("STATISTICHE_FILTRO_OPERATORI"))
                '------------------------------------------
                ret.GLORYCASH_POWER = Convert.ToBoolean(rd.Item("GLORYCASH_POWER"))
                '+ Elimina articolo dal conto
                ret.SCONTRINO_RESOSUSINGOLO = Convert.ToBoolean(rd.Item("SCONTRINO_RESOSUSINGOLO"))
                '+RISTO: Elimina tavolo
                ret.RISTO_ELIMINA_TAVOLO = Convert.ToBoolean(rd.Item("RISTO_ELIMINA_TAVOLO"))

                ret.FIDELITY_TASTO_CARICA_CARD = Convert.ToBoolean(rd.Item("FIDELITY_TASTO_CARICA_CARD"))
                ret.CASHLOGY_FUNZIONI = Convert.ToBoolean(rd.Item("CASHLOGY_FUNZIONI"))

                ' ripristino articoli in ordini
                ret.ORDINI_NEW_RIPRISTINA_ORDINI = Convert.ToBoolean(rd.Item("ORDINI_NEW_RIPRISTINA_ORDINI"))

                ret.SCONTRINO_ELIMINARIGACONTO = Convert.ToBoolean(rd.Item("SCONTRINO_ELIMINARIGACONTO"))
                ret.CASHLOGY_ABILITA_STATUS = Convert.ToBoolean(rd.Item("CASHLOGY_ABILITA_STATUS"))
                ret.CASHLOGY_ABILITA_ADDCHANGE = Convert.ToBoolean(rd.Item("CASHLOGY_ABILITA_ADDCHANGE"))
                ret.CASHLOGY_ABILITA_ADDCHANGEONECENT = Convert.ToBoolean(rd.Item("CASHLOGY_ABILITA_ADDCHANGEONECENT"))
                ret.CASHLOGY_ABILITA_REMOVECASH = Convert.ToBoolean(rd.Item("CASHLOGY_ABILITA_REMOVECASH"))
                ret.CASHLOGY_ABILITA_REMOVESTACKER = Convert.ToBoolean(rd.Item("CASHLOGY_ABILITA_REMOVESTACKER"))
                ret.CASHLOGY_ABILITA_COMPLETEEMPTY = Convert.ToBoolean(rd.Item("CASHLOGY_ABILITA_COMPLETEEMPTY"))
                ret.CASHLOGY_ABILITA_CLOSETILLFLOAT = Convert.ToBoolean(rd.Item("CASHLOGY_ABILITA_CLOSETILLFLOAT"))
                ret.CASHLOGY_ABILITA_GIVECHANGE = Convert.ToBoolean(rd.Item("CASHLOGY_ABILITA_GIVECHANGE"))
                ret.CASHLOGY_ABILITA_SEELOG = Convert.ToBoolean(rd.Item("CASHLOGY_ABILITA_SEELOG"))
                ret.CASHLOGY_ABILITA_SETTHECOINTOZERO = Convert.ToBoolean(rd.Item("CASHLOGY_ABILITA_SETTHECOINTOZERO"))
                ret.CASHLOGY_ABILITA_STATISTICS = Convert.ToBoolean(rd.Item("CASHLOGY_ABILITA_STATISTICS"))
                ret.CASHLOGY_ABILITA_SCREENONTOP = Convert.ToBoolean(rd.Item("CASHLOGY_ABILITA_SCREENONTOP"))
                ret.CASHLOGY_ABILITA_MAINTENANCE = Convert.ToBoolean(rd.Item("CASHLOGY_ABILITA_MAINTENANCE"))
                ret.CASHLOGY_CAMBIO_ABILITAEMISSIONE = Convert.ToBoolean(rd.Item("CASHLOGY_CAMBIO_ABILITAEMISSIONE"))
                ret.CASHLOGY_CAMBIO_SEESECONDSCREEN = Convert.ToBoolean(rd.Item("CASHLOGY_CAMBIO_SEESECONDSCREEN"))
                ret.CASHLOGY_CAMBIO_ACCEPTBUTTON = Convert.ToBoolean(rd.Item("CASHLOGY_CAMBIO_ACCEPTBUTTON"))
                ret.CASHLOGY_CAMBIO_PARTIALCHARGING = Convert.ToBoolean(rd.Item("CASHLOGY_CAMBIO_PARTIALCHARGING")) 'CARICAMENTO PARZIALE
                ret.CASHLOGY_CAMBIO_INTRODUCECENTSMANUALLY = Convert.ToBoolean(rd.Item("CASHLOGY_CAMBIO_INTRODUCECENTSMANUALLY")) 'INSERISCI MONETE DA RESTITUIRE MANUALMENTE
                ret.CASHLOGY_CAMBIO_MANUALDEPOSITBUTTON = Convert.ToBoolean(rd.Item("CASHLOGY_CAMBIO_MANUALDEPOSITBUTTON")) 'PULSANTE DEPOSITO MANUALE

                ret.CASHKEEPER_FUNZIONI = rd.Item("CASHKEEPER_FUNZIONI")
                ret.CASHKEEPER_EMISSIONE = rd.Item("CASHKEEPER_EMISSIONE")

                ret.CASHKEEPER_RESET = rd.Item("CASHKEEPER_RESET")
                ret.CASHKEEPER_CONFIGURAZIONI = rd.Item("CASHKEEPER_CONFIGURAZIONI")
                ret.CASHKEEPER_RESET1C = rd.Item("CASHKEEPER_RESET1C")
                ret.CASHKEEPER_TRASFERIMENTO = rd.Item("CASHKEEPER_TRASFERIMENTO")
                ret.CASHKEEPER_CASSETTO = rd.Item("CASHKEEPER_CASSETTO")
                ret.CASHKEEPER_VEDICONTENUTO = rd.Item("CASHKEEPER_VEDICONTENUTO")

                ' GLORY CASH EVO
                ret.GLORYCASHEVO_FUNZIONI = rd.Item("GLORYCASHEVO_FUNZIONI")
                ret.GLORYCASHEVO_INVENTARIO = rd.Item("GLORYCASHEVO_INVENTARIO")
                ret.GLORYCASHEVO_PRELIEVO = rd.Item("GLORYCASHEVO_PRELIEVO")
                ret.GLORYCASHEVO_DEPOSITO = rd.Item("GLORYCASHEVO_DEPOSITO")
                ret.GLORYCASHEVO_CAMBIO = rd.Item("GLORYCASHEVO_CAMBIO")
                ret.GLORYCASHEVO_MANUTENZIONE = rd.Item("GLORYCASHEVO_MANUTENZIONE")
                ret.GLORYCASHEVO_ARCHIVIAZIONE = rd.Item("GLORYCASHEVO_ARCHIVIAZIONE")
                ret.GLORYCASHEVO_VENDITA_INVENTARIO = rd.Item("GLORYCASHEVO_VENDITA_INVENTARIO")
                ret.GLORYCASHEVO_VENDITA_EMISSIONE = rd.Item("GLORYCASHEVO_VENDITA_EMISSIONE")
                ' Tipo Chiusura In Principale
                ret.CHIUSURE_FLAG_TIPO_CHIUSURE = Convert.ToBoolean(rd.Item("CHIUSURE_FLAG_TIPO_CHIUSURE"))
                ' SET Operatore Cliente Conto
                ret.SCONTRINO_IMPOSTA_OPERATORE_CONTO = Convert.ToBoolean(rd.Item("SCONTRINO_IMPOSTA_OPERATORE_CONTO"))
                ' Chiusure Customizzate
                ret.CHIUSURE_CUSTOMIZED = Convert.ToBoolean(rd.Item("CHIUSURE_CUSTOMIZED"))
                ret.SAFEPAY_FORM_FUNZIONI_TASTO_USCITA_CONTANTE = Convert.ToBoolean(rd.Item("SAFEPAY_FORM_FUNZIONI_TASTO_USCITA_CONTANTE"))

                ret.SAFEPAY_VENDITA_VISUALIZZA_TOTALE = Convert.ToBoolean(rd.Item("SAFEPAY_VENDITA_VISUALIZZA_TOTALE"))
                ret.VENDITA_CHIUSURA_CONTO = Convert.ToBoolean(rd.Item("VENDITA_CHIUSURA_CONTO"))
                ret.SCONTRINO_ELIMINA_DOPO_COMANDA = Convert.ToBoolean(rd.Item("SCONTRINO_ELIMINA_DOPO_COMANDA"))
                ret.SCONTRINO_IMPOSTA_QTA = Convert.ToBoolean(rd.Item("SCONTRINO_IMPOSTA_QTA"))
                ret.SCONTRINO_IMPOSTA_QTA_DOPO_COMANDA = Convert.ToBoolean(rd.Item("SCONTRINO_IMPOSTA_QTA_DOPO_COMANDA"))

                ret.SETTAGGI_IMPOSTAZIONI = Convert.ToBoolean(rd.Item("SETTAGGI_IMPOSTAZIONI"))
                ret.VENDITA_RESO_VALORE_NEGATIVO = Convert.ToBoolean(rd.Item("VENDITA_RESO_VALORE_NEGATIVO"))
                ret.DOCUMENTI_ELIMINAZIONE = Convert.ToBoolean(rd.Item("DOCUMENTI_ELIMINAZIONE"))
                ret.CHIUSURE_RAPPORTO_X = Convert.ToBoolean(rd.Item("CHIUSURE_RAPPORTO_X"))

                'Cassetti Operatori
                ret.CASSETTI_OPERATORI_CHIUSURA_IMMEDIATA = Convert.ToBoolean(rd.Item("CASSETTI_OPERATORI_CHIUSURA_IMMEDIATA"))

                ' This is the last flag copied. A flag whose column is not read here keeps the
                ' False set by GETEMPTY_tipologiaOperatore.
                ret.VENDITA_CAMBIO_LISTINO = Convert.ToBoolean(rd.Item("VENDITA_CAMBIO_LISTINO"))

            End While

            ' Disposes the reader before KillConn closes its connection in Finally.
            rd.Dispose()


        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(cn)
        End Try

        Return ret

    End Function

    ''' <summary>
    ''' Returns a permission set with codice and denominazione as empty strings and every flag
    ''' False; this deny-all value is what GETFULL_tipologiaOperatore returns for a code with no
    ''' row. Structure fields already default to False and Nothing, so the explicit assignments
    ''' mainly turn the two strings into empty strings and keep this list in step with the
    ''' declaration.
    ''' </summary>
    Public Shared Function GETEMPTY_tipologiaOperatore() As _tipologiaOperatore
        Dim ret As _tipologiaOperatore

        Try
            ret.codice = ""
            ret.denominazione = ""
            ret.MAIN_ANAGRAFICHE = False
            ret.MAIN_VENDITA = False
            ret.MAIN_DOCUMENTI = False
            ret.TASTO_REGISTRATORI = False
            ret.TASTO_ARTICOLI = False
            ret.TASTO_CODICEABARRE = False
            ret.TASTO_CONFEZIONI = False
            ret.TASTO_GIACENZE = False
            ret.TASTO_MARCHE = False
            ret.VENDITA_MODIFICA_PREZZO = False
            '-----------------------------------------------------
            ret.TASTO_MULTILISTINI = False
            ret.TASTO_BANCHE = False
            ret.TASTO_CATEGORIE = False
            ret.TASTO_VALUTE = False
            ret.TASTO_GRUPPI = False
            ret.TASTO_GRUPPITOUCH = False
            ret.TASTO_TIPIDIPAGAMENTO = False
            ret.TASTO_SETTORI = False
            ret.TASTO_ORDINI = False
            ret.TASTO_ORDINI_RICEVUTI = False
            ret.TASTO_FORNITORI = False
            ret.TASTO_CLIENTI = False
            ret.TASTO_TIPOLOGIECLIENTI = False
            ret.TASTO_OPERATORI = False
            ret.TASTO_TIPOLOGIEOPERATORI = False
            ret.TASTO_VETTORI = False
            ret.TASTO_EMITTENTIBUONIPASTO = False
            ret.TASTO_DISTRIBUTORIEDICOLA = False
            ret.TASTO_CARDS = False
            ret.TASTO_TURNI = False
            ret.TASTO_ARTICOLIFORNITORI = False
            ret.TASTO_SITUAZIONEARTICOLI = False
            ret.TASTO_DOCUMENTIFISCALI = False
            ret.TASTO_BARCODES = False
            ret.TASTO_FATTUREDIFFERITE = False
            ret.VENDITA_CAMBIOTURNO = False
            ret.VENDITA_SCONTO = False
            ret.VENDITA_VENDITAACLIENTI = False
            ret.VENDITA_OPERATORIINVENDITA = False
            ret.VENDITA_RESTO = False
            ret.AUTOCONSUMO = False
            ret.ARTICOLI_PREZZOACQUISTO = False
            ret.ARTICOLI_PREZZOVENDITA = False
            ret.ARTICOLI_UNITAMISURE = False
            ret.ARTICOLI_PARAMETRIRIORDINO = False
            ret.ARTICOLI_QTAARTICOLO = False
            ret.ARTICOLI_INSERISCI = False
            ret.ARTICOLI_ELIMINA = False
            '-------------------------------------------
            ret.ORDINI_TABCOMPILAZIONE = False
            ret.ORDINI_TABRICEZIONE = False
            ret.ORDINI_TABEVASI = False
            ret.ORDINI_TABDASALDARE = False
            '----------------------------------------------------
            ret.ORDINI_TABCOMPILAZIONE_INSERIMENTOARTICOLI = False
            ret.ORDINI_TABRICEZIONE_INSERIMENTOARTICOLI = False
            ret.ORDINI_TABEVASI_INSERIMENTOARTICOLI = False
            ret.ORDINI_TABDASALDARE_INSERIMENTOARTICOLI = False
            ' ---------------------------------------------------
            ret.VENDITA_BLOCCATOUCH = False
            ret.TASTO_EDICOLA = False
            '+ PHOTOEURO3
            ret.TASTO_PHOTOEURO3 = False

            ret.TASTO_BACKUP = False
            ret.TASTO_ESPORTAZIONESIGLA = False
            ret.TASTO_STATISTICHE = False
            ret.TASTO_STAMPE = False
            '+PREORDINI
            ret.TASTO_FATTURAZIONEBUONIPASTO = False
            ret.TASTO_ORDINIINTERNI = False

            '+ filtri statistiche
            ret.STATISTICHE_FILTRO_FATTURE_EMESSE = False
            ret.STATISTICHE_FILTRO_FIDELITY = False
            ret.STATISTICHE_FILTRO_GIACENZE = False
            ret.STATISTICHE_FILTRO_LETTORE_BIOMETRICO = False
            ret.STATISTICHE_FILTRO_MARGINI = False
            ret.STATISTICHE_FILTRO_MOVIMENTI = False
            ret.STATISTICHE_FILTRO_ORDINI_FRN_ESTERNO = False
            ret.STATISTICHE_FILTRO_ORDINI_FRN_INTERNO = False
            ret.STATISTICHE_FILTRO_RESI = False
            ret.STATISTICHE_FILTRO_VENDITE = False
            '----------------------------------------
            ret.VENDITA_VENDITA_LIBERA = False
            ret.VENDITA_VENDITA_VALORE = False
            '+ FORM CHIUSURE FISCALI
            ret.FORM_CHIUSURE_FISCALI = False
            '+ FORM FUNZIONI SAFEPAY
            ret.SAFEPAY_FORM_FUNZIONI = False
            ret.SAFEPAY_FORM_FUNZIONI_TASTO_PRELIEVO = False
            ret.SAFEPAY_FORM_FUNZIONI_TASTO_CARICO = False
            ret.SAFEPAY_FORM_FUNZIONI_TASTO_CASSETTO = False
            '+ Bottoni principale
            ret.PRINCIPALE_CONSENTI_MINIMIZZA = False
            ret.PRINCIPALE_CONSENTI_CHIUDI = False
            ret.STATISTICHE_FILTRO_OPERATORI = False
            '+ GLORY CASH EVO
            ret.GLORYCASH_POWER = False

            ' articoli conto singoli
            ret.SCONTRINO_RESOSUSINGOLO = False

            ret.RISTO_ELIMINA_TAVOLO = False
            ret.FIDELITY_TASTO_CARICA_CARD = False

            ' cahslogy
            ret.CASHLOGY_FUNZIONI = False
            ' ripristino articoli ordini
            ret.ORDINI_NEW_RIPRISTINA_ORDINI = False

            ret.SCONTRINO_ELIMINARIGACONTO = False
            ret.CASHLOGY_ABILITA_STATUS = False

            ret.CASHLOGY_ABILITA_ADDCHANGE = False
            ret.CASHLOGY_ABILITA_ADDCHANGEONECENT = False
            ret.CASHLOGY_ABILITA_REMOVECASH = False
            ret.CASHLOGY_ABILITA_REMOVESTACKER = False
            ret.CASHLOGY_ABILITA_COMPLETEEMPTY = False

            ret.CASHLOGY_ABILITA_GIVECHANGE = False
            ret.CASHLOGY_ABILITA_CLOSETILLFLOAT = False
            ret.CASHLOGY_ABILITA_SEELOG = False
            ret.CASHLOGY_ABILITA_SETTHECOINTOZERO = False
            ret.CASHLOGY_ABILITA_STATISTICS = False
            ret.CASHLOGY_ABILITA_SCREENONTOP = False
            ret.CASHLOGY_ABILITA_MAINTENANCE = False

            ret.CASHLOGY_CAMBIO_ABILITAEMISSIONE = False
            ret.CASHLOGY_CAMBIO_SEESECONDSCREEN = False
            ret.CASHLOGY_CAMBIO_ACCEPTBUTTON = False
            ret.CASHLOGY_CAMBIO_PARTIALCHARGING = False
            ret.CASHLOGY_CAMBIO_INTRODUCECENTSMANUALLY = False
            ret.CASHLOGY_CAMBIO_MANUALDEPOSITBUTTON = False

            ret.CASHKEEPER_FUNZIONI = False
            ret.CASHKEEPER_EMISSIONE = False

            ret.CASHKEEPER_RESET = False
            ret.CASHKEEPER_CONFIGURAZIONI = False
            ret.CASHKEEPER_RESET1C = False
            ret.CASHKEEPER_TRASFERIMENTO = False
            ret.CASHKEEPER_CASSETTO = False
            ret.CASHKEEPER_VEDICONTENUTO = False
            ' GLORY CASH EVO
            ret.GLORYCASHEVO_FUNZIONI = False
            ret.GLORYCASHEVO_INVENTARIO = False
            ret.GLORYCASHEVO_PRELIEVO = False
            ret.GLORYCASHEVO_DEPOSITO = False
            ret.GLORYCASHEVO_CAMBIO = False
            ret.GLORYCASHEVO_MANUTENZIONE = False
            ret.GLORYCASHEVO_ARCHIVIAZIONE = False
            ret.GLORYCASHEVO_VENDITA_INVENTARIO = False
            ret.GLORYCASHEVO_VENDITA_EMISSIONE = False
            '+ECFV8: Tipo chiusura in Principale
            ret.CHIUSURE_FLAG_TIPO_CHIUSURE = False
            '+ECFV8: Imposta operatore e cliente sessione
            ret.SCONTRINO_IMPOSTA_OPERATORE_CONTO = False


            'Chiusure customizzate
            ret.CHIUSURE_CUSTOMIZED = False
            ret.SAFEPAY_FORM_FUNZIONI_TASTO_USCITA_CONTANTE = False

            ret.SAFEPAY_VENDITA_VISUALIZZA_TOTALE = False
            ret.VENDITA_CHIUSURA_CONTO = False
            ret.SCONTRINO_ELIMINA_DOPO_COMANDA = False
            ret.SCONTRINO_IMPOSTA_QTA = False
            ret.SCONTRINO_IMPOSTA_QTA_DOPO_COMANDA = False
            ret.SETTAGGI_IMPOSTAZIONI = False
            ret.VENDITA_RESO_VALORE_NEGATIVO = False
            ret.DOCUMENTI_ELIMINAZIONE = False
            ret.CHIUSURE_RAPPORTO_X = False

            'Cassetti operatori
            ret.CASSETTI_OPERATORI_CHIUSURA_IMMEDIATA = False
            ret.VENDITA_CAMBIO_LISTINO = False

        Catch ex As Exception
            Throw ex
        End Try

        Return ret

    End Function

    ''' <summary>
    ''' Loads the settings stored for the current operator at this workstation into Imp, keyed on
    ''' _codice and AppParameters.Postazione. Imp is ByRef and is overwritten only row by row, so
    ''' with no row the caller's values stay as they were. codOperatore and codPostazione are never
    ''' changed. Call it after LOGIN, since before that _codice is Nothing.
    ''' </summary>
    Public Shared Sub GET_ImpostazioniPostazione(ByRef Imp As _impostazioniOperatorePostazione)

        Dim cn As New SqlConnection
        Dim rd As SqlDataReader = Nothing

        Try
            cn.ConnectionString = GestioneDB.CNS

            cn.Open()

            Dim prm(1) As SqlParameter

            ' The operator code is sent as NChar(16) and the workstation as NChar(10), the same
            ' sizes SET_ImpostazioniPostazione and TRACE_LOGIN use.
            prm(0) = GestioneDB.GetPar__IN("@CODOPERATORE", _codice, SqlDbType.NChar, 16)
            prm(1) = GestioneDB.GetPar__IN("@CODPOSTAZIONE", AppParameters.Postazione, SqlDbType.NChar, 10)

            GestioneDB.FillReaderBySPInTransazione(cn, Nothing, "SP_IMPOSTAZIONI_SELECT", prm, rd)

            ' Each row rewrites all nine fields, so when several rows come back, the last one
            ' wins.
            While rd.Read
                Imp.CHECK_CNF_SEMPLIFICATA = CBool(rd.Item("CHECK_CNF_SEMPLIFICATA"))
                Imp.CHECK_CNF_ORDINARIA = CBool(rd.Item("CHECK_CNF_ORDINARIA"))
                Imp.CHECK_CF_SEMPLIFICATA = CBool(rd.Item("CHECK_CF_SEMPLIFICATA"))
                Imp.CHECK_CF_ORDINARIA = CBool(rd.Item("CHECK_CF_ORDINARIA"))
                Imp.VENDITALIBERAREPARTI_BLOCCATA = CBool(rd.Item("VENDITALIBERAREPARTI_BLOCCATA"))
                Imp.VISUALIZZA_ARTICOLI_DISPLAY = CBool(rd.Item("VISUALIZZA_ARTICOLI_DISPLAY"))
                Imp.VISUALIZZA_SUBTOTALE_DISPLAY = CBool(rd.Item("VISUALIZZA_SUBTOTALE_DISPLAY"))
                ' Column names cross here: FILTRA_CF_POS_OP comes from TIPO_FILTRO_CF and
                ' FILTRA_CNF_POS_OP from TIPO_FILTRO_CNF_CF. CByte throws OverflowException for
                ' values outside 0 to 255, while the documented choices are 1 to 3.
                Imp.FILTRA_CF_POS_OP = CByte(rd.Item("TIPO_FILTRO_CF"))
                Imp.FILTRA_CNF_POS_OP = CByte(rd.Item("TIPO_FILTRO_CNF_CF"))
            End While

            rd.Dispose()

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(cn)
        End Try

    End Sub


    ''' <summary>
    ''' Writes the settings in Imp for the current operator and workstation through
    ''' SP_IMPOSTAZIONI_UPDATE. All nine values are sent on every call. sezioneInAggiornamento goes
    ''' to the procedure as an Int, and the procedure decides which of the values it applies. The
    ''' key comes from _codice and AppParameters.Postazione, not from Imp's own code fields.
    ''' </summary>
    Public Shared Sub SET_ImpostazioniPostazione(ByVal Imp As _impostazioniOperatorePostazione, ByVal sezioneInAggiornamento As Integer)
        Dim cn As New SqlConnection

        Try
            cn.ConnectionString = GestioneDB.CNS

            cn.Open()

            ' Twelve parameters, indices 0 to 11: three key values followed by the nine settings.
            Dim prm(11) As SqlParameter

            prm(0) = GestioneDB.GetPar__IN("@codOperatore", _codice, SqlDbType.NChar, 16)
            prm(1) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
            prm(2) = GestioneDB.GetPar__IN("@sezioneInAggiornamento", sezioneInAggiornamento, SqlDbType.Int, 0)
            prm(3) = GestioneDB.GetPar__IN("@CHECK_CNF_SEMPLIFICATA", Imp.CHECK_CNF_SEMPLIFICATA, SqlDbType.Bit, 0)
            prm(4) = GestioneDB.GetPar__IN("@CHECK_CNF_ORDINARIA", Imp.CHECK_CNF_ORDINARIA, SqlDbType.Bit, 0)
            prm(5) = GestioneDB.GetPar__IN("@CHECK_CF_SEMPLIFICATA", Imp.CHECK_CF_SEMPLIFICATA, SqlDbType.Bit, 0)
            prm(6) = GestioneDB.GetPar__IN("@CHECK_CF_ORDINARIA", Imp.CHECK_CF_ORDINARIA, SqlDbType.Bit, 0)
            prm(7) = GestioneDB.GetPar__IN("@VENDITALIBERAREPARTI_BLOCCATA", Imp.VENDITALIBERAREPARTI_BLOCCATA, SqlDbType.Bit, 0)
            prm(8) = GestioneDB.GetPar__IN("@VISUALIZZA_ARTICOLI_DISPLAY", Imp.VISUALIZZA_ARTICOLI_DISPLAY, SqlDbType.Bit, 0)
            prm(9) = GestioneDB.GetPar__IN("@VISUALIZZA_SUBTOTALE_DISPLAY", Imp.VISUALIZZA_SUBTOTALE_DISPLAY, SqlDbType.Bit, 0)
            ' The Byte filter values map onto TinyInt, whose 0 to 255 range matches Byte exactly,
            ' so any value in the structure can be sent.
            prm(10) = GestioneDB.GetPar__IN("@TIPO_FILTRO_CNF", Imp.FILTRA_CNF_POS_OP, SqlDbType.TinyInt, 0)
            prm(11) = GestioneDB.GetPar__IN("@TIPO_FILTRO_CF", Imp.FILTRA_CF_POS_OP, SqlDbType.TinyInt, 0)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_IMPOSTAZIONI_UPDATE", prm, 0)

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(cn)
        End Try

    End Sub

    Public Shared Sub TRACE_LOGIN(ByVal codice As String, ByVal postazione As String, ByVal azienda As String, ByVal DataIn As DateTime?, ByVal success As Boolean, Optional ByVal logAutomatico As Boolean = False, Optional ByVal withBc As Boolean = False, Optional ByVal note As String = "", Optional ByVal DataOut As DateTime? = Nothing, Optional ByVal login As Boolean = True, Optional ByVal utilizzo As String = "")
        Dim cn As New SqlConnection

        Try

            cn.ConnectionString = GestioneDB.CNS

            cn.Open()

            Dim prm(10) As SqlParameter

            prm(0) = GestioneDB.GetPar__IN("@CODOPERATORE", codice, SqlDbType.NChar, 16)
            prm(1) = GestioneDB.GetPar__IN("@CODPOSTAZIONE", postazione, SqlDbType.NChar, 10)
            ' azienda is upper-cased before being sent as NChar(3). A Nothing value throws
            ' NullReferenceException here, before the procedure runs.
            prm(2) = GestioneDB.GetPar__IN("@KEYAZ", azienda.ToUpper, SqlDbType.NChar, 3)
            ' IIf turns a Nullable with no value into DBNull so that the column gets NULL;
            ' otherwise it passes the boxed DateTime. For example, the default DataIn of Nothing
            ' sends NULL.
            prm(3) = GestioneDB.GetPar__IN("@DATALOGIN", IIf(Not DataIn.HasValue, DBNull.Value, DataIn), SqlDbType.DateTime, 0)
            prm(4) = GestioneDB.GetPar__IN("@RIUSCITO", success, SqlDbType.Bit, 0)
            prm(5) = GestioneDB.GetPar__IN("@LOGAUTOMATICO", logAutomatico, SqlDbType.Bit, 0)
            prm(6) = GestioneDB.GetPar__IN("@WITHBC", withBc, SqlDbType.Bit, 0)
            ' note and utilizzo default to empty strings, so they are sent as empty text rather
            ' than NULL.
            prm(7) = GestioneDB.GetPar__IN("@NOTE", note, SqlDbType.NVarChar, 4000)
            prm(8) = GestioneDB.GetPar__IN("@UTILIZZO", utilizzo, SqlDbType.NVarChar, 4000)
            prm(9) = GestioneDB.GetPar__IN("@DATALOGOUT", IIf(Not DataOut.HasValue, DBNull.Value, DataOut), SqlDbType.DateTime, 0)
            prm(10) = GestioneDB.GetPar__IN("@IN", login, SqlDbType.Bit, 0)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_NEW_TRACCIAMENTO_LOGIN_OPERATORI_INSERT", prm, 0)

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(cn)
        End Try

    End Sub

    Public Shared Function gestioneConsumi(ByVal IdConto As Long, ByVal decimali As Byte) As Integer
        gestioneConsumi = 2
        Try

            ' Declared outside the Using block so the output values can still be read after the
            ' connection is disposed.
            Dim prm(7) As SqlParameter

            Using cn As New SqlConnection(GestioneDB.CNS)
                cn.Open()

                prm(0) = GestioneDB.GetPar__IN("@codOperatore", _codice, SqlDbType.NChar, 16)
                ' The outputs start as 2 for the result, 0 for the alert type and an empty alert
                ' text.
                prm(1) = GestioneDB.GetPar_OUT("@result", 2, SqlDbType.Int, 0)
                prm(2) = GestioneDB.GetPar_OUT("@tipoAllert", 0, SqlDbType.TinyInt, 0)
                prm(3) = GestioneDB.GetPar_OUT("@textAllert", String.Empty, SqlDbType.NVarChar, 4000)
                ' The company key and workstation come from AppParameters, the operator from
                ' _codice, and decimali is passed through as a TinyInt.
                prm(4) = GestioneDB.GetPar__IN("@keyAz", AppParameters.Azienda, SqlDbType.NChar, 3)
                prm(5) = GestioneDB.GetPar__IN("@idConto", IdConto, SqlDbType.BigInt, 0)
                prm(6) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
                prm(7) = GestioneDB.GetPar__IN("@decimali", decimali, SqlDbType.TinyInt, 0)
                GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_OPERATORI_CONSUMI_ESITO", prm, 0)

                ' CInt of a NULL result throws, and the Catch turns that into -1.
                gestioneConsumi = CInt(prm(1).Value)
            End Using
            '0 
            '1 Se risulta OK per mostrare Allert e valorizzare _GestionConsumi ATTENDIBILI
            '2 blocco
            If gestioneConsumi <= 1 Then
                ' Only results up to 1 refresh the alert fields: a result of 1 with type 3 and
                ' text padded by spaces stores 3 and the trimmed text, while a result of 2 keeps
                ' the earlier values. A NULL alert text makes CStr throw, and the method then
                ' returns -1.
                _gestioneConsumiTypeAllert = CByte(prm(2).Value)
                _gestioneConsumiTextAllert = CStr(prm(3).Value).Trim
            End If
        Catch ex As Exception
            ' Errors are logged with _VG_errRoot and _VG_errMode instead of being rethrown, so
            ' callers must treat -1 as a failure.
            gestioneConsumi = -1
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
        End Try
    End Function

End Class
