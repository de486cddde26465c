' Saves a role name and its permission flags to SQL Server through stored procedures, inserting or
' updating according to the caption on _bnInserisce. A single click handler sets up the shared
' _conn from GestioneDB.CNS(0), opens it, creates one SqlCommand and loads it with the name, a
' timestamp and one Bit per permission read from _ChkLstPermessiAbilitati. An insert that reports
' one affected row reuses the same command and connection to pass _iCount to a counter procedure,
' then clears the form. An update that reports one row clears the form and switches the captions
' of both buttons. Errors from any step are shown through Msg.Err, and the connection is released
' in a Finally.
Imports System.Data.SqlClient
Partial Public Class A024_TipologieOperatori
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the role on screen. A new role goes through SP_INSERT_TIPOLOGIEOPERATORI followed by
    ''' SP_INSERT_CONTATORETIPOLOGIEOPERATORI; an existing one goes through
    ''' SP_UPDATE_TIPOLOGIEOPERATORI. Each permission is a Bit parameter taken from the tick state
    ''' of _ChkLstPermessiAbilitati.
    ''' </summary>
    Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click

        Const _procName As String = "btnInsert_Click"

        ' The command is created only after _conn is open, from _conn.CreateCommand, so it always
        ' runs on this click's connection. This method sets no SqlTransaction on it, so the insert
        ' and the counter call that follows are two separate requests to the server rather than
        ' one unit.
        Dim _cmd As SqlCommand = Nothing

        ' When CheckIsEmpty returns True, the click does nothing here: no connection is opened and
        ' no procedure is called.
        If Not (CheckIsEmpty()) Then   'controlla se i campi obbligatori sono stati compilati
            ' The whole save runs synchronously on the UI thread inside this Try, so the form does
            ' not repaint or react to input until the last procedure returns, throws or times out.
            ' Connection setup is inside the Try too, so a wrong connection string or an
            ' unreachable server is reported by the same Catch as a failing procedure.
            Try

                'CONNESSIONE
                If (IsNothing(_conn)) Then _conn = New SqlConnection
                ' ConnectionString is assigned on every click and can only be set while the
                ' SqlConnection is closed. If _conn were still open from an earlier call, this
                ' line would throw InvalidOperationException and the Catch would report it. The
                ' field is reused across clicks; a new SqlConnection is created only when it is
                ' Nothing.
                _conn.ConnectionString = GestioneDB.CNS(0)
                ' The connection must be open before GetProgIdForCode receives it while the
                ' parameters are built, and before either ExecuteNonQuery.
                _conn.Open()
                '/CONNESSIONE

                _cmd = _conn.CreateCommand

                ' Inside this block a leading dot refers to _cmd. The AddParameter calls still
                ' pass _cmd by name, so they and the dotted members act on the same command
                ' object, which is never replaced within the block.
                With _cmd

                    ' Insert or update mode is chosen by the button caption. It is compared with
                    ' the text _DG returns for key 00670007 here and 00670504 below. Any code that
                    ' sets the caption must use the same _DG keys. If the caption matches neither
                    ' text, the click opens and closes the connection and does nothing else.
                    If (_bnInserisce.Text = _DG("00670007")) Then

                        ' The server resolves the procedure name only when ExecuteNonQuery runs,
                        ' and by then every parameter value, including the one from
                        ' GetProgIdForCode, has already been computed. A command made by
                        ' CreateCommand starts with the default CommandTimeout of 30 seconds, and
                        ' a procedure that runs longer raises an exception that the Catch reports.
                        .CommandText = "SP_INSERT_TIPOLOGIEOPERATORI"
                        ' With StoredProcedure, CommandText is taken as the procedure name and the
                        ' parameters are matched by name rather than position.
                        .CommandType = CommandType.StoredProcedure

                        ' @key and @keyaz come from AppParameters.Radice and
                        ' AppParameters.Azienda, not from the form. A new role is filed under the
                        ' values of the running installation, sent as 3-character NChar.
                        AddParameter(_cmd, "@key", ParameterDirection.Input, AppParameters.Radice, SqlDbType.NChar, 3)
                        ' Both keys are read from AppParameters at the moment of the click, so a
                        ' change to those values between two clicks affects the next insert
                        ' without reopening the form.
                        AddParameter(_cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 3)
                        ' GetProgIdForCode is evaluated while the parameter list is being built,
                        ' on the already open connection, so it runs before the insert itself. If
                        ' it throws, no insert is attempted. Its result is sent as an 8-character
                        ' NChar.
                        AddParameter(_cmd, "@progid", ParameterDirection.Input, GetProgIdForCode(_conn), SqlDbType.NChar, 8)
                        ' In this method, CheckIsEmpty is the only check on the name before it
                        ' reaches the procedure.
                        AddParameter(_cmd, "@denominazione", ParameterDirection.Input, _txtDenominazione.Text, SqlDbType.VarChar, 0)
                        ' @utente is an empty string on every insert; the form does not pass the
                        ' current operator's name to the procedure.
                        AddParameter(_cmd, "@utente", ParameterDirection.Input, "", SqlDbType.VarChar, 0)
                        ' @codazienda is also always empty here. It is separate from @keyaz, which
                        ' does carry AppParameters.Azienda, so on insert the company value reaches
                        ' the procedure only through @keyaz.
                        AddParameter(_cmd, "@codazienda", ParameterDirection.Input, "", SqlDbType.VarChar, 0)
                        ' SmallDateTime keeps minutes only and rounds the seconds. For example,
                        ' 10:29:29.998 is saved as 10:29 and 10:29:30 as 10:30. DateTime.Now is
                        ' the workstation's local clock, not the server's, so rows saved from
                        ' different machines carry their own clocks' times.
                        AddParameter(_cmd, "@dataultimoaggiornamento", ParameterDirection.Input, DateTime.Now, SqlDbType.SmallDateTime, 0)

                        ' Each permission is read by looking up its exact text in
                        ' _ChkLstPermessiAbilitati. The list item text, this string and the
                        ' procedure parameter name must stay identical. Items.IndexOf compares
                        ' with Equals, which is case-sensitive for strings. A name not in the list
                        ' gives -1, and GetItemChecked(-1) throws ArgumentOutOfRangeException.
                        ' Because every parameter is built before ExecuteNonQuery, the Catch then
                        ' reports it and nothing has been written. The order of these calls does
                        ' not matter to the server, since stored procedure parameters are bound by
                        ' name.
                        AddParameter(_cmd, "@MAIN_ANAGRAFICHE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("MAIN_ANAGRAFICHE")), SqlDbType.Bit, 0)
                        ' GetItemChecked returns True for any item whose state is not Unchecked,
                        ' so an item left Indeterminate is sent as 1 just like a ticked one.
                        ' Example: if MAIN_VENDITA is at index 1 and ticked, IndexOf returns 1,
                        ' GetItemChecked(1) returns True, and @MAIN_VENDITA goes out as Bit 1. If
                        ' it is unticked, the same steps give False and 0.
                        AddParameter(_cmd, "@MAIN_VENDITA", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("MAIN_VENDITA")), SqlDbType.Bit, 0)
                        ' If the list held the same text twice, IndexOf would return the first
                        ' position. Only the tick on the first copy of MAIN_DOCUMENTI would then
                        ' be sent, and a second copy would have no effect.
                        AddParameter(_cmd, "@MAIN_DOCUMENTI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("MAIN_DOCUMENTI")), SqlDbType.Bit, 0)
                        ' The TASTO_ entries start here. Each is looked up and sent on its own, so
                        ' nothing in this method makes a TASTO_ flag depend on a MAIN_ flag: a
                        ' role can go out with TASTO_REGISTRATORI at 1 and every MAIN_ flag at 0.
                        AddParameter(_cmd, "@TASTO_REGISTRATORI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_REGISTRATORI")), SqlDbType.Bit, 0)
                        ' Only the tick matters, not the selection. An item that is highlighted in
                        ' the list but not ticked is sent as 0, and a ticked item is sent as 1
                        ' whether or not it is selected.
                        AddParameter(_cmd, "@TASTO_ARTICOLI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_ARTICOLI")), SqlDbType.Bit, 0)
                        ' The match is made with Equals on the stored item, not with the text the
                        ' list displays. If the list were filled with objects that show
                        ' TASTO_CODICEABARRE but are not strings, the lookup would return -1
                        ' unless their Equals accepts the string, and the click would end in the
                        ' Catch.
                        AddParameter(_cmd, "@TASTO_CODICEABARRE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_CODICEABARRE")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_CONFEZIONI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_CONFEZIONI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_GIACENZE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_GIACENZE")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_MARCHE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_MARCHE")), SqlDbType.Bit, 0)
                        ' Every lookup scans the list from index 0 until it finds a match. With
                        ' 143 permission lookups per insert, a list of 150 items costs at most 143
                        ' × 150 = 21,450 string comparisons per click, and the cost grows with
                        ' each item added to both the list and this sequence.
                        AddParameter(_cmd, "@VENDITA_MODIFICA_PREZZO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("VENDITA_MODIFICA_PREZZO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_MULTILISTINI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_MULTILISTINI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_BANCHE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_BANCHE")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_CATEGORIE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_CATEGORIE")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_VALUTE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_VALUTE")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_GRUPPI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_GRUPPI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_GRUPPITOUCH", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_GRUPPITOUCH")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_TIPIDIPAGAMENTO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_TIPIDIPAGAMENTO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_SETTORI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_SETTORI")), SqlDbType.Bit, 0)
                        ' TASTO_ORDINI is the start of TASTO_ORDINI_RICEVUTI and
                        ' TASTO_ORDINIINTERNI further down. IndexOf compares whole strings, so
                        ' this lookup finds only the item whose text is exactly TASTO_ORDINI.
                        AddParameter(_cmd, "@TASTO_ORDINI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_ORDINI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_FORNITORI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_FORNITORI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_CLIENTI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_CLIENTI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_TIPOLOGIECLIENTI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_TIPOLOGIECLIENTI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_OPERATORI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_OPERATORI")), SqlDbType.Bit, 0)
                        ' TASTO_TIPOLOGIEOPERATORI gets no special handling in this method; it is
                        ' read from the list and sent exactly like the flags around it.
                        AddParameter(_cmd, "@TASTO_TIPOLOGIEOPERATORI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_TIPOLOGIEOPERATORI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_VETTORI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_VETTORI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_EMITTENTIBUONIPASTO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_EMITTENTIBUONIPASTO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_DISTRIBUTORIEDICOLA", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_DISTRIBUTORIEDICOLA")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_CARDS", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_CARDS")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_TURNI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_TURNI")), SqlDbType.Bit, 0)
                        ' TASTO_ARTICOLI above is the start of TASTO_ARTICOLIFORNITORI, yet the
                        ' two are separate items, and ticking one changes nothing in the value
                        ' sent for the other.
                        AddParameter(_cmd, "@TASTO_ARTICOLIFORNITORI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_ARTICOLIFORNITORI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_SITUAZIONEARTICOLI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_SITUAZIONEARTICOLI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_DOCUMENTIFISCALI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_DOCUMENTIFISCALI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_BARCODES", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_BARCODES")), SqlDbType.Bit, 0)
                        ' TASTO_ORDINI_RICEVUTI has an underscore before RICEVUTI, while
                        ' TASTO_ORDINIINTERNI has none between ORDINI and INTERNI. The list text
                        ' must copy each spelling exactly, underscores included, or the lookup
                        ' returns -1.
                        AddParameter(_cmd, "@TASTO_ORDINI_RICEVUTI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_ORDINI_RICEVUTI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_FATTUREDIFFERITE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_FATTUREDIFFERITE")), SqlDbType.Bit, 0)
                        ' Flags starting with VENDITA_ are not all together. Besides the run
                        ' starting here, VENDITA_MODIFICA_PREZZO, VENDITA_BLOCCATOUCH,
                        ' VENDITA_VENDITA_LIBERA, VENDITA_VENDITA_VALORE, VENDITA_CHIUSURA_CONTO,
                        ' VENDITA_RESO_VALORE_NEGATIVO and VENDITA_CAMBIO_LISTINO appear elsewhere
                        ' in the sequence, each read on its own.
                        AddParameter(_cmd, "@VENDITA_CAMBIOTURNO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("VENDITA_CAMBIOTURNO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@VENDITA_SCONTO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("VENDITA_SCONTO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@VENDITA_VENDITAACLIENTI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("VENDITA_VENDITAACLIENTI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@VENDITA_OPERATORIINVENDITA", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("VENDITA_OPERATORIINVENDITA")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@VENDITA_RESTO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("VENDITA_RESTO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@AUTOCONSUMO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("AUTOCONSUMO")), SqlDbType.Bit, 0)
                        ' The ARTICOLI_ run starts here. ARTICOLI_PREZZOACQUISTO and
                        ' ARTICOLI_PREZZOVENDITA are separate items, so a role can be sent with
                        ' one at 1 and the other at 0.
                        AddParameter(_cmd, "@ARTICOLI_PREZZOACQUISTO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ARTICOLI_PREZZOACQUISTO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@ARTICOLI_PREZZOVENDITA", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ARTICOLI_PREZZOVENDITA")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@ARTICOLI_UNITAMISURE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ARTICOLI_UNITAMISURE")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@ARTICOLI_PARAMETRIRIORDINO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ARTICOLI_PARAMETRIRIORDINO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@ARTICOLI_QTAARTICOLO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ARTICOLI_QTAARTICOLO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "ARTICOLI_INSERISCI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ARTICOLI_INSERISCI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@ARTICOLI_ELIMINA", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ARTICOLI_ELIMINA")), SqlDbType.Bit, 0)
                        ' The four ORDINI_TAB items here and the four
                        ' ORDINI_TAB..._INSERIMENTOARTICOLI items below are separate. Nothing ties
                        ' a suffixed flag to its tab flag, so ORDINI_TABEVASI_INSERIMENTOARTICOLI
                        ' can go out as 1 while ORDINI_TABEVASI goes out as 0.
                        AddParameter(_cmd, "@ORDINI_TABCOMPILAZIONE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ORDINI_TABCOMPILAZIONE")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@ORDINI_TABRICEZIONE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ORDINI_TABRICEZIONE")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@ORDINI_TABEVASI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ORDINI_TABEVASI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@ORDINI_TABDASALDARE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ORDINI_TABDASALDARE")), SqlDbType.Bit, 0)
                        ' ORDINI_TABCOMPILAZIONE is the start of this longer text, but the
                        ' whole-string match keeps them apart and each lookup lands on its own
                        ' item. Removing the short item from the list would make only its own
                        ' lookup fail, not this one.
                        AddParameter(_cmd, "@ORDINI_TABCOMPILAZIONE_INSERIMENTOARTICOLI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ORDINI_TABCOMPILAZIONE_INSERIMENTOARTICOLI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@ORDINI_TABRICEZIONE_INSERIMENTOARTICOLI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ORDINI_TABRICEZIONE_INSERIMENTOARTICOLI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@ORDINI_TABEVASI_INSERIMENTOARTICOLI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ORDINI_TABEVASI_INSERIMENTOARTICOLI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@ORDINI_TABDASALDARE_INSERIMENTOARTICOLI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ORDINI_TABDASALDARE_INSERIMENTOARTICOLI")), SqlDbType.Bit, 0)
                        ' VENDITA_BLOCCATOUCH and TASTO_GRUPPITOUCH both end in TOUCH but are
                        ' separate items, each sent from its own tick.
                        AddParameter(_cmd, "@VENDITA_BLOCCATOUCH", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("VENDITA_BLOCCATOUCH")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_EDICOLA", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_EDICOLA")), SqlDbType.Bit, 0)
                        ' TASTO_PHOTOEURO3 ends in a digit that is part of the text; the list item
                        ' must carry the same digit for IndexOf to find it.
                        AddParameter(_cmd, "@TASTO_PHOTOEURO3", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_PHOTOEURO3")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_BACKUP", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_BACKUP")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_ESPORTAZIONESIGLA", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_ESPORTAZIONESIGLA")), SqlDbType.Bit, 0)
                        ' TASTO_STATISTICHE and the STATISTICHE_FILTRO_ entries below are read
                        ' independently, so each filter flag is sent ticked or unticked whatever
                        ' value this flag has.
                        AddParameter(_cmd, "@TASTO_STATISTICHE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_STATISTICHE")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_STAMPE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_STAMPE")), SqlDbType.Bit, 0)
                        ' TASTO_FATTURAZIONEBUONIPASTO and TASTO_EMITTENTIBUONIPASTO are two
                        ' different items, each sent from its own tick.
                        AddParameter(_cmd, "@TASTO_FATTURAZIONEBUONIPASTO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_FATTURAZIONEBUONIPASTO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_ORDINIINTERNI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_ORDINIINTERNI")), SqlDbType.Bit, 0)
                        ' Ten STATISTICHE_FILTRO_ items run from here to
                        ' STATISTICHE_FILTRO_VENDITE. An eleventh, STATISTICHE_FILTRO_OPERATORI,
                        ' comes later after the PRINCIPALE_ items and is found by its own text
                        ' like the rest.
                        AddParameter(_cmd, "@STATISTICHE_FILTRO_FATTURE_EMESSE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("STATISTICHE_FILTRO_FATTURE_EMESSE")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@STATISTICHE_FILTRO_FIDELITY", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("STATISTICHE_FILTRO_FIDELITY")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@STATISTICHE_FILTRO_GIACENZE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("STATISTICHE_FILTRO_GIACENZE")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@STATISTICHE_FILTRO_LETTORE_BIOMETRICO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("STATISTICHE_FILTRO_LETTORE_BIOMETRICO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@STATISTICHE_FILTRO_MARGINI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("STATISTICHE_FILTRO_MARGINI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@STATISTICHE_FILTRO_MOVIMENTI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("STATISTICHE_FILTRO_MOVIMENTI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@STATISTICHE_FILTRO_ORDINI_FRN_ESTERNO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("STATISTICHE_FILTRO_ORDINI_FRN_ESTERNO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@STATISTICHE_FILTRO_ORDINI_FRN_INTERNO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("STATISTICHE_FILTRO_ORDINI_FRN_INTERNO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@STATISTICHE_FILTRO_RESI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("STATISTICHE_FILTRO_RESI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@STATISTICHE_FILTRO_VENDITE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("STATISTICHE_FILTRO_VENDITE")), SqlDbType.Bit, 0)
                        ' VENDITA_VENDITA_LIBERA and VENDITA_VENDITA_VALORE repeat the word
                        ' VENDITA. The list text must carry the doubled word as well, or IndexOf
                        ' returns -1 and the click ends in the Catch before anything is sent.
                        AddParameter(_cmd, "@VENDITA_VENDITA_LIBERA", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("VENDITA_VENDITA_LIBERA")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@VENDITA_VENDITA_VALORE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("VENDITA_VENDITA_VALORE")), SqlDbType.Bit, 0)
                        ' FORM_CHIUSURE_FISCALI is the only flag here whose text starts with
                        ' FORM_; it is looked up by its full text like the others.
                        AddParameter(_cmd, "@FORM_CHIUSURE_FISCALI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("FORM_CHIUSURE_FISCALI")), SqlDbType.Bit, 0)
                        ' SAFEPAY_FORM_FUNZIONI and its three TASTO sub-items here are independent
                        ' Bits. Two more SAFEPAY_ flags,
                        ' SAFEPAY_FORM_FUNZIONI_TASTO_USCITA_CONTANTE and
                        ' SAFEPAY_VENDITA_VISUALIZZA_TOTALE, come near the end of the branch.
                        AddParameter(_cmd, "@SAFEPAY_FORM_FUNZIONI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("SAFEPAY_FORM_FUNZIONI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@SAFEPAY_FORM_FUNZIONI_TASTO_PRELIEVO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("SAFEPAY_FORM_FUNZIONI_TASTO_PRELIEVO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@SAFEPAY_FORM_FUNZIONI_TASTO_CARICO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("SAFEPAY_FORM_FUNZIONI_TASTO_CARICO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@SAFEPAY_FORM_FUNZIONI_TASTO_CASSETTO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("SAFEPAY_FORM_FUNZIONI_TASTO_CASSETTO")), SqlDbType.Bit, 0)
                        ' The two PRINCIPALE_CONSENTI_ items are separate, so a role may be sent
                        ' with one of them at 1 and the other at 0.
                        AddParameter(_cmd, "@PRINCIPALE_CONSENTI_MINIMIZZA", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("PRINCIPALE_CONSENTI_MINIMIZZA")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@PRINCIPALE_CONSENTI_CHIUDI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("PRINCIPALE_CONSENTI_CHIUDI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@STATISTICHE_FILTRO_OPERATORI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("STATISTICHE_FILTRO_OPERATORI")), SqlDbType.Bit, 0)
                        ' GLORYCASH_POWER is a different string from the GLORYCASHEVO_ items
                        ' further down. A list item with one of those texts never satisfies the
                        ' lookup for the other.
                        AddParameter(_cmd, "@GLORYCASH_POWER", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("GLORYCASH_POWER")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@SCONTRINO_RESOSUSINGOLO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("SCONTRINO_RESOSUSINGOLO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@RISTO_ELIMINA_TAVOLO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("RISTO_ELIMINA_TAVOLO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@FIDELITY_TASTO_CARICA_CARD", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("FIDELITY_TASTO_CARICA_CARD")), SqlDbType.Bit, 0)
                        ' CASHLOGY_FUNZIONI comes first, and the CASHLOGY_ABILITA_ and
                        ' CASHLOGY_CAMBIO_ items follow a few lines later. None of them depends on
                        ' it, so a sub-flag can be sent as 1 for a role whose CASHLOGY_FUNZIONI
                        ' goes out as 0.
                        AddParameter(_cmd, "@CASHLOGY_FUNZIONI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHLOGY_FUNZIONI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@ORDINI_NEW_RIPRISTINA_ORDINI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ORDINI_NEW_RIPRISTINA_ORDINI")), SqlDbType.Bit, 0)
                        ' SCONTRINO_ELIMINARIGACONTO and SCONTRINO_ELIMINA_DOPO_COMANDA, which is
                        ' sent after the workstation rule, are different strings and different
                        ' items.
                        AddParameter(_cmd, "@SCONTRINO_ELIMINARIGACONTO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("SCONTRINO_ELIMINARIGACONTO")), SqlDbType.Bit, 0)
                        ' Thirteen CASHLOGY_ABILITA_ items run from here through
                        ' CASHLOGY_ABILITA_MAINTENANCE, each looked up by its full text.
                        AddParameter(_cmd, "@CASHLOGY_ABILITA_STATUS", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHLOGY_ABILITA_STATUS")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHLOGY_ABILITA_ADDCHANGE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHLOGY_ABILITA_ADDCHANGE")), SqlDbType.Bit, 0)
                        ' CASHLOGY_ABILITA_ADDCHANGE is the start of this item's text. IndexOf
                        ' compares whole strings, so the two never match each other and each sends
                        ' its own tick.
                        AddParameter(_cmd, "@CASHLOGY_ABILITA_ADDCHANGEONECENT", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHLOGY_ABILITA_ADDCHANGEONECENT")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHLOGY_ABILITA_REMOVECASH", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHLOGY_ABILITA_REMOVECASH")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHLOGY_ABILITA_REMOVESTACKER", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHLOGY_ABILITA_REMOVESTACKER")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHLOGY_ABILITA_COMPLETEEMPTY", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHLOGY_ABILITA_COMPLETEEMPTY")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHLOGY_ABILITA_GIVECHANGE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHLOGY_ABILITA_GIVECHANGE")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHLOGY_ABILITA_CLOSETILLFLOAT", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHLOGY_ABILITA_CLOSETILLFLOAT")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHLOGY_ABILITA_SEELOG", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHLOGY_ABILITA_SEELOG")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHLOGY_ABILITA_SETTHECOINTOZERO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHLOGY_ABILITA_SETTHECOINTOZERO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHLOGY_ABILITA_STATISTICS", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHLOGY_ABILITA_STATISTICS")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHLOGY_ABILITA_SCREENONTOP", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHLOGY_ABILITA_SCREENONTOP")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHLOGY_ABILITA_MAINTENANCE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHLOGY_ABILITA_MAINTENANCE")), SqlDbType.Bit, 0)
                        ' Six CASHLOGY_CAMBIO_ items run from here through
                        ' CASHLOGY_CAMBIO_MANUALDEPOSITBUTTON. They are read independently of the
                        ' CASHLOGY_ABILITA_ run above.
                        AddParameter(_cmd, "@CASHLOGY_CAMBIO_ABILITAEMISSIONE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHLOGY_CAMBIO_ABILITAEMISSIONE")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHLOGY_CAMBIO_SEESECONDSCREEN", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHLOGY_CAMBIO_SEESECONDSCREEN")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHLOGY_CAMBIO_ACCEPTBUTTON", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHLOGY_CAMBIO_ACCEPTBUTTON")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHLOGY_CAMBIO_PARTIALCHARGING", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHLOGY_CAMBIO_PARTIALCHARGING")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHLOGY_CAMBIO_INTRODUCECENTSMANUALLY", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHLOGY_CAMBIO_INTRODUCECENTSMANUALLY")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHLOGY_CAMBIO_MANUALDEPOSITBUTTON", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHLOGY_CAMBIO_MANUALDEPOSITBUTTON")), SqlDbType.Bit, 0)
                        ' Eight CASHKEEPER_ items run from here through CASHKEEPER_VEDICONTENUTO.
                        ' None of the later ones depends on the value sent for
                        ' CASHKEEPER_FUNZIONI.
                        AddParameter(_cmd, "@CASHKEEPER_FUNZIONI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHKEEPER_FUNZIONI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHKEEPER_EMISSIONE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHKEEPER_EMISSIONE")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHKEEPER_RESET", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHKEEPER_RESET")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHKEEPER_CONFIGURAZIONI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHKEEPER_CONFIGURAZIONI")), SqlDbType.Bit, 0)
                        ' CASHKEEPER_RESET above is the start of CASHKEEPER_RESET1C. The
                        ' whole-string match keeps the two apart, so each reads its own tick.
                        AddParameter(_cmd, "@CASHKEEPER_RESET1C", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHKEEPER_RESET1C")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHKEEPER_TRASFERIMENTO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHKEEPER_TRASFERIMENTO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHKEEPER_CASSETTO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHKEEPER_CASSETTO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHKEEPER_VEDICONTENUTO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHKEEPER_VEDICONTENUTO")), SqlDbType.Bit, 0)
                        ' Nine GLORYCASHEVO_ items run from here through
                        ' GLORYCASHEVO_VENDITA_EMISSIONE. GLORYCASHEVO_INVENTARIO and
                        ' GLORYCASHEVO_VENDITA_INVENTARIO are distinct texts and distinct flags.
                        AddParameter(_cmd, "@GLORYCASHEVO_FUNZIONI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("GLORYCASHEVO_FUNZIONI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@GLORYCASHEVO_INVENTARIO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("GLORYCASHEVO_INVENTARIO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@GLORYCASHEVO_PRELIEVO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("GLORYCASHEVO_PRELIEVO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@GLORYCASHEVO_DEPOSITO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("GLORYCASHEVO_DEPOSITO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@GLORYCASHEVO_CAMBIO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("GLORYCASHEVO_CAMBIO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@GLORYCASHEVO_MANUTENZIONE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("GLORYCASHEVO_MANUTENZIONE")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@GLORYCASHEVO_ARCHIVIAZIONE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("GLORYCASHEVO_ARCHIVIAZIONE")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@GLORYCASHEVO_VENDITA_INVENTARIO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("GLORYCASHEVO_VENDITA_INVENTARIO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@GLORYCASHEVO_VENDITA_EMISSIONE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("GLORYCASHEVO_VENDITA_EMISSIONE")), SqlDbType.Bit, 0)
                        ' CHIUSURE_ flags are spread out. CHIUSURE_FLAG_TIPO_CHIUSURE and
                        ' CHIUSURE_CUSTOMIZED are here, CHIUSURE_RAPPORTO_X comes after the
                        ' workstation rule, and FORM_CHIUSURE_FISCALI came earlier under a
                        ' different prefix. Each is read on its own.
                        AddParameter(_cmd, "@CHIUSURE_FLAG_TIPO_CHIUSURE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CHIUSURE_FLAG_TIPO_CHIUSURE")), SqlDbType.Bit, 0)
                        ' SCONTRINO_IMPOSTA_OPERATORE_CONTO shares its start with
                        ' SCONTRINO_IMPOSTA_QTA below. Only the exact text is matched, so neither
                        ' lookup can pick up the other item.
                        AddParameter(_cmd, "@SCONTRINO_IMPOSTA_OPERATORE_CONTO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("SCONTRINO_IMPOSTA_OPERATORE_CONTO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CHIUSURE_CUSTOMIZED", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CHIUSURE_CUSTOMIZED")), SqlDbType.Bit, 0)
                        ' SAFEPAY_FORM_FUNZIONI_TASTO_USCITA_CONTANTE is sent here, well after the
                        ' other SAFEPAY_FORM_FUNZIONI_TASTO_ flags, and is read on its own rather
                        ' than together with them.
                        AddParameter(_cmd, "@SAFEPAY_FORM_FUNZIONI_TASTO_USCITA_CONTANTE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("SAFEPAY_FORM_FUNZIONI_TASTO_USCITA_CONTANTE")), SqlDbType.Bit, 0)
                        ' This is the last flag read before the workstation rule for
                        ' VENDITA_CHIUSURA_CONTO. If any lookup up to here has failed, the click
                        ' is already in the Catch and the rule below is never reached.
                        AddParameter(_cmd, "@SAFEPAY_VENDITA_VISUALIZZA_TOTALE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("SAFEPAY_VENDITA_VISUALIZZA_TOTALE")), SqlDbType.Bit, 0)
                        ' When _VG_SCONTRINO_Postazione_abilitata_PermessoChiusuraConto is not
                        ' True, the checkbox is ignored and VENDITA_CHIUSURA_CONTO is always saved
                        ' as granted. On such a station, unticking the item has no effect. Only a
                        ' station with the flag set can store False for this permission.
                        If (_VG_SCONTRINO_Postazione_abilitata_PermessoChiusuraConto = True) Then
                            ' With the flag set, the item must exist. If VENDITA_CHIUSURA_CONTO is
                            ' missing from the list, IndexOf gives -1 and the click ends in the
                            ' Catch before either procedure runs.
                            AddParameter(_cmd, "@VENDITA_CHIUSURA_CONTO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("VENDITA_CHIUSURA_CONTO")), SqlDbType.Bit, 0)
                        Else
                            ' This path does no lookup, so the list can lack a
                            ' VENDITA_CHIUSURA_CONTO item without any exception. The literal True
                            ' goes out as Bit 1.
                            AddParameter(_cmd, "@VENDITA_CHIUSURA_CONTO", ParameterDirection.Input, True, SqlDbType.Bit, 0)
                        End If

                        ' The remaining flags are read from the list again; the workstation flag
                        ' affects only VENDITA_CHIUSURA_CONTO.
                        AddParameter(_cmd, "@SCONTRINO_ELIMINA_DOPO_COMANDA", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("SCONTRINO_ELIMINA_DOPO_COMANDA")), SqlDbType.Bit, 0)
                        ' SCONTRINO_IMPOSTA_QTA is the start of the next item's text,
                        ' SCONTRINO_IMPOSTA_QTA_DOPO_COMANDA. The exact match keeps them apart, so
                        ' ticking one does not change the value sent for the other.
                        AddParameter(_cmd, "@SCONTRINO_IMPOSTA_QTA", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("SCONTRINO_IMPOSTA_QTA")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@SCONTRINO_IMPOSTA_QTA_DOPO_COMANDA", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("SCONTRINO_IMPOSTA_QTA_DOPO_COMANDA")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@SETTAGGI_IMPOSTAZIONI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("SETTAGGI_IMPOSTAZIONI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@VENDITA_RESO_VALORE_NEGATIVO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("VENDITA_RESO_VALORE_NEGATIVO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@DOCUMENTI_ELIMINAZIONE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("DOCUMENTI_ELIMINAZIONE")), SqlDbType.Bit, 0)
                        ' CHIUSURE_RAPPORTO_X ends in a single letter that is part of the match.
                        ' An item text without it, or with a lowercase x, makes IndexOf return -1.
                        AddParameter(_cmd, "@CHIUSURE_RAPPORTO_X", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CHIUSURE_RAPPORTO_X")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASSETTI_OPERATORI_CHIUSURA_IMMEDIATA", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASSETTI_OPERATORI_CHIUSURA_IMMEDIATA")), SqlDbType.Bit, 0)
                        ' This is the last parameter of the insert. The command now holds 150
                        ' parameters: @key, @keyaz, @progid, @denominazione, @utente, @codazienda
                        ' and the timestamp, plus 143 permission Bits.
                        AddParameter(_cmd, "@VENDITA_CAMBIO_LISTINO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("VENDITA_CAMBIO_LISTINO")), SqlDbType.Bit, 0)


                        ' Success means exactly one affected row. ExecuteNonQuery returns the row
                        ' count the server reports for the whole procedure. It returns -1 if the
                        ' procedure runs SET NOCOUNT ON, and more than 1 if the procedure touches
                        ' further rows, for example through a trigger or a second statement. In
                        ' both cases the error message is shown even though the procedure ran, and
                        ' the counter procedure is skipped.
                        If .ExecuteNonQuery() = 1 Then
                            ' The same SqlCommand is reused for the counter procedure, so the role
                            ' parameters must be removed first. If they stayed, every permission
                            ' parameter would be sent to SP_INSERT_CONTATORETIPOLOGIEOPERATORI,
                            ' and SQL Server rejects a call that passes parameters the procedure
                            ' does not declare.
                            .Parameters.Clear()
                            ' Only CommandText and the parameter list change here. The command
                            ' keeps its connection, so the counter call runs on the same open
                            ' _conn straight after the insert, with no other request from this
                            ' method in between.
                            .CommandText = "SP_INSERT_CONTATORETIPOLOGIEOPERATORI"

                            ' CommandType is still StoredProcedure from the first call, so only
                            ' CommandText and this single parameter change. The counter call runs
                            ' only after the role row was inserted with a count of 1. If this call
                            ' throws, the role row is already written, the Catch reports the
                            ' error, and the form keeps its values because the clearing below is
                            ' skipped.
                            AddParameter(_cmd, "@count", ParameterDirection.Input, _iCount, SqlDbType.Int, 4)
                            ' The row count this call returns is not examined. Any value, 0 or -1
                            ' included, leads on to clearing the form, and only an exception stops
                            ' that. _iCount is sent as it stands and this method never changes it,
                            ' so two inserts in a row send the same value unless other code
                            ' updates it.
                            .ExecuteNonQuery()

                            ' The name is cleared and the permission list reset only after both
                            ' procedures return without an exception. The caption is left as it
                            ' is, so the next click inserts another role.
                            Clear(_txtDenominazione, True)
                            ' Clearing runs while _conn is still open, and KillConn runs only in
                            ' the Finally. If Clear or AzzeraListaPermessi throws, the Catch
                            ' reports it even though both procedures have already completed.
                            AzzeraListaPermessi()
                        Else
                            ' Reached when the insert reports a row count other than 1. The
                            ' counter procedure is not called, and the name and ticked permissions
                            ' stay on the form.
                            Msg.Err(_DG("88880503") & " TIPOLOGIEOPERATORI", True, 0)
                        End If

                    ElseIf (_bnInserisce.Text = _DG("00670504")) Then

                        ' Each branch sets its own CommandText and CommandType, because only one
                        ' branch runs per click.
                        .CommandText = "SP_UPDATE_TIPOLOGIEOPERATORI"
                        ' _cmd was created by CreateCommand at the start of this click, so its
                        ' Parameters collection is empty here. No Clear is needed before the
                        ' update parameters go in, unlike the counter call in the insert branch.
                        .CommandType = CommandType.StoredProcedure
                        ' Unlike the insert, the update sends neither @key nor @keyaz, and the
                        ' code comes from _txtCodice rather than from GetProgIdForCode. _txtCodice
                        ' must therefore hold the code of the role being edited whenever the
                        ' caption is in update mode.
                        AddParameter(_cmd, "@code", ParameterDirection.Input, _txtCodice.Text, SqlDbType.NChar, 0)
                        ' The text in the name box is sent on every update, whether or not the
                        ' user changed it, next to the code from _txtCodice.
                        AddParameter(_cmd, "@denominazione", ParameterDirection.Input, _txtDenominazione.Text, SqlDbType.VarChar, 0)
                        ' As on insert, @utente and @codazienda go out as empty strings, so an
                        ' update passes no operator name and no company code from the form.
                        AddParameter(_cmd, "@utente", ParameterDirection.Input, "", SqlDbType.VarChar, 0)
                        AddParameter(_cmd, "@codazienda", ParameterDirection.Input, "", SqlDbType.VarChar, 0)
                        ' The same minute-rounded local timestamp as on insert.
                        AddParameter(_cmd, "@dataultimoaggiornamento", ParameterDirection.Input, DateTime.Now, SqlDbType.SmallDateTime, 0)

                        ' This list mirrors the insert list flag for flag. A permission added to
                        ' the checked list and to one procedure also needs its entry in both
                        ' branches and in the other procedure. Otherwise a procedure is called
                        ' with a surplus parameter, or without one it declares, and SQL Server
                        ' rejects the call unless the procedure gives that parameter a default.
                        AddParameter(_cmd, "@MAIN_ANAGRAFICHE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("MAIN_ANAGRAFICHE")), SqlDbType.Bit, 0)
                        ' Every flag is sent on each update, whether or not the user touched it,
                        ' so the procedure receives whatever the list shows at the moment of the
                        ' click. If the list did not show the role's current permissions when
                        ' editing started, untouched items are sent with whatever tick they happen
                        ' to have.
                        AddParameter(_cmd, "@MAIN_VENDITA", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("MAIN_VENDITA")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@MAIN_DOCUMENTI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("MAIN_DOCUMENTI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_REGISTRATORI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_REGISTRATORI")), SqlDbType.Bit, 0)
                        ' Example: a role saved earlier with TASTO_ARTICOLI ticked, then edited
                        ' with that item unticked, sends @TASTO_ARTICOLI as 0 here. The method has
                        ' no separate check against taking a permission away.
                        AddParameter(_cmd, "@TASTO_ARTICOLI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_ARTICOLI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_CODICEABARRE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_CODICEABARRE")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_CONFEZIONI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_CONFEZIONI")), SqlDbType.Bit, 0)
                        ' TASTO_GIACENZE and STATISTICHE_FILTRO_GIACENZE further down share a word
                        ' but are different texts, each read from its own item.
                        AddParameter(_cmd, "@TASTO_GIACENZE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_GIACENZE")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_MARCHE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_MARCHE")), SqlDbType.Bit, 0)
                        ' Each lookup text here must equal the one in the insert branch. If an
                        ' item were renamed and only the insert branch updated, inserts would
                        ' succeed while every update ended in the Catch with IndexOf returning -1.
                        AddParameter(_cmd, "@VENDITA_MODIFICA_PREZZO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("VENDITA_MODIFICA_PREZZO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_MULTILISTINI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_MULTILISTINI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_BANCHE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_BANCHE")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_CATEGORIE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_CATEGORIE")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_VALUTE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_VALUTE")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_GRUPPI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_GRUPPI")), SqlDbType.Bit, 0)
                        ' TASTO_GRUPPI on the line above is the start of TASTO_GRUPPITOUCH. The
                        ' whole-string match sends each one from its own tick.
                        AddParameter(_cmd, "@TASTO_GRUPPITOUCH", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_GRUPPITOUCH")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_TIPIDIPAGAMENTO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_TIPIDIPAGAMENTO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_SETTORI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_SETTORI")), SqlDbType.Bit, 0)
                        ' TASTO_ORDINI here is sent from the item whose text is exactly
                        ' TASTO_ORDINI. The ORDINI_TAB flags further down are separate items and
                        ' are not affected by it.
                        AddParameter(_cmd, "@TASTO_ORDINI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_ORDINI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_FORNITORI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_FORNITORI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_CLIENTI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_CLIENTI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_TIPOLOGIECLIENTI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_TIPOLOGIECLIENTI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_OPERATORI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_OPERATORI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_TIPOLOGIEOPERATORI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_TIPOLOGIEOPERATORI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_VETTORI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_VETTORI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_EMITTENTIBUONIPASTO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_EMITTENTIBUONIPASTO")), SqlDbType.Bit, 0)
                        ' TASTO_DISTRIBUTORIEDICOLA and TASTO_EDICOLA, further down, are different
                        ' strings. A list item with one of those texts does not satisfy the lookup
                        ' for the other.
                        AddParameter(_cmd, "@TASTO_DISTRIBUTORIEDICOLA", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_DISTRIBUTORIEDICOLA")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_CARDS", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_CARDS")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_TURNI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_TURNI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_ARTICOLIFORNITORI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_ARTICOLIFORNITORI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_SITUAZIONEARTICOLI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_SITUAZIONEARTICOLI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_DOCUMENTIFISCALI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_DOCUMENTIFISCALI")), SqlDbType.Bit, 0)
                        ' TASTO_BARCODES and TASTO_CODICEABARRE above are two separate items with
                        ' two separate parameters, each sent from its own tick.
                        AddParameter(_cmd, "@TASTO_BARCODES", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_BARCODES")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_ORDINI_RICEVUTI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_ORDINI_RICEVUTI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_FATTUREDIFFERITE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_FATTUREDIFFERITE")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@VENDITA_CAMBIOTURNO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("VENDITA_CAMBIOTURNO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@VENDITA_SCONTO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("VENDITA_SCONTO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@VENDITA_VENDITAACLIENTI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("VENDITA_VENDITAACLIENTI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@VENDITA_OPERATORIINVENDITA", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("VENDITA_OPERATORIINVENDITA")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@VENDITA_RESTO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("VENDITA_RESTO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@AUTOCONSUMO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("AUTOCONSUMO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@ARTICOLI_PREZZOACQUISTO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ARTICOLI_PREZZOACQUISTO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@ARTICOLI_PREZZOVENDITA", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ARTICOLI_PREZZOVENDITA")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@ARTICOLI_UNITAMISURE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ARTICOLI_UNITAMISURE")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@ARTICOLI_PARAMETRIRIORDINO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ARTICOLI_PARAMETRIRIORDINO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@ARTICOLI_QTAARTICOLO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ARTICOLI_QTAARTICOLO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "ARTICOLI_INSERISCI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ARTICOLI_INSERISCI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@ARTICOLI_ELIMINA", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ARTICOLI_ELIMINA")), SqlDbType.Bit, 0)
                        ' As in the insert branch, the eight ORDINI_TAB flags here and below are
                        ' sent independently. An update can send a tab flag as 0 while its
                        ' _INSERIMENTOARTICOLI flag goes out as 1.
                        AddParameter(_cmd, "@ORDINI_TABCOMPILAZIONE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ORDINI_TABCOMPILAZIONE")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@ORDINI_TABRICEZIONE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ORDINI_TABRICEZIONE")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@ORDINI_TABEVASI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ORDINI_TABEVASI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@ORDINI_TABDASALDARE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ORDINI_TABDASALDARE")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@ORDINI_TABCOMPILAZIONE_INSERIMENTOARTICOLI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ORDINI_TABCOMPILAZIONE_INSERIMENTOARTICOLI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@ORDINI_TABRICEZIONE_INSERIMENTOARTICOLI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ORDINI_TABRICEZIONE_INSERIMENTOARTICOLI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@ORDINI_TABEVASI_INSERIMENTOARTICOLI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ORDINI_TABEVASI_INSERIMENTOARTICOLI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@ORDINI_TABDASALDARE_INSERIMENTOARTICOLI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ORDINI_TABDASALDARE_INSERIMENTOARTICOLI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@VENDITA_BLOCCATOUCH", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("VENDITA_BLOCCATOUCH")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_EDICOLA", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_EDICOLA")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_PHOTOEURO3", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_PHOTOEURO3")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_BACKUP", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_BACKUP")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_ESPORTAZIONESIGLA", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_ESPORTAZIONESIGLA")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_STATISTICHE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_STATISTICHE")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_STAMPE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_STAMPE")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_FATTURAZIONEBUONIPASTO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_FATTURAZIONEBUONIPASTO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@TASTO_ORDINIINTERNI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("TASTO_ORDINIINTERNI")), SqlDbType.Bit, 0)
                        ' The STATISTICHE_FILTRO_ flags are again sent without regard to
                        ' TASTO_STATISTICHE above, so an update can send a filter flag as 1 while
                        ' TASTO_STATISTICHE is sent as 0.
                        AddParameter(_cmd, "@STATISTICHE_FILTRO_FATTURE_EMESSE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("STATISTICHE_FILTRO_FATTURE_EMESSE")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@STATISTICHE_FILTRO_FIDELITY", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("STATISTICHE_FILTRO_FIDELITY")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@STATISTICHE_FILTRO_GIACENZE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("STATISTICHE_FILTRO_GIACENZE")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@STATISTICHE_FILTRO_LETTORE_BIOMETRICO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("STATISTICHE_FILTRO_LETTORE_BIOMETRICO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@STATISTICHE_FILTRO_MARGINI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("STATISTICHE_FILTRO_MARGINI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@STATISTICHE_FILTRO_MOVIMENTI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("STATISTICHE_FILTRO_MOVIMENTI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@STATISTICHE_FILTRO_ORDINI_FRN_ESTERNO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("STATISTICHE_FILTRO_ORDINI_FRN_ESTERNO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@STATISTICHE_FILTRO_ORDINI_FRN_INTERNO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("STATISTICHE_FILTRO_ORDINI_FRN_INTERNO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@STATISTICHE_FILTRO_RESI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("STATISTICHE_FILTRO_RESI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@STATISTICHE_FILTRO_VENDITE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("STATISTICHE_FILTRO_VENDITE")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@VENDITA_VENDITA_LIBERA", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("VENDITA_VENDITA_LIBERA")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@VENDITA_VENDITA_VALORE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("VENDITA_VENDITA_VALORE")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@FORM_CHIUSURE_FISCALI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("FORM_CHIUSURE_FISCALI")), SqlDbType.Bit, 0)
                        ' SAFEPAY_FORM_FUNZIONI is the start of each of the three texts that
                        ' follow and of SAFEPAY_FORM_FUNZIONI_TASTO_USCITA_CONTANTE near the end.
                        ' Every one of them is matched as a whole string and sent from its own
                        ' item.
                        AddParameter(_cmd, "@SAFEPAY_FORM_FUNZIONI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("SAFEPAY_FORM_FUNZIONI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@SAFEPAY_FORM_FUNZIONI_TASTO_PRELIEVO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("SAFEPAY_FORM_FUNZIONI_TASTO_PRELIEVO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@SAFEPAY_FORM_FUNZIONI_TASTO_CARICO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("SAFEPAY_FORM_FUNZIONI_TASTO_CARICO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@SAFEPAY_FORM_FUNZIONI_TASTO_CASSETTO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("SAFEPAY_FORM_FUNZIONI_TASTO_CASSETTO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@PRINCIPALE_CONSENTI_MINIMIZZA", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("PRINCIPALE_CONSENTI_MINIMIZZA")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@PRINCIPALE_CONSENTI_CHIUDI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("PRINCIPALE_CONSENTI_CHIUDI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@STATISTICHE_FILTRO_OPERATORI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("STATISTICHE_FILTRO_OPERATORI")), SqlDbType.Bit, 0)
                        ' GLORYCASH_POWER sits apart from the GLORYCASHEVO_ run below and is sent
                        ' from its own item.
                        AddParameter(_cmd, "@GLORYCASH_POWER", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("GLORYCASH_POWER")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@SCONTRINO_RESOSUSINGOLO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("SCONTRINO_RESOSUSINGOLO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@RISTO_ELIMINA_TAVOLO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("RISTO_ELIMINA_TAVOLO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@FIDELITY_TASTO_CARICA_CARD", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("FIDELITY_TASTO_CARICA_CARD")), SqlDbType.Bit, 0)
                        ' As in the insert branch, no CASHLOGY_ sub-flag depends on
                        ' CASHLOGY_FUNZIONI, and an update sends each from its own tick.
                        AddParameter(_cmd, "@CASHLOGY_FUNZIONI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHLOGY_FUNZIONI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@ORDINI_NEW_RIPRISTINA_ORDINI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("ORDINI_NEW_RIPRISTINA_ORDINI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@SCONTRINO_ELIMINARIGACONTO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("SCONTRINO_ELIMINARIGACONTO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHLOGY_ABILITA_STATUS", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHLOGY_ABILITA_STATUS")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHLOGY_ABILITA_ADDCHANGE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHLOGY_ABILITA_ADDCHANGE")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHLOGY_ABILITA_ADDCHANGEONECENT", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHLOGY_ABILITA_ADDCHANGEONECENT")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHLOGY_ABILITA_REMOVECASH", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHLOGY_ABILITA_REMOVECASH")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHLOGY_ABILITA_REMOVESTACKER", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHLOGY_ABILITA_REMOVESTACKER")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHLOGY_ABILITA_COMPLETEEMPTY", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHLOGY_ABILITA_COMPLETEEMPTY")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHLOGY_ABILITA_GIVECHANGE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHLOGY_ABILITA_GIVECHANGE")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHLOGY_ABILITA_CLOSETILLFLOAT", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHLOGY_ABILITA_CLOSETILLFLOAT")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHLOGY_ABILITA_SEELOG", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHLOGY_ABILITA_SEELOG")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHLOGY_ABILITA_SETTHECOINTOZERO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHLOGY_ABILITA_SETTHECOINTOZERO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHLOGY_ABILITA_STATISTICS", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHLOGY_ABILITA_STATISTICS")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHLOGY_ABILITA_SCREENONTOP", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHLOGY_ABILITA_SCREENONTOP")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHLOGY_ABILITA_MAINTENANCE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHLOGY_ABILITA_MAINTENANCE")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHLOGY_CAMBIO_ABILITAEMISSIONE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHLOGY_CAMBIO_ABILITAEMISSIONE")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHLOGY_CAMBIO_SEESECONDSCREEN", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHLOGY_CAMBIO_SEESECONDSCREEN")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHLOGY_CAMBIO_ACCEPTBUTTON", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHLOGY_CAMBIO_ACCEPTBUTTON")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHLOGY_CAMBIO_PARTIALCHARGING", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHLOGY_CAMBIO_PARTIALCHARGING")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHLOGY_CAMBIO_INTRODUCECENTSMANUALLY", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHLOGY_CAMBIO_INTRODUCECENTSMANUALLY")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHLOGY_CAMBIO_MANUALDEPOSITBUTTON", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHLOGY_CAMBIO_MANUALDEPOSITBUTTON")), SqlDbType.Bit, 0)
                        ' The eight CASHKEEPER_ flags are sent with everything else in the one
                        ' update call, so the procedure receives all of them at once rather than
                        ' as separate requests.
                        AddParameter(_cmd, "@CASHKEEPER_FUNZIONI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHKEEPER_FUNZIONI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHKEEPER_EMISSIONE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHKEEPER_EMISSIONE")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHKEEPER_RESET", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHKEEPER_RESET")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHKEEPER_CONFIGURAZIONI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHKEEPER_CONFIGURAZIONI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHKEEPER_RESET1C", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHKEEPER_RESET1C")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHKEEPER_TRASFERIMENTO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHKEEPER_TRASFERIMENTO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHKEEPER_CASSETTO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHKEEPER_CASSETTO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASHKEEPER_VEDICONTENUTO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASHKEEPER_VEDICONTENUTO")), SqlDbType.Bit, 0)
                        ' GLORYCASHEVO_ flags in the update are read in the same independent way.
                        ' GLORYCASHEVO_VENDITA_INVENTARIO and GLORYCASHEVO_VENDITA_EMISSIONE at
                        ' the end of the run are found by their full texts.
                        AddParameter(_cmd, "@GLORYCASHEVO_FUNZIONI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("GLORYCASHEVO_FUNZIONI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@GLORYCASHEVO_INVENTARIO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("GLORYCASHEVO_INVENTARIO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@GLORYCASHEVO_PRELIEVO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("GLORYCASHEVO_PRELIEVO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@GLORYCASHEVO_DEPOSITO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("GLORYCASHEVO_DEPOSITO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@GLORYCASHEVO_CAMBIO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("GLORYCASHEVO_CAMBIO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@GLORYCASHEVO_MANUTENZIONE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("GLORYCASHEVO_MANUTENZIONE")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@GLORYCASHEVO_ARCHIVIAZIONE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("GLORYCASHEVO_ARCHIVIAZIONE")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@GLORYCASHEVO_VENDITA_INVENTARIO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("GLORYCASHEVO_VENDITA_INVENTARIO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@GLORYCASHEVO_VENDITA_EMISSIONE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("GLORYCASHEVO_VENDITA_EMISSIONE")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CHIUSURE_FLAG_TIPO_CHIUSURE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CHIUSURE_FLAG_TIPO_CHIUSURE")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@SCONTRINO_IMPOSTA_OPERATORE_CONTO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("SCONTRINO_IMPOSTA_OPERATORE_CONTO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CHIUSURE_CUSTOMIZED", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CHIUSURE_CUSTOMIZED")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@SAFEPAY_FORM_FUNZIONI_TASTO_USCITA_CONTANTE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("SAFEPAY_FORM_FUNZIONI_TASTO_USCITA_CONTANTE")), SqlDbType.Bit, 0)
                        ' This is the last flag before the workstation rule in the update branch.
                        ' A failed lookup anywhere up to here means the update has not been sent.
                        AddParameter(_cmd, "@SAFEPAY_VENDITA_VISUALIZZA_TOTALE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("SAFEPAY_VENDITA_VISUALIZZA_TOTALE")), SqlDbType.Bit, 0)
                        ' Same rule as in the insert branch. Without the workstation flag,
                        ' VENDITA_CHIUSURA_CONTO is sent as True whatever the list shows. An
                        ' update made from such a station therefore turns the permission back on
                        ' for a role that had it off. The two branches must be changed together.
                        If (_VG_SCONTRINO_Postazione_abilitata_PermessoChiusuraConto = True) Then
                            ' With the flag set, a missing VENDITA_CHIUSURA_CONTO item makes
                            ' IndexOf give -1, and the update ends in the Catch before the
                            ' procedure is called.
                            AddParameter(_cmd, "@VENDITA_CHIUSURA_CONTO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("VENDITA_CHIUSURA_CONTO")), SqlDbType.Bit, 0)
                        Else
                            ' No lookup runs on this path, so the list may lack a
                            ' VENDITA_CHIUSURA_CONTO item. True is sent as Bit 1 whatever the tick
                            ' shows.
                            AddParameter(_cmd, "@VENDITA_CHIUSURA_CONTO", ParameterDirection.Input, True, SqlDbType.Bit, 0)
                        End If

                        ' The nine flags from here to VENDITA_CAMBIO_LISTINO are read the same way
                        ' as in the insert branch, with no workstation rule.
                        AddParameter(_cmd, "@SCONTRINO_ELIMINA_DOPO_COMANDA", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("SCONTRINO_ELIMINA_DOPO_COMANDA")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@SCONTRINO_IMPOSTA_QTA", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("SCONTRINO_IMPOSTA_QTA")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@SCONTRINO_IMPOSTA_QTA_DOPO_COMANDA", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("SCONTRINO_IMPOSTA_QTA_DOPO_COMANDA")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@SETTAGGI_IMPOSTAZIONI", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("SETTAGGI_IMPOSTAZIONI")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@VENDITA_RESO_VALORE_NEGATIVO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("VENDITA_RESO_VALORE_NEGATIVO")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@DOCUMENTI_ELIMINAZIONE", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("DOCUMENTI_ELIMINAZIONE")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CHIUSURE_RAPPORTO_X", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CHIUSURE_RAPPORTO_X")), SqlDbType.Bit, 0)
                        AddParameter(_cmd, "@CASSETTI_OPERATORI_CHIUSURA_IMMEDIATA", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("CASSETTI_OPERATORI_CHIUSURA_IMMEDIATA")), SqlDbType.Bit, 0)
                        ' This is the last parameter of the update. The command now holds 148
                        ' parameters, two fewer than the insert: @key and @keyaz are absent, and
                        ' @code takes the place of @progid.
                        AddParameter(_cmd, "@VENDITA_CAMBIO_LISTINO", ParameterDirection.Input, _ChkLstPermessiAbilitati.GetItemChecked(_ChkLstPermessiAbilitati.Items.IndexOf("VENDITA_CAMBIO_LISTINO")), SqlDbType.Bit, 0)

                        ' Same rule as the insert: exactly one affected row counts as success. No
                        ' counter procedure follows an update.
                        If .ExecuteNonQuery() = 1 Then
                            ' Clear receives the name box and True, the same call used after a
                            ' successful insert, so both branches empty the name in the same way.
                            Clear(_txtDenominazione, True)
                            ' The list is reset here, before the captions change, and again just
                            ' after them. Both resets run only when the update reported one row.
                            AzzeraListaPermessi()
                            ' After a successful update the captions are set from two other _DG
                            ' keys. Whether the next click inserts, updates or does nothing
                            ' depends on how those texts compare with the two keys tested above.
                            ' The insert branch never changes the captions, so consecutive inserts
                            ' stay in insert mode.
                            _bnInserisce.Text = _DG("00670505")
                            ' _bnAnnulla takes its text from a third key, 00670506. This method
                            ' never reads _bnAnnulla.Text, so that caption plays no part in
                            ' choosing the branch on the next click.
                            _bnAnnulla.Text = _DG("00670506")
                            ' This second reset runs with both buttons already showing their new
                            ' captions.
                            AzzeraListaPermessi()
                        Else
                            ' Reached when the update reports a row count other than 1. The form
                            ' keeps its values and the captions are not changed, so the same
                            ' update can be tried again.
                            Msg.Err(_DG("88880503") & " TIPOLOGIEOPERATORI", True, 0)
                        End If
                    End If
                End With
            Catch ex As Exception
                ' One handler covers the connection, the list lookups, GetProgIdForCode and both
                ' procedures. An exception part way leaves in place whatever the server already
                ' executed, and the form fields are not cleared.
                Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            Finally
                ' This runs after success, after a row-count message and after an exception, so
                ' the shared _conn is passed to GestioneDB.KillConn on every path that got past
                ' CheckIsEmpty.
                GestioneDB.KillConn(_conn)
            End Try
        End If
    End Sub

End Class
