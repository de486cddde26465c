' Loads a fixed-width text file of 316-character records into a list of Rigabolla rows, then
' writes them to SQL Server in one transaction. For each record it inserts or updates an article,
' a TESTATE row and a barcode row. Callers first set the write-only properties (path, keys, user,
' date, brand, supplier, category, group). They then call caricaFromFile to fill the list and
' scaricaToDb to store it, and eliminaFile removes the source file. The list is the state shared
' between load and store: caricaFromFile replaces it and scaricaToDb empties it whether it commits
' or rolls back, so each load feeds at most one store.
Imports System.IO
Public Class Bolla

    ''' <summary>
    ''' Rows parsed by caricaFromFile. It is emptied before each load, after a failed load and after
    ''' every scaricaToDb, so rows from one file never reach a later store.
    ''' </summary>
    Private _Bolla As List(Of Rigabolla) = New List(Of Rigabolla)()
    ''' <summary>
    ''' _dl and _pv are only handed to each Rigabolla constructor while loading.
    ''' </summary>
    Private _dl As String
    Private _pv As String
    ''NUOVA BOLLA
    Private _PERCORSO_LOCALE As String = String.Empty
    Private _ART_KEYAZ As String = String.Empty
    Private _ART_KEYCLI As String = String.Empty
    Private _ART_UTENTE As String = String.Empty
    ''' <summary>
    ''' Date written as last-update value on articles, barcode rows and the article link. It stays
    ''' at the Date default unless _OGGI_ is set.
    ''' </summary>
    Private _OGGI As Date
    ''' <summary>
    ''' Brand, supplier, category and group come from these settings, not from the file, and are
    ''' applied to every article the file inserts or updates.
    ''' </summary>
    Private _ART_MARCA As String = String.Empty
    Private _ART_FORNITORE As String = String.Empty
    Private _ART_CATEGORIA As String = String.Empty
    Private _ART_GRUPPO As String = String.Empty

    ''' <summary>
    ''' Only stores the two values later passed to each Rigabolla; the path and article settings
    ''' arrive through the properties.
    ''' </summary>
    Public Sub New(ByVal dl As String, ByVal pv As String)
        Try
            Me._dl = dl
            Me._pv = pv
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''NUOVA BOLLA
    Public WriteOnly Property _PERCORSO_LOCALE_ As Object
        Set(ByVal value As Object)
            ' Declared As Object, so any value is accepted and converted with CStr.
            Me._PERCORSO_LOCALE = CStr(value)
        End Set
    End Property
    Public WriteOnly Property _ART_KEYAZ_ As String
        Set(ByVal value As String)
            Me._ART_KEYAZ = value
        End Set
    End Property
    Public WriteOnly Property _ART_KEYCLI_ As String
        Set(ByVal value As String)
            Me._ART_KEYCLI = value
        End Set
    End Property
    Public WriteOnly Property _ART_UTENTE_ As String
        Set(ByVal value As String)
            Me._ART_UTENTE = value
        End Set
    End Property
    Public WriteOnly Property _OGGI_ As Date
        Set(ByVal value As Date)
            Me._OGGI = value
        End Set
    End Property
    Public WriteOnly Property _ART_MARCA_ As String
        Set(ByVal value As String)
            Me._ART_MARCA = value
        End Set
    End Property
    Public WriteOnly Property _ART_FORNITORE_ As String
        Set(ByVal value As String)
            Me._ART_FORNITORE = value
        End Set
    End Property
    Public WriteOnly Property _ART_CATEGORIA_ As String
        Set(ByVal value As String)
            Me._ART_CATEGORIA = value
        End Set
    End Property
    Public WriteOnly Property _ART_GRUPPO_ As String
        Set(ByVal value As String)
            Me._ART_GRUPPO = value
        End Set
    End Property
    ''' <summary>
    ''' Parses the file at _PERCORSO_LOCALE as ASCII into _Bolla, one Rigabolla per line that is
    ''' exactly 316 characters long. Any other line, blank ones included, is skipped without error.
    ''' On any exception the list is emptied and the exception rethrown, so a partly read file is
    ''' never left for scaricaToDb.
    ''' </summary>
    Public Sub caricaFromFile()
        Try
            ' Reloading replaces earlier rows rather than appending to them.
            If (Me._Bolla.Count > 0) Then
                Me._Bolla.Clear()
            End If
            Using sr As StreamReader = New StreamReader(Me._PERCORSO_LOCALE, System.Text.Encoding.ASCII)
                If sr IsNot Nothing Then

                    Dim riga As String = String.Empty
                    ' Counts accepted records only: if the second physical line is too short, the
                    ' third line gets number 2.
                    Dim numeroRiga As Long = 1
                    Do
                        ' ReadLine returns Nothing at end of file; the length test then skips it
                        ' and the Loop While condition ends the loop.
                        riga = sr.ReadLine()
                        ' The slices below end at offset 315 (the last is 7 characters from 308),
                        ' so the final character of each 316-character line is never read.
                        If riga IsNot Nothing AndAlso riga.Length = 316 Then
                            Dim rigaBolla As Rigabolla = New Rigabolla(Me._dl, Me._pv)
                            With rigaBolla
                                ._File_ = Me._PERCORSO_LOCALE
                                ._nRiga_ = numeroRiga
                                ' Widths are: date 8, _Dl_ 3, _Idtn_ 12, EAN 13, _Uscita_ 5,
                                ' publication code 12, type 1, title 100, subtitle 100, release
                                ' date 8, cover number 8, VAT 2, two prices of 18 and quantity 7.
                                ' Substrings keep any padding present in the file.
                                ._Databolla_ = riga.Substring(0, 8)
                                ._Dl_ = riga.Substring(8, 3)
                                ._Idtn_ = riga.Substring(11, 12)
                                ._Ean_ = riga.Substring(23, 13)
                                ._Uscita_ = riga.Substring(36, 5)
                                ._Codpubblicazione_ = riga.Substring(41, 12)
                                ._TipoPubblicazione_ = riga.Substring(53, 1)
                                ._Titolo_ = riga.Substring(54, 100)
                                ._STitolo_ = riga.Substring(154, 100)
                                ._Datauscita_ = riga.Substring(254, 8)
                                ._Numerocopertina_ = riga.Substring(262, 8)
                                ._Tipoiva_ = riga.Substring(270, 2)
                                ._PrzAcq_ = riga.Substring(272, 18)
                                ._PrzVen_ = riga.Substring(290, 18)
                                ._Qtafornita_ = riga.Substring(308, 7)
                            End With
                            Me._Bolla.Add(item:=rigaBolla)
                            rigaBolla = Nothing
                            numeroRiga = numeroRiga + 1
                        End If
                    Loop While riga IsNot Nothing
                End If
            End Using
        Catch ex As Exception
            ' Drops rows read before the failure so a half-loaded list cannot be stored.
            If Me._Bolla.Count > 0 Then
                Me._Bolla.Clear()
            End If
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Writes every loaded row in one transaction on a new connection built from GestioneDB.CNS.
    ''' Either all rows commit together, or any failure rolls back the whole batch and rethrows. It
    ''' must follow caricaFromFile; with an empty list it just opens and commits an empty
    ''' transaction.
    ''' </summary>
    Public Sub scaricaToDb()
        Dim conn As SqlClient.SqlConnection = New SqlClient.SqlConnection
        Dim tran As SqlClient.SqlTransaction = Nothing

        Try

            conn.ConnectionString = GestioneDB.CNS
            conn.Open()
            ' Every lookup and write below receives this same connection and transaction, so a
            ' rollback undoes every insert and update of the batch.
            tran = conn.BeginTransaction(Data.IsolationLevel.ReadUncommitted)

            ' On the insert path the id must be read before the article insert that uses it, and
            ' the returned article code must exist before the link row is written; the steps run
            ' in that order.
            For Each Riga As Rigabolla In Me._Bolla
                ' An article found by its _Idtn_ value gets its article, TESTATE and barcode rows
                ' updated; otherwise all three are created, plus the id counter and the link row.
                If Check_Is_Present(conn, tran, Riga._Idtn_) Then
                    'Prendo il codice articolo dal codice inforete
                    Dim codiceArticolo As String = Get_CodArticolo_From_CodInforete(conn, tran, Riga._Idtn_)
                    'Aggiornare Articolo
                    Update_Anaarticoli(conn, tran, codiceArticolo, Riga._Idtn_, Riga._Titolo_, Riga._STitolo_, CType(Riga._PrzAcqOUT_, Double), CType(Riga._PrzVenOUT_, Double), Riga._QtafornitaOUT_)
                    'Aggiornare Testata
                    Update_Testate(conn, tran, Riga._Titolo_, Riga._STitolo_, Riga._Idtn_)
                    'Aggiornare Barcode
                    Update_Barcodes_Testate(conn, tran, Riga._Idtn_, Riga._Ean_, Riga._Uscita_, Riga._TipoPubblicazione_, Riga._NumerocopertinaOUT_, Riga._Datauscita_, Riga._PrzVenOUT_, Riga._QtafornitaOUT_, Riga._CodpubblicazioneOUT_)

                Else
                    'Inserire articolo
                    Dim countId = Get_ProgId_Anaarticoli(conn, tran)
                    'Inserire ArticoloRalretor            
                    Dim codiceArticolo As String = Insert_Anaarticoli(conn, tran, Riga._Idtn_, Riga._Titolo_, CType(Riga._PrzAcqOUT_, Double), CType(Riga._PrzVenOUT_, Double), Riga._QtafornitaOUT_, countId)
                    'Incremento contatore articoli
                    Increment_Count_Anaarticoli(conn, tran, countId)
                    'Inserire legame articolo Ralretor
                    Insert_Anaarticoli_Ralretor(conn, tran, codiceArticolo, Riga._Idtn_)

                    'Inserire Testata
                    Insert_Testate(conn, tran, Riga._Idtn_, Riga._Titolo_, Riga._STitolo_)
                    'Inserire Barcode
                    Insert_Barcodes_Testate(conn, tran, Riga._Idtn_, Riga._Ean_, Riga._Uscita_, Riga._TipoPubblicazione_, Riga._NumerocopertinaOUT_, Riga._Datauscita_, Riga._PrzVenOUT_, Riga._QtafornitaOUT_, Riga._CodpubblicazioneOUT_)
                End If
            Next
            ' Reached only after every row has gone through without an exception.
            tran.Commit()
        Catch ex As Exception
            ' tran is still Nothing if opening the connection or BeginTransaction failed, and then
            ' there is nothing to roll back.
            If Not IsNothing(tran) Then
                tran.Rollback()
            End If
            Throw ex
        Finally
            ' Because this runs in Finally, the loaded rows are dropped even after a rollback; a
            ' retry needs a fresh caricaFromFile.
            If Me._Bolla.Count > 0 Then
                Me._Bolla.Clear()
            End If
            tran = Nothing
            ' The connection is handed to GestioneDB.KillConn on both success and failure.
            GestioneDB.KillConn(conn)
        End Try
    End Sub

    'NUOVA BOLLA 
    Public Sub eliminaFile()
        Try
            ' Does nothing when the file is already gone, so a second call does not fail on a
            ' missing file.
            If File.Exists(Me._PERCORSO_LOCALE) Then
                File.Delete(Me._PERCORSO_LOCALE)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#Region " Metodi privati "
    Private Function Check_Is_Present(ByRef conn As SqlClient.SqlConnection, ByRef tran As SqlClient.SqlTransaction, ByVal codiceInforete As String) As Boolean
        Dim retVal = False

        Try
            Dim params(1) As SqlClient.SqlParameter
            params(0) = GestioneDB.GetPar__IN("@codeinforete", codiceInforete, SqlDbType.NVarChar, 150)
            params(1) = GestioneDB.GetPar_OUT("@isNotPresent", True, SqlDbType.Bit)
            GestioneDB.EseguiSPInTransazione(conn, tran, "SP_CHECK_CODEINFORETE_IS_NOT_PRESENT_FOR_RALRETOR", params)
            retVal = Not CBool(params(1).Value)
        Catch ex As Exception
            Throw ex
        End Try

        Return retVal
    End Function
    Private Function Get_CodArticolo_From_CodInforete(ByRef conn As SqlClient.SqlConnection, ByRef tran As SqlClient.SqlTransaction, ByVal codiceInforete As String) As String
        Dim retVal As String = ""

        Try
            Dim params(1) As SqlClient.SqlParameter
            params(0) = GestioneDB.GetPar__IN("@codInforete", codiceInforete, SqlDbType.NVarChar, 150)
            params(1) = GestioneDB.GetPar_OUT("@codArticolo", "", SqlDbType.NChar, 16)
            GestioneDB.EseguiSPInTransazione(conn, tran, "SP_GET_CODARTICOLO_BY_CODINFORETE", params)
            retVal = CStr(params(1).Value)
        Catch ex As Exception
            Throw ex
        End Try

        Return retVal
    End Function
    ''' <summary>
    ''' Sends the file's title, subtitle, prices and quantity along with the class-level settings.
    ''' The promotion, package, deleted and free-sale flags are fixed at false and supplier-default
    ''' at true. All three units are PEZZI, and barcode and notes are empty.
    ''' </summary>
    Private Sub Update_Anaarticoli(ByRef conn As SqlClient.SqlConnection, ByRef tran As SqlClient.SqlTransaction, ByVal codiceArticolo As String, ByVal codiceInforete As String, ByVal titolo As String, ByVal stitolo As String, ByVal przAcq As Double, ByVal przVen As Double, ByVal qta As Int32)
        Try
            Dim params(29) As SqlClient.SqlParameter
            ''codArticolo
            params(0) = GestioneDB.GetPar__IN("@keyaz", Me._ART_KEYAZ, SqlDbType.NChar, 3)
            params(1) = GestioneDB.GetPar__IN("@code", codiceArticolo, SqlDbType.NChar, 16)
            params(2) = GestioneDB.GetPar__IN("@inpromozione", CBool(0), SqlDbType.Bit)
            params(3) = GestioneDB.GetPar__IN("@inconfezione", CBool(0), SqlDbType.Bit)
            params(4) = GestioneDB.GetPar__IN("@utente", Me._ART_UTENTE, SqlDbType.NChar, 16)
            params(5) = GestioneDB.GetPar__IN("@codazienda", "", SqlDbType.VarChar, 10)
            params(6) = GestioneDB.GetPar__IN("@dataultimoaggiornamento", Me._OGGI, SqlDbType.SmallDateTime)

            params(7) = GestioneDB.GetPar__IN("@denominazione", titolo, SqlDbType.VarChar, 100)
            params(8) = GestioneDB.GetPar__IN("@destouch", stitolo, SqlDbType.VarChar, 100)
            params(9) = GestioneDB.GetPar__IN("@codmarca", Me._ART_MARCA, SqlDbType.NChar, 16)
            params(10) = GestioneDB.GetPar__IN("@codfornitore", Me._ART_FORNITORE, SqlDbType.NChar, 16)
            params(11) = GestioneDB.GetPar__IN("@codartfornitore", codiceInforete, SqlDbType.NChar, 16)

            params(12) = GestioneDB.GetPar__IN("@dazio", 0, SqlDbType.Float, 0)
            params(13) = GestioneDB.GetPar__IN("@permanenza", 0, SqlDbType.Int, 0)
            params(14) = GestioneDB.GetPar__IN("@peso", 0, SqlDbType.Float, 0)
            params(15) = GestioneDB.GetPar__IN("@annotazioni", "", SqlDbType.VarChar, 255)
            params(16) = GestioneDB.GetPar__IN("@eliminato", CBool(0), SqlDbType.Bit)
            params(17) = GestioneDB.GetPar__IN("@isfornitoredefault", CBool(1), SqlDbType.Bit)
            params(18) = GestioneDB.GetPar__IN("@modeacquisto", "PEZZI", SqlDbType.NVarChar, 5)
            params(19) = GestioneDB.GetPar__IN("@modevendita", "PEZZI", SqlDbType.NVarChar, 5)
            params(20) = GestioneDB.GetPar__IN("@udmriordino", "PEZZI", SqlDbType.NVarChar, 5)
            params(21) = GestioneDB.GetPar__IN("@codcategoria", Me._ART_CATEGORIA, SqlDbType.NChar, 16)
            params(22) = GestioneDB.GetPar__IN("@codgruppo", Me._ART_GRUPPO, SqlDbType.NChar, 16)

            params(23) = GestioneDB.GetPar__IN("@prezzoacquisto", przAcq, SqlDbType.Float, 0)
            params(24) = GestioneDB.GetPar__IN("@prezzovendita", przVen, SqlDbType.Float, 0)
            params(25) = GestioneDB.GetPar__IN("@barcode", "", SqlDbType.NChar, 20)
            params(26) = GestioneDB.GetPar__IN("@venditaLibera", CBool(0), SqlDbType.Bit)
            params(27) = GestioneDB.GetPar__IN("@livelloGiacenza", 1, SqlDbType.Float, 0)
            params(28) = GestioneDB.GetPar__IN("@nConfDaScartare", 0, SqlDbType.Float, 0)
            ' The integer quantity is sent as a float, so 12 becomes 12.0.
            params(29) = GestioneDB.GetPar__IN("@qtaSingoli", CDbl(qta), SqlDbType.Float, 0)
            GestioneDB.EseguiSPInTransazione(conn, tran, "SP_UPDATE_ARTICOLI_BY_RALRETOR_UPDATEDAT", params)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Rewrites title and subtitle of the TESTATE rows whose code matches. The code column is set
    ''' to the value it is matched on, so only title and subtitle change. Each value has its single
    ''' quotes doubled, so d'Arte goes into the SQL literal as 'd''Arte'.
    ''' </summary>
    Private Sub Update_Testate(ByRef conn As SqlClient.SqlConnection, ByRef tran As SqlClient.SqlTransaction, ByVal titolo As String, ByVal stitolo As String, ByVal codiceInforete As String)
        Try
            Dim Sql As String = "UPDATE TESTATE" &
                       " SET CODICEINFORETE = '" & codiceInforete.Replace("'", "''") & "'," &
                        "     TITOLO = '" & titolo.Replace("'", "''") & "'," &
                        "     SOTTOTITOLO = '" & stitolo.Replace("'", "''") & "'" &
                       " WHERE CODICEINFORETE = '" & codiceInforete.Replace("'", "''") & "'"

            GestioneDB.ExecCMD(conn, tran, Sql)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same fields as Insert_Barcodes_Testate but calls the update procedure. VAT is fixed
    ''' at 00, and the hotkey and filler are empty.
    ''' </summary>
    Private Sub Update_Barcodes_Testate(ByVal conn As SqlClient.SqlConnection, ByVal tran As SqlClient.SqlTransaction, ByVal codiceInforete As String, ByVal ean As String, ByVal addon As String, ByVal tipoPubblicazione As String, ByVal numerocopertina As Int32, ByVal datauscita As String, ByVal przVen As Decimal, ByVal qta As Int32, ByVal codpubblicazione As Long)
        Try
            Dim params(13) As SqlClient.SqlParameter
            params(0) = GestioneDB.GetPar__IN("@barcode", ean, SqlDbType.NChar, 20)
            params(1) = GestioneDB.GetPar__IN("@barcodeuscita", addon, SqlDbType.NChar, 5)
            params(2) = GestioneDB.GetPar__IN("@codinforete", codiceInforete, SqlDbType.NVarChar, 150)
            params(3) = GestioneDB.GetPar__IN("@numerocopertina", CStr(numerocopertina), SqlDbType.NVarChar, 8)
            params(4) = GestioneDB.GetPar__IN("@datapubblicazione", datauscita, SqlDbType.NChar, 8)
            params(5) = GestioneDB.GetPar__IN("@periodicita", tipoPubblicazione, SqlDbType.NVarChar, 3)
            params(6) = GestioneDB.GetPar__IN("@iva", "00", SqlDbType.NChar, 2)
            params(7) = GestioneDB.GetParDecimal__IN("@prezzo", przVen, 7, 2)
            params(8) = GestioneDB.GetPar__IN("@codicehotkey", "", SqlDbType.NChar, 13)

            Dim quantita As Int32 = qta
            Dim fornito As String = ""
            ' The quantity becomes a sign followed by six zero-padded digits, matching the
            ' seven-character @fornito. For example, 25 gives +000025, -3 gives -000003 and 0
            ' gives +000000.
            If quantita < 0 Then
                quantita = quantita * -1
                fornito = "-" + Format(quantita, "000000")
            Else
                fornito = "+" + Format(quantita, "000000")
            End If

            params(9) = GestioneDB.GetPar__IN("@fornito", fornito, SqlDbType.NChar, 7)
            ' The Long publication code is sent as plain decimal text, so 4521 becomes 4521 with
            ' no padding.
            params(10) = GestioneDB.GetPar__IN("@idtitolo", CStr(codpubblicazione), SqlDbType.NChar, 12)
            params(11) = GestioneDB.GetPar__IN("@filler", "", SqlDbType.NChar, 8)
            params(12) = GestioneDB.GetPar__IN("@codazienda", Me._ART_KEYAZ, SqlDbType.NChar, 16)
            params(13) = GestioneDB.GetPar__IN("@datatultimoaggiornamento", Me._OGGI, SqlDbType.SmallDateTime)
            GestioneDB.EseguiSPInTransazione(conn, tran, "SP_UPDATE_BARCODE_TESTATE_UPDATEDAT", params)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Function Get_ProgId_Anaarticoli(ByRef conn As SqlClient.SqlConnection, ByRef tran As SqlClient.SqlTransaction) As Integer
        Dim retVal As Integer = 0
        Try
            Dim params(0) As SqlClient.SqlParameter
            params(0) = GestioneDB.GetPar_OUT("@progid", retVal, SqlDbType.Int)
            GestioneDB.EseguiSPInTransazione(conn, tran, "SP_SELECT_PROGID_ARTICOLI", params)
            retVal = CType(params(0).Value, Integer)
        Catch ex As Exception
            Throw ex
        End Try

        Return retVal
    End Function
    Private Function Insert_Anaarticoli(ByRef conn As SqlClient.SqlConnection, ByRef tran As SqlClient.SqlTransaction, ByVal codiceInforete As String, ByVal titolo As String, ByVal przAcq As Double, ByVal przVen As Double, ByVal qta As Int32, ByVal countArticoli As Integer) As String
        Dim retVal As String = ""

        Try
            Dim params(33) As SqlClient.SqlParameter
            ''codArticolo
            params(0) = GestioneDB.GetPar__IN("@key", Me._ART_KEYCLI, SqlDbType.NChar, 3)
            params(1) = GestioneDB.GetPar__IN("@keyaz", Me._ART_KEYAZ, SqlDbType.NChar, 3)
            params(2) = GestioneDB.GetPar__IN("@progid", countArticoli, SqlDbType.Int)
            params(3) = GestioneDB.GetPar__IN("@inpromozione", CBool(0), SqlDbType.Bit)
            params(4) = GestioneDB.GetPar__IN("@inconfezione", CBool(0), SqlDbType.Bit)
            params(5) = GestioneDB.GetPar__IN("@utente", Me._ART_UTENTE, SqlDbType.NChar, 16)
            params(6) = GestioneDB.GetPar__IN("@codazienda", "", SqlDbType.NChar, 16)
            params(7) = GestioneDB.GetPar__IN("@dataultimoaggiornamento", Me._OGGI, SqlDbType.SmallDateTime)

            ' No size is passed for these NVarChar parameters, whereas the update path gives 100.
            params(8) = GestioneDB.GetPar__IN("@denominazione", titolo, SqlDbType.NVarChar)
            params(9) = GestioneDB.GetPar__IN("@destouch", titolo, SqlDbType.NVarChar)
            params(10) = GestioneDB.GetPar__IN("@codmarca", Me._ART_MARCA, SqlDbType.NChar, 16)
            params(11) = GestioneDB.GetPar__IN("@codfornitore", Me._ART_FORNITORE, SqlDbType.NChar, 16)
            params(12) = GestioneDB.GetPar__IN("@codartfornitore", codiceInforete, SqlDbType.NChar, 16)

            params(13) = GestioneDB.GetPar__IN("@image", "", SqlDbType.VarChar, 255)
            params(14) = GestioneDB.GetPar__IN("@formato", 0, SqlDbType.Int)
            params(15) = GestioneDB.GetPar__IN("@dazio", 0, SqlDbType.Float, 0)
            params(16) = GestioneDB.GetPar__IN("@permanenza", 0, SqlDbType.Int, 0)
            params(17) = GestioneDB.GetPar__IN("@peso", 0, SqlDbType.Float, 0)
            params(18) = GestioneDB.GetPar__IN("@annotazioni", "", SqlDbType.VarChar, 255)
            params(19) = GestioneDB.GetPar__IN("@eliminato", CBool(0), SqlDbType.Bit)

            params(20) = GestioneDB.GetPar__IN("@modeacquisto", "PEZZI", SqlDbType.NVarChar, 5)
            params(21) = GestioneDB.GetPar__IN("@modevendita", "PEZZI", SqlDbType.NVarChar, 5)
            params(22) = GestioneDB.GetPar__IN("@udmriordino", "PEZZI", SqlDbType.NVarChar, 5)
            params(23) = GestioneDB.GetPar__IN("@codcategoria", Me._ART_CATEGORIA, SqlDbType.NChar, 16)
            params(24) = GestioneDB.GetPar__IN("@codgruppo", Me._ART_GRUPPO, SqlDbType.NChar, 16)

            params(25) = GestioneDB.GetPar__IN("@prezzoacquisto", przAcq, SqlDbType.Float, 0)
            params(26) = GestioneDB.GetPar__IN("@prezzovendita", przVen, SqlDbType.Float, 0)
            params(27) = GestioneDB.GetPar__IN("@barcode", "", SqlDbType.NVarChar)
            params(28) = GestioneDB.GetPar__IN("@qtaSingoli", CDbl(qta), SqlDbType.Float, 0)
            params(29) = GestioneDB.GetPar__IN("@venditaLibera", CBool(0), SqlDbType.Bit)
            params(30) = GestioneDB.GetPar__IN("@livelloGiacenza", 1, SqlDbType.Float, 0)
            params(31) = GestioneDB.GetPar__IN("@nConfDaScartare", 0, SqlDbType.Float, 0)
            params(32) = GestioneDB.GetPar__IN("@isralretor", CBool(1), SqlDbType.Bit)

            params(33) = GestioneDB.GetPar_OUT("@code", "", SqlDbType.NChar, 16)
            GestioneDB.EseguiSPInTransazione(conn, tran, "SP_INSERT_ARTICOLI_BY_RALRETOR", params)
            retVal = CStr(params(33).Value)
        Catch ex As Exception
            Throw ex
        End Try

        Return retVal
    End Function
    ''' <summary>
    ''' Sends the same id returned by Get_ProgId_Anaarticoli, after the article insert has used it.
    ''' </summary>
    Private Sub Increment_Count_Anaarticoli(ByRef conn As SqlClient.SqlConnection, ByRef tran As SqlClient.SqlTransaction, ByVal countArticoli As Integer)
        Try
            Dim params(0) As SqlClient.SqlParameter
            params(0) = GestioneDB.GetPar__IN("@count", countArticoli, SqlDbType.Int)
            GestioneDB.EseguiSPInTransazione(conn, tran, "SP_INSERT_CONTATOREARTICOLI", params)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Links the new article code to the _Idtn_ value with the current date. It runs right after
    ''' Insert_Anaarticoli returns that code.
    ''' </summary>
    Private Sub Insert_Anaarticoli_Ralretor(ByRef conn As SqlClient.SqlConnection, ByRef tran As SqlClient.SqlTransaction, ByVal codiceArticolo As String, ByVal codiceInforete As String)
        Try
            Dim params(2) As SqlClient.SqlParameter
            params(0) = GestioneDB.GetPar__IN("@codarticolo", codiceArticolo, SqlDbType.NChar, 16)
            params(1) = GestioneDB.GetPar__IN("@codinforete", codiceInforete, SqlDbType.NVarChar, 150)
            params(2) = GestioneDB.GetPar__IN("@datatultimoaggiornamento", Me._OGGI, SqlDbType.SmallDateTime)
            GestioneDB.EseguiSPInTransazione(conn, tran, "SP_INSERT_ANAARTICOLI_RALRETOR", params)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Adds the TESTATE row, with single quotes doubled in each value as in Update_Testate.
    ''' </summary>
    Private Sub Insert_Testate(ByRef conn As SqlClient.SqlConnection, ByRef tran As SqlClient.SqlTransaction, ByVal codiceInforete As String, ByVal titolo As String, ByVal stitolo As String)
        Try
            Dim Sql As String = "INSERT INTO TESTATE(CODICEINFORETE,TITOLO,SOTTOTITOLO)" &
                       " VALUES('" & codiceInforete.Replace("'", "''") & "','" & titolo.Replace("'", "''") & "','" & stitolo.Replace("'", "''") & "')"
            GestioneDB.ExecCMD(conn, tran, Sql)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub Insert_Barcodes_Testate(ByRef conn As SqlClient.SqlConnection, ByRef tran As SqlClient.SqlTransaction, ByVal codiceInforete As String, ByVal ean As String, ByVal addon As String, ByVal tipoPubblicazione As String, ByVal numerocopertina As Int32, ByVal datauscita As String, ByVal przVen As Decimal, ByVal qta As Int32, ByVal codpubblicazione As Long)
        Try
            Dim params(13) As SqlClient.SqlParameter
            params(0) = GestioneDB.GetPar__IN("@barcode", ean, SqlDbType.NChar, 20)
            params(1) = GestioneDB.GetPar__IN("@barcodeuscita", addon, SqlDbType.NChar, 5)
            params(2) = GestioneDB.GetPar__IN("@codinforete", codiceInforete, SqlDbType.NVarChar, 150)

            params(3) = GestioneDB.GetPar__IN("@numerocopertina", CStr(numerocopertina), SqlDbType.NVarChar, 8)
            params(4) = GestioneDB.GetPar__IN("@datapubblicazione", datauscita, SqlDbType.NChar, 8)
            params(5) = GestioneDB.GetPar__IN("@periodicita", tipoPubblicazione, SqlDbType.NVarChar, 3)
            params(6) = GestioneDB.GetPar__IN("@iva", "00", SqlDbType.NChar, 2)
            params(7) = GestioneDB.GetParDecimal__IN("@prezzo", przVen, 7, 2)
            params(8) = GestioneDB.GetPar__IN("@codicehotkey", "", SqlDbType.NChar, 13)

            Dim quantita As Int32 = qta
            Dim fornito As String = ""
            ' Same sign-plus-six-digits encoding: -120 gives -000120.
            If quantita < 0 Then
                quantita = quantita * -1
                fornito = "-" + Format(quantita, "000000")
            Else
                fornito = "+" + Format(quantita, "000000")
            End If

            params(9) = GestioneDB.GetPar__IN("@fornito", fornito, SqlDbType.NChar, 7)
            params(10) = GestioneDB.GetPar__IN("@idtitolo", CStr(codpubblicazione), SqlDbType.NChar, 12)
            params(11) = GestioneDB.GetPar__IN("@filler", "", SqlDbType.NChar, 8)
            params(12) = GestioneDB.GetPar__IN("@codazienda", Me._ART_KEYAZ, SqlDbType.NChar, 16)
            params(13) = GestioneDB.GetPar__IN("@datatultimoaggiornamento", Me._OGGI, SqlDbType.SmallDateTime)

            GestioneDB.EseguiSPInTransazione(conn, tran, "SP_INSERT_BARCODE_TESTATE", params)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region


End Class
