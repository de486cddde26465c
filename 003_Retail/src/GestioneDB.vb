Imports System.Data.SqlClient
Imports System.Text

''' <summary>
''' Il modulo tiene insieme tutto il necessario per
''' dialogare con il server SQL
''' </summary>
Public NotInheritable Class GestioneDB
    'stringa di connessione globale (ciascuno si setta la sua)
    Private Shared _CNS As String

    ''' <summary>
    ''' Stringa di connessione al server SQL usata da tutte le successive
    ''' funzioni che si occupano di query database
    ''' </summary>
    ''' <value>numero connessione da usare (per ora dimenticare: 0)</value>
    ''' <returns>Valore della connessione al Server SQL</returns>
    ''' <remarks>Il parametro numeroConnessione è sempre e solo zero: riservato ad eventuali sviluppi futuri</remarks>
    Public Shared Property CNS(Optional ByVal numeroConnessione As Integer = 0) As String
        Get
            ' numeroConnessione is ignored: every index reads and writes the same shared string.
            Return _CNS
        End Get
        Set(ByVal value As String)
            ' The FAST wrappers read this value on every call, so a new value applies from the
            ' next call on. Connections that are already open keep the string they were opened
            ' with.
            _CNS = value
        End Set
    End Property

    ''' <summary>
    ''' Esegue uno script SQL/Transaction-SQL sul server certificato
    ''' </summary>
    Private Shared Function ExecScript(ByRef connessione As SqlClient.SqlConnection, _
                               ByRef transazione As SqlClient.SqlTransaction, _
                               ByVal stringaComando As String, _
                               Optional ByRef righeInteressate As Integer = 0) As Integer
        'Commento: restituisce un codice di errore associato
        '0 = eseguito con successo
        'altri codici li definisco man mano
        Dim esito As Integer = -1

        Try        '<=== TRY di function
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            esito = 0
        Catch ex As Exception
            esito = -2
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Throw ex

        End Try

        Return esito
    End Function 'ExecScript

    ''' <summary>
    ''' Esegue una query (o meglio un comando) di tipo query (insert update delete) non di interrogazione
    ''' </summary>
    ''' <param name="connessione">Connessione al server</param>
    ''' <param name="transazione">Transazione in cui è incapsulata questa query (la passo se è presente nessuna nothing)</param>
    ''' <param name="stringaComando">Stringa contenente il comando/query da eseguire</param>
    ''' <param name="righeInteressate">(OUT) Riferimento ad una variabile dove mettere le righe aggiornate (numeriche)</param>
    ''' <returns>Valore ritornato dalla funzione</returns>
    ''' <remarks>Valori ritornati dalla funzione:
    ''' 0 = comando eseguito correttamente
    ''' altri  = causa di un errore (da verificare nella documentazione di supporto)
    ''' in ogni caso se c'è errore solleva una eccezione che va gestita
    ''' </remarks>
    Public Shared Function ExecCMD(ByRef connessione As SqlClient.SqlConnection, _
                               ByRef transazione As SqlClient.SqlTransaction, _
                               ByVal stringaComando As String, _
                               Optional ByRef righeInteressate As Integer = 0) As Integer
        'Commento: restituisce un codice di errore associato
        '0 = eseguito con successo
        'altri codici li definisco man mano
        Dim esito As Integer = -1

        ' Every path that returns gives 0. Any failure leaves by exception, because the code set
        ' in Catch is followed by a rethrow.
        Try        '<=== TRY di function
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'Dichiaro un comando di connessione generico
            Dim cmd_generico As SqlClient.SqlCommand

            'Creo il comando relativo alla connessione corrente
            cmd_generico = connessione.CreateCommand

            ' righeInteressate receives ExecuteNonQuery's count. The count is -1 for statements
            ' that are not insert, update or delete, and when the batch runs with SET NOCOUNT ON.
            With cmd_generico
                'il timeout è definito a zero: vuol dire infinito
                .CommandTimeout = 0
                'se c'è una transazione associo il comando alla transazione
                If Not IsNothing(transazione) Then
                    ' A command on a connection that has a pending local transaction must carry
                    ' that transaction, or execution fails. Callers with an open transaction must
                    ' pass it here.
                    .Transaction = transazione
                End If
                'configuro il comando
                .CommandType = CommandType.Text
                ' The text runs as given with no parameters. Any values must already be written
                ' into the SQL text by the caller.
                .CommandText = stringaComando
                'eseguo il comando e metto in un integer le righe interessate (se richiesto da chiamante)
                righeInteressate = .ExecuteNonQuery
                'il comando lo so gestire: lo disalloco
                .Dispose()
            End With

            '**************** GESTIONE DEL COMANDO *****************

            'Imposto l'esito della function con codice "tutto ok" in quanto ampiamente superato...
            esito = 0
        Catch ex As Exception
            esito = -2
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Throw ex

        End Try

        Return esito
    End Function 'ExecCMD

    ''' <summary>
    ''' Esegue una query di interrogazione leggendo un valore scalare che sarà posto dentro scalare
    ''' </summary>
    ''' <param name="connessione">Connessione al server</param>
    ''' <param name="transazione">Transazione in cui incapsulare la query (passo nothing se non è presente)</param>
    ''' <param name="stringaComando">Stringa del comando da eseguire</param>
    ''' <param name="scalare">(OUT) Riferimento ad una variabile dove mettere la cella corrente</param>
    ''' <returns>Valore ritornato dalla funzione</returns>
    ''' <remarks>Valori ritornati dalla funzione:
    ''' 0 = comando eseguito correttamente
    ''' altri  = causa di un errore (da verificare nella documentazione di supporto)
    ''' in ogni caso se c'è errore solleva una eccezione che va gestita
    ''' </remarks>
    Public Shared Function ExecCMDScalar(ByRef connessione As SqlClient.SqlConnection, _
                              ByRef transazione As SqlClient.SqlTransaction, _
                              ByVal stringaComando As String, _
                              ByRef scalare As Object) As Integer
        'Commento: restituisce un codice di errore associato
        '0 = eseguito con successo
        'altri codici li definisco man mano
        Dim esito As Integer = -1

        Try        '<=== TRY di function
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'Dichiaro un comando di connessione generico
            Dim cmd_generico As SqlClient.SqlCommand

            'Creo il comando relativo alla connessione corrente
            cmd_generico = connessione.CreateCommand

            ' Same flow as ExecCMD, but the result is a single cell instead of a row count.
            With cmd_generico
                'il timeout è definito a zero: vuol dire infinito
                .CommandTimeout = 0
                'se c'è una transazione associo il comando alla transazione
                If Not IsNothing(transazione) Then
                    .Transaction = transazione
                End If
                'configuro il comando
                .CommandType = CommandType.Text
                ' scalare receives the first column of the first row. It is Nothing when the query
                ' returns no rows and DBNull when that cell is null, so callers must test both.
                .CommandText = stringaComando
                'eseguo il comando e metto nello scalare passato dal chiamante (non controllo nemmeno il nothing):
                scalare = .ExecuteScalar

                'il comando lo so gestire: lo disalloco
                .Dispose()
            End With

            '**************** GESTIONE DEL COMANDO *****************

            'Imposto l'esito della function con codice "tutto ok" in quanto ampiamente superato...
            esito = 0
        Catch ex As Exception
            esito = -2
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'Esco con tanto di eccezione:
            Throw ex

        End Try

        Return esito
    End Function 'ExecCMDScalar

    ''' <summary>
    ''' Esegue una procedura di tipo NON DI INTERROGAZIONE per comandi tipo insert update delete
    ''' </summary>
    ''' <param name="connessione">Connessione al server</param>
    ''' <param name="transazione">Transazione in cui incapsulare la query (passo nothing se non è presente)</param>
    ''' <param name="stringaProcedura">Stringa del comando da eseguire</param>
    ''' <param name="matriceParametri">Lista dei parametri da passare alla procedura</param>
    ''' <param name="righeInteressate">(OUT) Riferimento ad un integer dove scrivo quante righe ha manipolato la query</param>
    ''' <returns>Valore ritornato dalla funzione</returns>
    ''' <remarks>Valori ritornati dalla funzione:
    ''' 0 = comando eseguito correttamente
    ''' altri  = causa di un errore (da verificare nella documentazione di supporto)
    ''' in ogni caso se c'è errore solleva una eccezione che va gestita
    ''' </remarks>
    Public Shared Function EseguiSPInTransazione(ByRef connessione As SqlClient.SqlConnection, _
                               ByRef transazione As SqlClient.SqlTransaction, _
                               ByVal stringaProcedura As String, _
                               ByRef matriceParametri() As SqlClient.SqlParameter, _
                               Optional ByRef righeInteressate As Integer = 0) As Integer
        'Commento: restituisce un codice di errore associato
        '0 = eseguito con successo
        'altri codici li definisco man mano
        Dim esito As Integer = -1

        Try        '<=== TRY di function
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'Dichiaro un comando di connessione generico
            Dim cmd_generico As SqlClient.SqlCommand
            Dim x As Integer

            'Creo il comando relativo alla connessione corrente
            cmd_generico = connessione.CreateCommand

            ' Same flow as ExecCMD, except that the command is a stored procedure and parameters
            ' are added before execution.
            With cmd_generico
                'il timeout è definito a zero: vuol dire infinito
                .CommandTimeout = 0
                'se c'è una transazione associo il comando alla transazione
                If Not IsNothing(transazione) Then
                    .Transaction = transazione
                End If
                'configuro il comando
                .CommandType = CommandType.StoredProcedure
                ' stringaProcedura is only the procedure name. Arguments go in matriceParametri,
                ' not in this text.
                .CommandText = stringaProcedura
                'passo i parametri
                If Not IsNothing(matriceParametri) Then
                    ' UBound of an empty array is -1, so an empty array adds no parameters, the
                    ' same as Nothing.
                    For x = 0 To UBound(matriceParametri)
                        ' Each SqlParameter is added to this command's collection and stays there
                        ' after the command is disposed. A parameter already held by one command's
                        ' collection cannot be added to another, so each call needs new parameter
                        ' objects. Output and InputOutput values are read back from these same
                        ' objects after the call.
                        .Parameters.Add(matriceParametri(x))
                    Next
                End If
                'eseguo il comando e metto in un integer le righe interessate (se richiesto da chiamante)
                righeInteressate = .ExecuteNonQuery

                'il comando lo so gestire: lo disalloco
                .Dispose()
            End With

            '**************** GESTIONE DEL COMANDO *****************

            'Imposto l'esito della function con codice "tutto ok" in quanto ampiamente superato...
            esito = 0
        Catch ex As Exception
            esito = -2
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'Esco con tanto di eccezione:
            Throw ex

        End Try

        Return esito
    End Function 'EseguiSPInTransazione

    ''' <summary>
    ''' Esegue una procedura di tipo INTERROGAZIONE con lettura di un valore scalare
    ''' </summary>
    ''' <param name="connessione">Connessione al server</param>
    ''' <param name="transazione">Transazione in cui incapsulare la query (passo nothing se non è presente)</param>
    ''' <param name="stringaProcedura">Stringa della procedura da eseguire</param>
    ''' <param name="matriceParametri">Lista dei parametri da passare alla procedura</param>
    ''' <param name="scalare">(OUT) Riferimento ad una variabile dove mettere il valore scalare invocato dal chiamante</param>
    ''' <returns>Valore ritornato dalla funzione</returns>
    ''' <remarks>Valori ritornati dalla funzione:
    ''' 0 = comando eseguito correttamente
    ''' altri  = causa di un errore (da verificare nella documentazione di supporto)
    ''' in ogni caso se c'è errore solleva una eccezione che va gestita
    ''' </remarks>
    Public Shared Function ExecSPScalar(ByRef connessione As SqlClient.SqlConnection, _
                                 ByRef transazione As SqlClient.SqlTransaction, _
                                 ByVal stringaProcedura As String, _
                                 ByRef matriceParametri() As SqlClient.SqlParameter, _
                                 ByRef scalare As Object) As Integer
        'Commento: restituisce un codice di errore associato
        '0 = eseguito con successo
        'altri codici li definisco man mano
        Dim esito As Integer = -1

        Try        '<=== TRY di function
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'Dichiaro un comando di connessione generico
            Dim cmd_generico As SqlClient.SqlCommand
            Dim x As Integer

            'Creo il comando relativo alla connessione corrente
            cmd_generico = connessione.CreateCommand

            With cmd_generico
                'il timeout è definito a zero: vuol dire infinito
                .CommandTimeout = 0
                'se c'è una transazione associo il comando alla transazione
                If Not IsNothing(transazione) Then
                    .Transaction = transazione
                End If
                'configuro il comando
                .CommandType = CommandType.StoredProcedure
                ' The scalar is the first cell of the first result set, not the procedure's RETURN
                ' value. Reading the return value needs a parameter with ReturnValue direction.
                .CommandText = stringaProcedura
                'passo i parametri
                If Not IsNothing(matriceParametri) Then
                    For x = 0 To UBound(matriceParametri)
                        .Parameters.Add(matriceParametri(x))
                    Next
                End If

                'GESTIONE DEL SINGOLO VALORE
                'eseguo il comando e metto lo scalare ricevuto nella variabile del chiamante
                scalare = .ExecuteScalar

                'il comando lo so gestire: lo disalloco
                .Dispose()
            End With

            '**************** GESTIONE DEL COMANDO *****************

            'Imposto l'esito della function con codice "tutto ok" in quanto ampiamente superato...
            esito = 0
        Catch ex As Exception
            esito = -2
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'Esco con tanto di eccezione:
            Throw ex

        End Try

        Return esito
    End Function 'ExecSPScalar

    ''' <summary>
    ''' Riempe una data table in memoria partendo da una query SQL/T-SQL
    ''' </summary>
    ''' <param name="connessione">Connessione al server</param>
    ''' <param name="transazione">Transazione in cui incapsulare la query (passo nothing se non è presente)</param>
    ''' <param name="stringaComando">Stringa del comando da eseguire</param>
    ''' <param name="tabellaToFill">La tabella da riempire (indicata con un riferimento)</param>
    ''' <returns>Valore ritornato dalla funzione</returns>
    ''' <remarks>Valori ritornati dalla funzione:
    ''' 0 = comando eseguito correttamente
    ''' altri  = causa di un errore (da verificare nella documentazione di supporto)
    ''' in ogni caso se c'è errore solleva una eccezione che va gestita
    ''' </remarks>
    Public Shared Function FillDTByCMD(ByRef connessione As SqlClient.SqlConnection, _
                                       ByRef transazione As SqlClient.SqlTransaction, _
                                       ByVal stringaComando As String, _
                                       ByRef tabellaToFill As DataTable) As Integer
        'Commento: restituisce un codice di errore associato
        '0 = eseguito con successo
        'altri codici li definisco man mano
        Dim esito As Integer = -1

        Try        '<=== TRY di function
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'Dichiaro un comando di connessione generico
            Dim cmd_generico As SqlClient.SqlCommand

            'Dichiaro un adattatore dei dati che riempirà la datatable "sulla base del comando"
            Dim ada_generico As SqlClient.SqlDataAdapter

            'Creo il comando relativo alla connessione corrente
            cmd_generico = connessione.CreateCommand

            'Creo un adatattore che adatta i risultati alla datatable
            ada_generico = New SqlClient.SqlDataAdapter(cmd_generico)

            ' The connection is used in its current state. Fill opens and closes it by itself only
            ' when it finds it closed.
            With cmd_generico
                'il timeout è definito a zero: vuol dire infinito
                .CommandTimeout = 0
                'se c'è una transazione associo il comando alla transazione
                If Not IsNothing(transazione) Then
                    .Transaction = transazione
                End If
                'configuro il comando
                .CommandType = CommandType.Text
                ' Fill adds rows to tabellaToFill without clearing it. A table that is reused
                ' keeps its old rows, unless a primary key on the table merges the matching ones.
                ' tabellaToFill must not be Nothing.
                .CommandText = stringaComando

                'riempio la datatable con il DataAdapter
                ada_generico.Fill(tabellaToFill)

                'il comando lo so gestire: lo disalloco
                .Dispose()

                'l'adattatore pluricolonna lo so gestire: lo disalloco
                ada_generico.Dispose()
            End With

            '**************** GESTIONE DEL COMANDO *****************

            'Imposto l'esito della function con codice "tutto ok" in quanto ampiamente superato...
            esito = 0
        Catch ex As Exception
            esito = -2
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'Esco con tanto di eccezione:
            Throw ex

        End Try

        Return esito
    End Function 'FillDTByCMD

    ''' <summary>
    ''' Riempe una data table in memoria partendo da una procedura SQL/T-SQL
    ''' </summary>
    ''' <param name="connessione">Connessione al server</param>
    ''' <param name="transazione">Transazione in cui incapsulare la query (passo nothing se non è presente)</param>
    ''' <param name="stringaProcedura">La stringa che identifica la procedura stored</param>
    ''' <param name="matriceParametri">I parametri da passare alla procedura</param>
    ''' <param name="tabellaToFill">Riferimento alla datatable da riempire</param>
    ''' <returns>Valore ritornato dalla funzione</returns>
    ''' <remarks>Valori ritornati dalla funzione:
    ''' 0 = comando eseguito correttamente
    ''' altri  = causa di un errore (da verificare nella documentazione di supporto)
    ''' in ogni caso se c'è errore solleva una eccezione che va gestita
    ''' </remarks>
    Public Shared Function FillDataTableBySPInTransazione(ByRef connessione As SqlClient.SqlConnection, _
                                       ByRef transazione As SqlClient.SqlTransaction, _
                                       ByVal stringaProcedura As String, _
                                       ByRef matriceParametri() As SqlClient.SqlParameter, _
                                       ByRef tabellaToFill As DataTable) As Integer
        'Commento: restituisce un codice di errore associato
        '0 = eseguito con successo
        'altri codici li definisco man mano
        Dim esito As Integer = -1

        Try        '<=== TRY di function
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'Dichiaro un comando di connessione generico
            Dim cmd_generico As SqlClient.SqlCommand

            'Dichiaro un adattatore dei dati che riempirà la datatable "sulla base del comando"
            Dim ada_generico As SqlClient.SqlDataAdapter
            Dim x As Integer

            'Creo il comando relativo alla connessione corrente
            cmd_generico = connessione.CreateCommand

            'Creo un adatattore che adatta i risultati alla datatable
            ada_generico = New SqlClient.SqlDataAdapter(cmd_generico)

            With cmd_generico
                'il timeout è definito a zero: vuol dire infinito
                .CommandTimeout = 0
                'se c'è una transazione associo il comando alla transazione
                If Not IsNothing(transazione) Then
                    .Transaction = transazione
                End If
                'configuro il comando
                .CommandType = CommandType.StoredProcedure
                ' Output parameter values are available after Fill returns, because Fill reads all
                ' the result sets to the end.
                .CommandText = stringaProcedura
                'passo i parametri
                If Not IsNothing(matriceParametri) Then
                    For x = 0 To UBound(matriceParametri)
                        .Parameters.Add(matriceParametri(x))
                    Next
                End If

                'riempio la datatable con il DataAdapter
                ada_generico.Fill(tabellaToFill)

                'il comando lo so gestire: lo disalloco
                .Dispose()

                'l'adattatore pluricolonna lo so gestire: lo disalloco
                ada_generico.Dispose()
            End With

            '**************** GESTIONE DEL COMANDO *****************

            'Imposto l'esito della function con codice "tutto ok" in quanto ampiamente superato...
            esito = 0
        Catch ex As Exception
            esito = -2
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'Esco con tanto di eccezione:
            Throw ex

        End Try

        Return esito
    End Function 'FillDataTableBySPInTransazione

    ''' <summary>
    ''' Riempe un data reader partendo da una query SQL/T-SQL
    ''' </summary>
    ''' <param name="connessione">Connessione al server</param>
    ''' <param name="transazione">Transazione in cui incapsulare la query (passo nothing se non è presente)</param>
    ''' <param name="stringaComando">Stringa del comando da eseguire</param>
    ''' <param name="readerToFill">Riferimento al data reader da riempire</param>
    ''' <returns>Valore ritornato dalla funzione</returns>
    ''' <remarks>Valori ritornati dalla funzione:
    ''' 0 = comando eseguito correttamente
    ''' altri  = causa di un errore (da verificare nella documentazione di supporto)
    ''' in ogni caso se c'è errore solleva una eccezione che va gestita
    ''' </remarks>
    Public Shared Function FillRDByCMD(ByRef connessione As SqlClient.SqlConnection, _
                                       ByRef transazione As SqlClient.SqlTransaction, _
                                       ByVal stringaComando As String, _
                                       ByRef readerToFill As SqlClient.SqlDataReader) As Integer
        'Commento: restituisce un codice di errore associato
        '0 = eseguito con successo
        'altri codici li definisco man mano
        Dim esito As Integer = -1

        Try        '<=== TRY di function
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'Dichiaro un comando di connessione generico
            Dim cmd_generico As SqlClient.SqlCommand

            'Creo il comando relativo alla connessione corrente
            cmd_generico = connessione.CreateCommand

            With cmd_generico
                'il timeout è definito a zero: vuol dire infinito
                .CommandTimeout = 0
                'se c'è una transazione associo il comando alla transazione
                If Not IsNothing(transazione) Then
                    .Transaction = transazione
                End If
                'configuro il comando
                .CommandType = CommandType.Text
                ' The reader is handed to the caller still open. The connection stays busy with it
                ' until the caller closes the reader, and no other command can run on this
                ' connection meanwhile unless MARS is enabled. Disposing the command here does not
                ' close the reader.
                .CommandText = stringaComando

                'riempio il data reader passato dal chiamante, uso lo statement paranoico netframework senza tipo:
                readerToFill = .ExecuteReader()

                'il comando lo so gestire: lo disalloco
                .Dispose()
            End With

            '**************** GESTIONE DEL COMANDO *****************

            'Imposto l'esito della function con codice "tutto ok" in quanto ampiamente superato...
            esito = 0
        Catch ex As Exception
            esito = -2
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'Esco con tanto di eccezione:
            Throw ex

        End Try

        Return esito
    End Function 'FillRDByCMD

    ''' <summary>
    ''' Riempe un data reader partendo da una procedura SQL/T-SQL
    ''' </summary>
    ''' <param name="connessione">Connessione al server</param>
    ''' <param name="transazione">Transazione in cui incapsulare la query (passo nothing se non è presente)</param>
    ''' <param name="stringaProcedura">Stringa della procedura da eseguire</param>
    ''' <param name="matriceParametri">Parametri da passare alla procedura</param>
    ''' <param name="readerToFill">Riferimento al data reader da riempire</param>
    ''' <returns>Valore ritornato dalla funzione</returns>
    ''' <remarks>Valori ritornati dalla funzione:
    ''' 0 = comando eseguito correttamente
    ''' altri  = causa di un errore (da verificare nella documentazione di supporto)
    ''' in ogni caso se c'è errore solleva una eccezione che va gestita
    ''' </remarks>
    Public Shared Function FillReaderBySPInTransazione(ByRef connessione As SqlClient.SqlConnection, _
                                       ByRef transazione As SqlClient.SqlTransaction, _
                                       ByVal stringaProcedura As String, _
                                       ByRef matriceParametri() As SqlClient.SqlParameter, _
                                       ByRef readerToFill As SqlClient.SqlDataReader) As Integer
        'Commento: restituisce un codice di errore associato
        '0 = eseguito con successo
        'altri codici li definisco man mano
        Dim esito As Integer = -1

        Try        '<=== TRY di function
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'Dichiaro un comando di connessione generico
            Dim cmd_generico As SqlClient.SqlCommand
            Dim x As Integer

            'Creo il comando relativo alla connessione corrente
            cmd_generico = connessione.CreateCommand

            'riempio il data reader passato dal chiamante, uso lo statement paranoico netframework:
            With cmd_generico
                'il timeout è definito a zero: vuol dire infinito
                .CommandTimeout = 0
                'se c'è una transazione associo il comando alla transazione
                If Not IsNothing(transazione) Then
                    .Transaction = transazione
                End If
                'configuro il comando
                .CommandType = CommandType.StoredProcedure
                ' Output parameter values of the procedure are filled only after the caller closes
                ' the reader.
                .CommandText = stringaProcedura
                'passo i parametri
                If Not IsNothing(matriceParametri) Then
                    For x = 0 To UBound(matriceParametri)
                        .Parameters.Add(matriceParametri(x))
                    Next
                End If
                'riempio il lettore passato dall'esterno (uso il modello paranoico SQLClient)
                readerToFill = .ExecuteReader()
                'il comando lo so gestire: lo disalloco
                .Dispose()
            End With

            '**************** GESTIONE DEL COMANDO *****************

            'Imposto l'esito della function con codice "tutto ok" in quanto ampiamente superato...
            esito = 0
        Catch ex As Exception
            esito = -2
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'Esco con tanto di eccezione:
            Throw ex

        End Try

        Return esito
    End Function 'FillReaderBySPInTransazione


    ''' <summary>
    ''' Funzione che restituisce un parametro "IN" ma DI TIPO SQLCLIENT da passare a una procedura stored
    ''' </summary>
    ''' <param name="nome">Il nome del parametro</param>
    ''' <param name="valore">Il valore del parametro (lo converte nel tipo specificato come terzo parametro)</param>
    ''' <param name="tipo">Il tipo di parametro (occhio che deve essere quello del database)</param>
    ''' <param name="lunghezza">Lunghezza (se non specificata già la specifica il tipo)</param>
    ''' <returns>parametro associato</returns>
    ''' <remarks>In caso di errore solleva una eccezione che va gestita</remarks>
    Public Shared Function GetPar__IN(ByVal nome As String, _
                                  ByVal valore As Object, _
                                  Optional ByVal tipo As SqlDbType? = Nothing, _
                                  Optional ByVal lunghezza As Integer = 0) As SqlClient.SqlParameter
        GetPar__IN = New SqlClient.SqlParameter
        Try        '<=== TRY di function
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

            With GetPar__IN
                .ParameterName = nome
                .Direction = ParameterDirection.Input
                ' Value is set before SqlDbType, so the type given in tipo replaces the one
                ' inferred from the value.
                .Value = valore
                If tipo.HasValue Then .SqlDbType = tipo.Value
                ' Size 0 lets SqlClient take the size from the value for variable-length types. A
                ' positive size cuts longer string and binary values to that length.
                .Size = lunghezza
            End With

        Catch ex As Exception
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'Esco con tanto di eccezione:
            Throw ex

        End Try
    End Function 'GetPar__IN

    ''' <summary>
    ''' Funzione che restituisce un parametro "OUT" ma DI TIPO SQLCLIENT da passare a una procedura stored
    ''' </summary>
    ''' <param name="nome">Il nome del parametro</param>
    ''' <param name="valore">Il valore del parametro (lo converte nel tipo specificato come terzo parametro)</param>
    ''' <param name="tipo">Il tipo di parametro (occhio che deve essere quello del database)</param>
    ''' <param name="lunghezza">Lunghezza (se non specificata già la specifica il tipo)</param>
    ''' <returns>parametro associato</returns>
    ''' <remarks>In caso di errore solleva una eccezione che va gestita</remarks>
    Public Shared Function GetPar_OUT(ByVal nome As String, _
                                  ByVal valore As Object, _
                                  Optional ByVal tipo As SqlDbType? = Nothing, _
                                  Optional ByVal lunghezza As Integer = 0) As SqlClient.SqlParameter
        GetPar_OUT = New SqlClient.SqlParameter
        Try        '<=== TRY di function
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

            With GetPar_OUT
                .ParameterName = nome
                .Direction = ParameterDirection.Output
                ' For an Output parameter this value is not sent. After execution Value holds what
                ' the procedure returned. With variable-length types lunghezza must be given,
                ' because an output string parameter with size 0 is rejected when the command
                ' runs.
                .Value = valore
                If tipo.HasValue Then .SqlDbType = tipo.Value
                .Size = lunghezza
            End With

        Catch ex As Exception
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'Esco con tanto di eccezione:
            Throw ex

        End Try
    End Function 'GetPar_OUT

    ''' <summary>
    ''' Funzione che restituisce un parametro "IN/OUT" ma DI TIPO SQLCLIENT da passare a una procedura stored
    ''' </summary>
    ''' <param name="nome">Il nome del parametro</param>
    ''' <param name="valore">Il valore del parametro (lo converte nel tipo specificato come terzo parametro)</param>
    ''' <param name="tipo">Il tipo di parametro (occhio che deve essere quello del database)</param>
    ''' <param name="lunghezza">Lunghezza (se non specificata già la specifica il tipo)</param>
    ''' <returns>parametro associato</returns>
    ''' <remarks>In caso di errore solleva una eccezione che va gestita</remarks>
    Public Shared Function GetPar_I_O(ByVal nome As String, _
                                  ByVal valore As Object, _
                                  ByVal tipo As SqlDbType, _
                                  Optional ByVal lunghezza As Integer = 0) As SqlClient.SqlParameter
        GetPar_I_O = New SqlClient.SqlParameter
        Try        '<=== TRY di function
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

            With GetPar_I_O
                .ParameterName = nome
                .Direction = ParameterDirection.InputOutput
                ' valore is sent in, and after execution Value holds the procedure's output in its
                ' place.
                .Value = valore
                .SqlDbType = tipo
                .Size = lunghezza
            End With

        Catch ex As Exception
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'Esco con tanto di eccezione:
            Throw ex

        End Try
    End Function 'GetPar_I_O


    ''' <summary>
    ''' Funzione che restituisce un parametro "IN" DI TIPO DECIMAL da passare a una procedura stored
    ''' </summary>
    ''' <param name="nome">Il nome del parametro</param>
    ''' <param name="valore">Il valore del parametro (lo converte nel tipo stabilito)</param>
    ''' <param name="precisione">Il numero delle cifre totali numeriche</param>
    ''' <param name="scala">Il numero delle cifre decimali (dopo la virgola)</param>
    ''' <param name="lunghezza">Il numero di bytes da allocare</param>
    ''' <returns>parametro associato (di tipo decimal per bypassare il mitico mancato funzionamento della routine originale)</returns>
    ''' <remarks>In caso di errore solleva una eccezione che va gestita</remarks>
    Public Shared Function GetParDecimal__IN(ByVal nome As String, _
                                         ByVal valore As Decimal, _
                                         Optional ByVal precisione As Integer = 0, _
                                         Optional ByVal scala As Integer = 0, _
                                         Optional ByVal lunghezza As Integer = 0) As SqlClient.SqlParameter
        GetParDecimal__IN = New SqlClient.SqlParameter
        Try        '<=== TRY di function
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

            With GetParDecimal__IN
                .ParameterName = nome
                .Direction = ParameterDirection.Input
                .Value = valore
                .SqlDbType = SqlDbType.Decimal
                ' Precision is the total number of digits and Scale the digits after the point.
                ' With precision 10 and scale 2 the largest value is 99999999.99.
                .Precision = precisione
                .Scale = scala
                .Size = lunghezza
            End With

        Catch ex As Exception
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'Esco con tanto di eccezione:
            Throw ex

        End Try
    End Function 'GetParDecimal__IN

    ''' <summary>
    ''' Funzione che restituisce un parametro "OUT" DI TIPO DECIMAL da passare a una procedura stored
    ''' </summary>
    ''' <param name="nome">Il nome del parametro</param>
    ''' <param name="valore">Il valore del parametro (lo converte nel tipo stabilito)</param>
    ''' <param name="precisione">Il numero delle cifre totali numeriche</param>
    ''' <param name="scala">Il numero delle cifre decimali (dopo la virgola)</param>
    ''' <param name="lunghezza">Il numero di bytes da allocare</param>
    ''' <returns>parametro associato (di tipo decimal per bypassare il mitico mancato funzionamento della routine originale)</returns>
    ''' <remarks>In caso di errore solleva una eccezione che va gestita</remarks>
    Public Shared Function GetParDecimal_OUT(ByVal nome As String, _
                                         ByVal valore As Decimal, _
                                         Optional ByVal precisione As Integer = 18, _
                                         Optional ByVal scala As Integer = 4, _
                                         Optional ByVal lunghezza As Integer = 0) As SqlClient.SqlParameter
        GetParDecimal_OUT = New SqlClient.SqlParameter
        Try        '<=== TRY di function
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

            With GetParDecimal_OUT
                .ParameterName = nome
                .Direction = ParameterDirection.Output
                ' After execution Value holds the procedure's output, typed by the precision and
                ' scale set here.
                .Value = valore
                .SqlDbType = SqlDbType.Decimal
                .Precision = precisione
                .Scale = scala
                .Size = lunghezza
            End With


        Catch ex As Exception
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'Esco con tanto di eccezione:
            Throw ex

        End Try
    End Function 'GetParDecimal_OUT

    'funzione unificata di chiusura delle connessioni effettuata *** SUL DATABASE CORRENTE ***
    ''' <summary>
    ''' Distrugge (mediante chiusura e dealloczione) un connessione
    ''' </summary>
    ''' <param name="connessione">Connessione al server da chiudere (in entrata se è già stata distrutta semplicemente non fa niente</param>
    Public Shared Sub KillConn(ByRef connessione As SqlClient.SqlConnection)
        Try
            ' Nothing is accepted and ignored, so this can run in Finally even when the connection
            ' was never opened.
            If Not IsNothing(connessione) Then
                ' Close is called only on an open connection, and Dispose follows in every case.
                If connessione.State = ConnectionState.Open Then
                    connessione.Close()
                End If
                ' The caller's variable is not set to Nothing and still refers to the disposed
                ' connection.
                connessione.Dispose()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub 'KillConn

    ''' <summary>
    ''' Controlla se una data e un tempo sono compatibili con il tipo smalldatetime su SQL Server 2000
    ''' </summary>
    ''' <param name="data">Data da controllare</param>
    ''' <returns>TRUE se valida FALSE se invalida</returns>
    Public Shared Function IsValidSmallDateTime(ByVal data As DateTime) As Boolean
        Dim esito As Boolean = False

        ' The bounds are 1 January 1900 00:00 inclusive and 6 June 2079 23:59:30 exclusive,
        ' because the server rounds the seconds to the nearest minute. VB date literals are
        ' always month/day/year, whatever the machine's regional settings.
        Try        '<=== TRY di function
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

            If data >= #1/1/1900# AndAlso _
               data < #6/6/2079 11:59:30 PM# Then
                esito = True
            End If

        Catch ex As Exception
            Throw ex
        End Try

        Return esito
    End Function 'IsValidSmallDateTime

    ''' <summary>
    ''' Confronta 2 datatabella controllando esistenza e valore della struttura
    ''' </summary>
    ''' <param name="dtbl_a">datatable 1 da confrontare</param>
    ''' <param name="dtbl_b">datatable 2 da confrontare</param>
    ''' <returns>False: se i 2 dataset non sono uguali || True: se i 2 dataset sono uguali</returns>
    Public Shared Function dataTablesAreEqual(ByRef dtbl_a As DataTable, _
                                      ByRef dtbl_b As DataTable) As Boolean
        Dim esito As Boolean = False
        'variabile di debug che tiene traccia delle evoluzioni del programma
        Dim debug As Boolean = False

        Const combinationCount As Integer = 2
        Dim exceptionMessage As String
        Dim rowCount(combinationCount - 1) As Integer
        Dim columnCount(combinationCount - 1) As Integer
        Dim xcol As Integer
        Dim xrow As Integer
        Dim columnName As String
        Dim result(combinationCount - 1) As System.Data.DataTable
        Dim columnFound As Boolean
        Dim stringWork1 As String
        Dim rowWorkTable As System.Data.DataRow
        Dim rowWorkTableSelection() As System.Data.DataRow
        Dim dataRowAnalyze As System.Text.StringBuilder
        Dim checkTime As DateTime
        Dim hashCodeWork As Integer
        Dim ex As Exception
        Dim isBothEqual As New System.Text.StringBuilder

        Try
            ' debug is fixed to False here, so none of the trace lines are built. When it is True,
            ' the trace is written to the debug output in Finally.
            If debug = True Then
                isBothEqual.AppendLine("checking:  priliminary (and easy to see) tests being done...")
                isBothEqual.AppendLine("checking:  what is nothing and what is not nothing.")
            End If

            'se tutti e due i dataset sono nothing del tutto scatta la true(positiva) di uguaglianza
            If dtbl_a Is Nothing And dtbl_b Is Nothing Then
                esito = True
                If debug = True Then
                    isBothEqual.AppendLine("decision:  " & esito.ToString & "!")
                    isBothEqual.AppendLine("  reason:  dtbl_a Is Nothing And dtbl_b Is Nothing.")
                End If
                Return esito
            ElseIf dtbl_a Is Nothing And dtbl_b IsNot Nothing Then
                'se la datatable A è nulla e la B non è nulla allora ovviamente sono diverse e senza speranza
                ' non procedo oltre
                esito = False
                If debug = True Then
                    isBothEqual.AppendLine("decision:  " & esito.ToString & "!")
                    isBothEqual.AppendLine("  reason:  dtbl_a Is Nothing And dtbl_b IsNot Nothing.")
                End If
                Return esito
            ElseIf dtbl_a IsNot Nothing And dtbl_b Is Nothing Then
                'se la datatable A non è nulla e la B è nulla allora ovviamente sono diverse e senza speranza
                ' non procedo oltre
                esito = False
                If debug = True Then
                    isBothEqual.AppendLine("decision:  " & esito.ToString & "!")
                    isBothEqual.AppendLine("  reason:  dtbl_a IsNot Nothing And dtbl_b Is Nothing.")
                End If
                Return esito
            End If

            If debug = True Then
                isBothEqual.AppendLine("checking:  differences in row and column counts.")
            End If

            rowCount(0) = dtbl_a.Rows.Count
            columnCount(0) = dtbl_a.Columns.Count
            rowCount(1) = dtbl_b.Rows.Count
            columnCount(1) = dtbl_b.Columns.Count

            'qui vedo se la colonna e la riga non sono uguali ritorno immediatamente false e non procedo oltre
            If rowCount(0) <> rowCount(1) Then
                esito = False
                If debug = True Then
                    isBothEqual.AppendLine("decision:  " & esito.ToString & "!")
                    isBothEqual.AppendLine("  reason:  the # of rows are different.")
                    isBothEqual.AppendLine("  reason:  dtbl_a has " & _
                                           rowCount(0) & _
                                           " record(s) and dtbl_b has " & _
                                           rowCount(1) & _
                                           " record(s).")
                End If
                Return esito
            End If

            If columnCount(0) <> columnCount(1) Then
                esito = False
                If debug = True Then
                    isBothEqual.AppendLine("decision:  " & esito.ToString & "!")
                    isBothEqual.AppendLine("  reason:  the # of columns are different.")
                    isBothEqual.AppendLine("  reason:  dtbl_a has " & _
                                           columnCount(0) & _
                                           " column(s) and dtbl_b has " & _
                                           columnCount(1) & _
                                           " column(s).")
                End If
                Return esito
            End If

            Dim yrow0 As Integer = 0
            ' With zero rows yrow1 is -1, so both row loops are skipped. Two empty tables with the
            ' same column names are therefore equal.
            Dim yrow1 As Integer = rowCount(0) - 1
            Dim ycol0 As Integer = 0
            ' With zero columns every row string is just <dataRow></dataRow>. All rows then match
            ' each other, and only the row counts decide.
            Dim ycol1 As Integer = columnCount(0) - 1

            If debug = True Then
                isBothEqual.AppendLine("checking:  columns exist in both tables (can be in different order).")
            End If

            'qui vedo se le colonne esistenti sulla prima datatable ci sono anche nella seconda
            ' passando in rassegna le colonne della prima se non c'è anche nella seconda ritorno false
            ' ossia le tabelle aventi lo stesso numero di campi e quindi colonne possono anche avere colonne
            ' diverse e quindi tabelle differenti.  L'ultimo test vero e proprio è quello seguente che
            ' riguarda il record.
            For xcol = ycol0 To ycol1
                ' Equal column counts plus every name of dtbl_a existing in dtbl_b give the same
                ' set of column names in both tables, in any order.
                columnName = dtbl_a.Columns(xcol).ColumnName
                columnFound = dtbl_b.Columns.Contains(columnName)
                If columnFound = False Then
                    esito = False
                    If debug = True Then
                        isBothEqual.AppendLine("decision:  " & esito.ToString & "!")
                        isBothEqual.AppendLine("  reason:  the column [" & columnName & "] in dtbl_a does NOT EXIST in dtbl_b.")
                    End If
                    Return esito
                End If
            Next

            result(0) = New System.Data.DataTable
            result(0).Columns.Add("index", GetType(Integer))
            result(0).Columns.Add("hashCode", GetType(Integer))
            result(0).Columns.Add("checked", GetType(DateTime))
            If debug = True Then
                result(0).Columns.Add("dataRow", GetType(String))
            End If
            ' Index plus hash is unique for every row, so identical rows of dtbl_a stay separate
            ' entries and can be matched one at a time.
            result(0).PrimaryKey = New System.Data.DataColumn() { _
                result(0).Columns("index"), _
                result(0).Columns("hashCode")}
            ' The copy is taken before any row is added, so result(1) starts empty with the same
            ' columns and key as result(0).
            result(1) = result(0).Copy

            If debug = True Then
                isBothEqual.AppendLine("checking:  going for the extensive data content check (rows can be in different order).")
                isBothEqual.AppendLine("checking:  getting hashcodes from dtbl_a started:  " & DateTime.Now.ToString("MM/dd/yyyy hh:mm:ss.ffff"))
            End If

            For xrow = yrow0 To yrow1
                'per ogni riga compongo una stringa con i valori di tutte le colonne:
                dataRowAnalyze = New System.Text.StringBuilder
                ' Each row becomes one string with its values in dtbl_a's column order. Example:
                ' Id = 5 and Name = DBNull give <dataRow><Id>5</Id><Name>[null]</Name></dataRow>.
                ' Values are compared through ToString, so values that print the same compare the
                ' same.
                dataRowAnalyze.Append("<dataRow>")
                For xcol = ycol0 To ycol1
                    columnName = dtbl_a.Columns(xcol).ColumnName
                    'se il valore è nullo gli scrivo [null]
                    If Convert.IsDBNull(dtbl_a.Rows(xrow)(columnName)) = False Then
                        stringWork1 = dtbl_a.Rows(xrow)(columnName).ToString
                    Else
                        stringWork1 = "[null]"
                    End If
                    dataRowAnalyze.Append("<" & _
                                          columnName & _
                                          ">" & _
                                          stringWork1 & _
                                          "</" & _
                                          columnName & _
                                          ">")
                Next
                dataRowAnalyze.Append("</dataRow>")

                rowWorkTable = result(0).NewRow
                rowWorkTable.BeginEdit()
                rowWorkTable("index") = xrow
                ' Each row is reduced to the hash of its text, so the second pass compares
                ' integers rather than strings. Two rows count as equal when their text hashes are
                ' equal. The text itself is kept only in the debug column.
                rowWorkTable("hashCode") = dataRowAnalyze.ToString.GetHashCode
                ' DBNull marks the entry as not yet matched. The second pass searches only entries
                ' whose checked value is null.
                rowWorkTable("checked") = Convert.DBNull
                If debug = True Then
                    rowWorkTable("dataRow") = dataRowAnalyze.ToString
                End If
                rowWorkTable.EndEdit()
                result(0).Rows.Add(rowWorkTable)

                dataRowAnalyze = Nothing
            Next

            If debug = True Then
                isBothEqual.AppendLine("checking:  finished hashcodes for dtbl_a ended:  " & DateTime.Now.ToString("MM/dd/yyyy hh:mm:ss.ffff"))
                isBothEqual.AppendLine("checking:  getting hashcodes from dtbl_b and cross checking using dtbl_a started:  " & DateTime.Now.ToString("MM/dd/yyyy hh:mm:ss.ffff"))
            End If

            'ora il secondo giro sulla seconda datatable: marco man mano come controllati
            'i record corrispondenti della prima.
            For xrow = yrow0 To yrow1
                dataRowAnalyze = New System.Text.StringBuilder
                ' The same time stamp is written to the matched entry of result(0) and to the new
                ' row of result(1).
                checkTime = System.DateTime.Now
                dataRowAnalyze.Append("<dataRow>")
                For xcol = ycol0 To ycol1
                    ' Column names are taken from dtbl_a for both tables. Both strings therefore
                    ' list the columns in the same order, even when dtbl_b orders its columns
                    ' differently.
                    columnName = dtbl_a.Columns(xcol).ColumnName
                    'se il valore è nullo gli scrivo [null]
                    Try
                        If Convert.IsDBNull(dtbl_b.Rows(xrow)(columnName)) = False Then
                            stringWork1 = dtbl_b.Rows(xrow)(columnName).ToString
                        Else
                            stringWork1 = "[null]"
                        End If
                    Catch ex
                        ' Reading a value from dtbl_b failed. The tables count as different and no
                        ' exception leaves the method.
                        esito = False
                        Return esito
                    End Try
                    dataRowAnalyze.Append("<" & _
                                          columnName & _
                                          ">" & _
                                          stringWork1 & _
                                          "</" & _
                                          columnName & _
                                          ">")
                Next
                dataRowAnalyze.Append("</dataRow>")

                hashCodeWork = dataRowAnalyze.ToString.GetHashCode
                stringWork1 = "[hashCode] = " & hashCodeWork.ToString & " and [checked] is null "
                ' Only rows of dtbl_a that are not yet matched are candidates, so each row of
                ' dtbl_a can be claimed once. Example: dtbl_a holds row X twice and dtbl_b holds X
                ' once plus Y. The row Y finds no free match and the result is False. Row counts
                ' are already equal, so if every row of dtbl_b finds a match, every row of dtbl_a
                ' has been used.
                rowWorkTableSelection = result(0).Select(stringWork1)
                If rowWorkTableSelection.Length > 0 Then
                    rowWorkTableSelection(0).BeginEdit()
                    ' Setting checked removes this entry from all later searches.
                    rowWorkTableSelection(0)("checked") = checkTime
                    rowWorkTableSelection(0).EndEdit()

                    rowWorkTable = result(1).NewRow
                    rowWorkTable.BeginEdit()
                    rowWorkTable("index") = rowWorkTableSelection(0)("index")
                    rowWorkTable("hashCode") = rowWorkTableSelection(0)("hashCode")
                    rowWorkTable("checked") = checkTime
                    If debug = True Then
                        rowWorkTable("dataRow") = dataRowAnalyze.ToString
                    End If
                    rowWorkTable.EndEdit()
                    result(1).Rows.Add(rowWorkTable)
                Else
                    esito = False
                    If debug = True Then
                        isBothEqual.AppendLine("checking:  finished hashcodes for dtbl_b ended:  " & DateTime.Now.ToString("MM/dd/yyyy hh:mm:ss.ffff"))
                        isBothEqual.AppendLine("decision:  " & esito.ToString & "!")
                        isBothEqual.AppendLine("  reason:  a row in dtbl_b doesn't match up in dtbl_a (either due to changes or didn't exist).")
                        isBothEqual.AppendLine(" dataRow:  " & dataRowAnalyze.ToString)
                    End If
                    dataRowAnalyze = Nothing
                    Return esito
                End If
                Erase rowWorkTableSelection
                dataRowAnalyze = Nothing
            Next

            ' Reached only when every row of dtbl_b has claimed a distinct, unmatched row of
            ' dtbl_a.
            esito = True
            If debug = True Then
                isBothEqual.AppendLine("checking:  finished hashcodes for dtbl_b ended:  " & DateTime.Now.ToString("MM/dd/yyyy hh:mm:ss.ffff"))
                isBothEqual.AppendLine("decision:  " & esito.ToString & "!")
                isBothEqual.AppendLine("  reason:  all " & CStr(rowCount(0)) & " record(s) match up between both tables.")
            End If
        Catch ex
            ' Any other error during the comparison ends with False and no exception. Callers get
            ' the same answer as for tables that differ.
            exceptionMessage = ex.Message
            esito = False
            If debug = True Then
                isBothEqual.AppendLine("exception in dataTablesAreEqual!")
                isBothEqual.AppendLine("decision:  " & esito.ToString & "!")
                isBothEqual.AppendLine(" message:  " & exceptionMessage)
            End If
        Finally
            ' This runs on every exit, including the early returns. result(0) and result(1) are
            ' still Nothing when the method returned before the work tables were built.
            If result(1) IsNot Nothing Then
                result(1).Clear()
                result(1) = Nothing
            End If
            If result(0) IsNot Nothing Then
                result(0).Clear()
                result(0) = Nothing
            End If
            If debug = True Then
                Diagnostics.Debug.WriteLine(isBothEqual.ToString)
            End If
            isBothEqual = Nothing
        End Try

        Return esito
    End Function 'dataTablesAreEqual

    ''' <summary>
    ''' Inserimento query tramite Bulk
    ''' </summary>
    ''' <param name="colNumber">numero colonne compresso Campo di controllo quindi meno uno </param>
    Public Shared Sub INSERT_BULK(ByRef conn As SqlConnection, dataTableToInsert As DataTable, colNumber As Integer, ByVal destinationTable As String, Optional ByVal transazione As SqlTransaction = Nothing)
        Try
            ' The bulk copy runs on the connection exactly as passed, with default options and no
            ' transaction of its own: it writes inside the caller's transaction when one is given.
            ' Using disposes it even when WriteToServer fails.
            Using bulkCopy As SqlBulkCopy = New SqlBulkCopy(conn, SqlBulkCopyOptions.Default, transazione)

                'qui associo la colonna associate mi riferisce a inserire tutte le colonne in ordine

                For i As Integer = 0 To colNumber - 1
                    ' Source column i goes to destination column i + 1, so destination column 0 is
                    ' never written and the server fills it as it would for an omitted column.
                    ' With colNumber = 3, source columns 0, 1 and 2 land in destination columns 1,
                    ' 2 and 3. Source columns from colNumber onward are not copied. The DataTable
                    ' must have at least colNumber columns.
                    bulkCopy.ColumnMappings.Add(i, i + 1)
                Next

                ' All mappings are by ordinal, so the column names in the DataTable play no part.
                ' The destination table name is sent to the server as given.
                bulkCopy.DestinationTableName = destinationTable

                bulkCopy.WriteToServer(dataTableToInsert)
            End Using
        Catch ex As Exception
            Throw ex

        Finally

        End Try
    End Sub

#Region "Funzioni Wrapper che non passano la connessione e la transazione ma aprono e chiudono automaticamente"

#Region "Query/Comandi (funzioni per ES aggiornamenti, inserimenti etc.. non per le interrogazoni)"
    ''' <summary>
    ''' Esegue una query (o meglio un comando) di tipo query NON DI INTERROGAZIONE insert update delete
    ''' </summary>
    ''' <param name="stringaComando">Stringa contenente il comando/query da eseguire</param>
    ''' <param name="righeInteressate">(OUT) Riferimento ad una variabile dove mettere le righe aggiornate (numeriche)</param>
    ''' <returns>Valore ritornato dalla funzione</returns>
    ''' <remarks>Valori ritornati dalla funzione:
    ''' 0 = comando eseguito correttamente
    ''' altri  = causa di un errore (da verificare nella documentazione di supporto)
    ''' in ogni caso se c'è errore solleva una eccezione che va gestita
    ''' Questa funzione è una variante wrapper si occupa in quanto tale di aprire e chiudere la
    ''' connessione in modo da non preoccuparsene vedi documentazione della funzione
    ''' originaria con la versione dei parametri estesa. 
    ''' </remarks>
    Public Shared Function ExecCMD_FAST(ByVal stringaComando As String, _
                                        Optional ByRef righeInteressate As Integer = 0) As Integer
        'Commento: restituisce un codice di errore associato
        '0 = eseguito con successo
        'altri codici li definisco man mano
        Dim esito As Integer = -1

        'dichiaro la connessione da aprire/chiudere
        Dim conn As SqlConnection

        'inizializzo la connessione
        conn = New SqlConnection

        Try        '<=== TRY di function
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

            '(1) prima cosa apro la connessione
            conn.ConnectionString = CNS
            ' The connection exists for this call only and is closed in Finally, also on failure.
            ' No transaction is used, so the statement commits on its own.
            conn.Open()

            'dichiaro una transazione nulla (logica wrapper)
            Dim trans As SqlTransaction = Nothing

            '(2) faccio le mie cose
            esito = ExecCMD(conn, trans, stringaComando, righeInteressate)

        Catch ex As Exception
            esito = -10
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'Esco con tanto di eccezione:
            Throw ex

        Finally
            'minchia chiudi la connessione e difendi ogni bit che puoi (amiga docet)
            KillConn(conn)
        End Try

        Return esito
    End Function 'ExecCMD_FAST

    ''' <summary>
    ''' Esegue una query di interrogazione leggendo un valore scalare che sarà posto dentro scalare
    ''' </summary>
    ''' <param name="stringaComando">Stringa del comando da eseguire</param>
    ''' <param name="scalare">(OUT) Riferimento ad una variabile dove mettere la cella corrente</param>
    ''' <returns>Valore ritornato dalla funzione</returns>
    ''' <remarks>Valori ritornati dalla funzione:
    ''' 0 = comando eseguito correttamente
    ''' altri  = causa di un errore (da verificare nella documentazione di supporto)
    ''' in ogni caso se c'è errore solleva una eccezione che va gestita
    ''' Questa funzione è una variante wrapper si occupa in quanto tale di aprire e chiudere la
    ''' connessione in modo da non preoccuparsene vedi documentazione della funzione
    ''' originaria con la versione dei parametri estesa. 
    ''' </remarks>
    Public Shared Function ExecCMDScalar_FAST(ByVal stringaComando As String, _
                                              ByRef scalare As Object) As Integer
        'Commento: restituisce un codice di errore associato
        '0 = eseguito con successo
        'altri codici li definisco man mano
        Dim esito As Integer = -1

        'dichiaro la connessione da aprire/chiudere
        Dim conn As SqlConnection

        'inizializzo la connessione
        conn = New SqlConnection

        Try        '<=== TRY di function
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

            '(1) prima cosa apro la connessione
            conn.ConnectionString = CNS
            ' Same pattern as ExecCMD_FAST. scalare keeps its value after the connection is
            ' closed.
            conn.Open()

            'dichiaro una transazione nulla (logica wrapper)
            Dim trans As SqlTransaction = Nothing

            '(2) faccio le mie cose
            esito = ExecCMDScalar(conn, trans, stringaComando, scalare)

        Catch ex As Exception
            esito = -10
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'Esco con tanto di eccezione:
            Throw ex

        Finally
            'minchia chiudi la connessione e difendi ogni bit che puoi (amiga docet)
            KillConn(conn)
        End Try

        Return esito
    End Function 'ExecCMDScalar_FAST

    ''' <summary>
    ''' Esegue una procedura di tipo NON DI INTERROGAZIONE per comandi tipo insert update delete
    ''' </summary>
    ''' <param name="stringaProcedura">Stringa del comando da eseguire</param>
    ''' <param name="matriceParametri">Lista dei parametri da passare alla procedura</param>
    ''' <param name="righeInteressate">(OUT) Riferimento ad un integer dove scrivo quante righe ha manipolato la query</param>
    ''' <returns>Valore ritornato dalla funzione</returns>
    ''' <remarks>Valori ritornati dalla funzione:
    ''' 0 = comando eseguito correttamente
    ''' altri  = causa di un errore (da verificare nella documentazione di supporto)
    ''' in ogni caso se c'è errore solleva una eccezione che va gestita
    ''' Questa funzione è una variante wrapper si occupa in quanto tale di aprire e chiudere la
    ''' connessione in modo da non preoccuparsene vedi documentazione della funzione
    ''' originaria con la versione dei parametri estesa.
    ''' </remarks>
    Public Shared Function ExecSP_FAST(ByVal stringaProcedura As String, _
                                       ByRef matriceParametri() As SqlClient.SqlParameter, _
                                       Optional ByRef righeInteressate As Integer = 0) As Integer
        'Commento: restituisce un codice di errore associato
        '0 = eseguito con successo
        'altri codici li definisco man mano
        Dim esito As Integer = -1

        'dichiaro la connessione da aprire/chiudere
        Dim conn As SqlConnection

        'inizializzo la connessione
        conn = New SqlConnection

        Try        '<=== TRY di function
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

            '(1) prima cosa apro la connessione
            conn.ConnectionString = CNS
            ' Output parameters in matriceParametri keep their values after the connection is
            ' closed, so they can be read after the call. The same parameter objects cannot be
            ' passed to a second call.
            conn.Open()

            'dichiaro una transazione nulla (logica wrapper)
            Dim trans As SqlTransaction = Nothing

            '(2) faccio le mie cose
            esito = EseguiSPInTransazione(conn, trans, stringaProcedura, matriceParametri, righeInteressate)

        Catch ex As Exception
            esito = -10
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'Esco con tanto di eccezione:
            Throw ex

        Finally
            'minchia chiudi la connessione e difendi ogni bit che puoi (amiga docet)
            KillConn(conn)
        End Try

        Return esito
    End Function 'ExecSP_FAST

#End Region

#Region "Query/Interrogazioni (funzioni per gestire le interrogazioni dei programmi)"

    ''' <summary>
    ''' Riempe una data table in memoria partendo da una query SQL/T-SQL
    ''' </summary>
    ''' <param name="stringaComando">Stringa del comando da eseguire</param>
    ''' <param name="tabellaToFill">La tabella da riempire (indicata con un riferimento)</param>
    ''' <returns>Valore ritornato dalla funzione</returns>
    ''' <remarks>Valori ritornati dalla funzione:
    ''' 0 = comando eseguito correttamente
    ''' altri  = causa di un errore (da verificare nella documentazione di supporto)
    ''' in ogni caso se c'è errore solleva una eccezione che va gestita
    ''' Questa funzione è una variante wrapper si occupa in quanto tale di aprire e chiudere la
    ''' connessione in modo da non preoccuparsene vedi documentazione della funzione
    ''' originaria con la versione dei parametri estesa. 
    ''' </remarks>
    Public Shared Function FillDTByCMD_FAST(ByVal stringaComando As String, _
                                            ByRef tabellaToFill As DataTable) As Integer
        'Commento: restituisce un codice di errore associato
        '0 = eseguito con successo
        'altri codici li definisco man mano
        Dim esito As Integer = -1

        'dichiaro la connessione da aprire/chiudere
        Dim conn As SqlConnection

        'inizializzo la connessione
        conn = New SqlConnection

        Try        '<=== TRY di function
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

            '(1) prima cosa apro la connessione
            conn.ConnectionString = CNS
            ' The DataTable holds its rows in memory, so it stays filled after the connection is
            ' closed.
            conn.Open()

            'dichiaro una transazione nulla (logica wrapper)
            Dim trans As SqlTransaction = Nothing

            '(2) faccio le mie cose
            esito = FillDTByCMD(conn, trans, stringaComando, tabellaToFill)

        Catch ex As Exception
            esito = -10
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'Esco con tanto di eccezione:
            Throw ex

        Finally
            'minchia chiudi la connessione e difendi ogni bit che puoi (amiga docet)
            KillConn(conn)
        End Try

        Return esito
    End Function 'FillDTByCMD_FAST

    ''' <summary>
    ''' Riempe una data table in memoria partendo da una procedura SQL/T-SQL
    ''' </summary>
    ''' <param name="stringaProcedura">La stringa che identifica la procedura stored</param>
    ''' <param name="matriceParametri">I parametri da passare alla procedura</param>
    ''' <param name="tabellaToFill">Riferimento alla datatable da riempire</param>
    ''' <returns>Valore ritornato dalla funzione</returns>
    ''' <remarks>Valori ritornati dalla funzione:
    ''' 0 = comando eseguito correttamente
    ''' altri  = causa di un errore (da verificare nella documentazione di supporto)
    ''' in ogni caso se c'è errore solleva una eccezione che va gestita
    ''' Questa funzione è una variante wrapper si occupa in quanto tale di aprire e chiudere la
    ''' connessione in modo da non preoccuparsene vedi documentazione della funzione
    ''' originaria con la versione dei parametri estesa. 
    ''' </remarks>
    Public Shared Function FillDTBySP_FAST(ByVal stringaProcedura As String, _
                                       ByRef matriceParametri() As SqlClient.SqlParameter, _
                                       ByRef tabellaToFill As DataTable) As Integer
        'Commento: restituisce un codice di errore associato
        '0 = eseguito con successo
        'altri codici li definisco man mano
        Dim esito As Integer = -1

        'dichiaro la connessione da aprire/chiudere
        Dim conn As SqlConnection

        'inizializzo la connessione
        conn = New SqlConnection

        Try        '<=== TRY di function
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

            '(1) prima cosa apro la connessione
            conn.ConnectionString = CNS
            ' Same pattern as FillDTByCMD_FAST. The parameters here follow the same rule as in
            ' ExecSP_FAST: new objects for every call.
            conn.Open()

            'dichiaro una transazione nulla (logica wrapper)
            Dim trans As SqlTransaction = Nothing

            '(2) faccio le mie cose
            esito = FillDataTableBySPInTransazione(conn, trans, stringaProcedura, matriceParametri, tabellaToFill)

        Catch ex As Exception
            esito = -10
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'Esco con tanto di eccezione:
            Throw ex

        Finally
            'minchia chiudi la connessione e difendi ogni bit che puoi (amiga docet)
            KillConn(conn)
        End Try

        Return esito
    End Function 'FillDTBySP_FAST

#End Region

#End Region

    ''' <summary>
    ''' Tipo della connessione chiesta a CNS (per ora tutte leggono la stessa stringa)
    ''' </summary>
    Public Enum CNS_TYPE As Integer
        RETAIL = 0
        GITA = 1
    End Enum

    ''' <summary>
    ''' Connessione al server SQL aperta sulla stringa di connessione impostata dal chiamante
    ''' </summary>
    Public Class Conn
        Private _connSQL As SqlClient.SqlConnection

        Public Property ConnString As String

        Public ReadOnly Property ConnSQL As SqlClient.SqlConnection
            Get
                Return _connSQL
            End Get
        End Property

        Public Sub Open()
            _connSQL = New SqlClient.SqlConnection(ConnString)
            _connSQL.Open()
        End Sub
    End Class

    ''' <summary>
    ''' Apre la connessione se è chiusa, la chiude se è aperta
    ''' </summary>
    Public Shared Sub ToggleConn(ByRef connessione As SqlClient.SqlConnection)
        If connessione.State = ConnectionState.Open Then
            connessione.Close()
        Else
            connessione.Open()
        End If
    End Sub 'ToggleConn

    ''' <summary>
    ''' Mette un parametro "IN" nella prima posizione libera della matrice dei parametri
    ''' </summary>
    ''' <remarks>La matrice non viene allargata: senza posizioni libere solleva una eccezione</remarks>
    Public Shared Sub AddPar_INArray(ByRef matriceParametri() As SqlClient.SqlParameter, _
                                     ByVal nome As String, _
                                     ByVal tipo As DbType, _
                                     ByVal valore As Object)
        Dim parametro As New SqlClient.SqlParameter
        With parametro
            .ParameterName = nome
            .Direction = ParameterDirection.Input
            .DbType = tipo
            .Value = valore
        End With
        matriceParametri(Array.IndexOf(matriceParametri, Nothing)) = parametro
    End Sub 'AddPar_INArray

    ''' <summary>
    ''' Come AddPar_INArray, con il valore passato come decimal
    ''' </summary>
    Public Shared Sub AddPar_INArray_Decimal(ByRef matriceParametri() As SqlClient.SqlParameter, _
                                             ByVal nome As String, _
                                             ByVal tipo As DbType, _
                                             ByVal valore As Decimal)
        AddPar_INArray(matriceParametri, nome, tipo, valore)
    End Sub 'AddPar_INArray_Decimal

End Class
