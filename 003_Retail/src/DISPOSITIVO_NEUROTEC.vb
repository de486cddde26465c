' Identifies fingerprints from Neurotec scanners against templates stored in a SQLite file, and
' raises improntaIdentificata with the stored row ID or improntaSconosciuta. Each scanner's
' Preview handler leaves a cloned image in a single slot. A background loop takes the image from
' that slot every 100 ms and processes it on the container form's thread. That processing extracts
' a template, keeps it with the image in fields, and compares it with every stored template.
' AggiungiImprontaDB saves those same fields as a new row. The nested SQLite helper opens and
' closes its own connection on every operation.
Imports System
Imports System.IO.Ports
Imports Neurotec.Biometrics
Imports Neurotec.IO
Imports Neurotec.Images
Imports Neurotec.Devices
Imports Neurotec.Licensing
Imports System.Threading
Imports System.IO
Imports System.Drawing

Public Class DISPOSITIVO_NEUROTEC

    ''' <summary>
    ''' Immutable row of the template table; the constructor rejects null image, template or name,
    ''' and the ID is only carried through (the database assigns it on insert).
    ''' </summary>
    Private Class RigaDati
        Private ID_int As Long
        Private IMMAGINE_int As Byte()
        Private MODELLO_int As Byte()
        Private DENOMINAZIONE_int As String

        Public Sub New(ByVal ID As Long, ByVal IMMAGINE As Byte(), ByVal MODELLO As Byte(), ByVal DENOMINAZIONE As String)
            If IMMAGINE Is Nothing Then
                Throw New ArgumentNullException("IMMAGINE")
            End If

            If MODELLO Is Nothing Then
                Throw New ArgumentNullException("MODELLO")
            End If

            If DENOMINAZIONE Is Nothing Then
                Throw New ArgumentNullException("DENOMINAZIONE")
            End If

            Me.ID_int = ID
            Me.IMMAGINE_int = IMMAGINE
            Me.MODELLO_int = MODELLO
            Me.DENOMINAZIONE_int = DENOMINAZIONE
        End Sub

        Public ReadOnly Property ID() As Long
            Get
                Return Me.ID_int
            End Get
        End Property

        Public ReadOnly Property IMMAGINE() As Byte()
            Get
                Return Me.IMMAGINE_int
            End Get
        End Property

        Public ReadOnly Property MODELLO() As Byte()
            Get
                Return Me.MODELLO_int
            End Get
        End Property

        Public ReadOnly Property DENOMINAZIONE() As String
            Get
                Return Me.DENOMINAZIONE_int
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Every public operation opens the connection, runs one statement and closes and disposes it,
    ''' on failure as well.
    ''' </summary>
    Private Class GestoreDBSQLite
        Private connessione As System.Data.SQLite.SQLiteConnection = Nothing

        ''' <summary>
        ''' Returns 1 when the file was missing and the table was created, 0 when the file already
        ''' exists; an existing file is not checked for the table.
        ''' </summary>
        Public Function CreazioneDataBase(ByVal percorsoFile As String, ByVal nomeFile As String) As Integer
            Dim ritorno As Integer = 0

            Try
                Dim filePath As String = IO.Path.Combine(percorsoFile, nomeFile)
                If Not IO.File.Exists(filePath) Then
                    ritorno = 1

                    ' Opening a connection on a missing path makes SQLite create the empty
                    ' database file.
                    Me.ApriConnessione(percorsoFile, nomeFile)

                    Dim fpCreazione As New Data.SQLite.SQLiteCommand

                    fpCreazione.Connection = Me.connessione

                    'ATTENZIONE IMPORTANTE, ID è rowid !!
                    fpCreazione.CommandText = "CREATE TABLE IMPRONTE_BIOMETRICHE " & _
                                              "(ID INTEGER PRIMARY KEY, IMMAGINE BLOB NOT NULL, MODELLO BLOB NOT NULL, DENOMINAZIONE STRING NOT NULL)"

                    fpCreazione.ExecuteNonQuery()

                    Me.ChiudiConnessione()
                End If
            Catch ex As Exception
                Me.ChiudiConnessione()
                Throw ex
            End Try

            Return ritorno
        End Function

        Public Function AggiungiRecord(ByVal percorsoFile As String, ByVal nomeFile As String, ByVal [record] As RigaDati) As Integer
            Dim ritorno As Integer = -1

            Try
                Me.ApriConnessione(percorsoFile, nomeFile)

                Dim fpCommand As New Data.SQLite.SQLiteCommand

                fpCommand.Connection = Me.connessione

                fpCommand.Parameters.AddWithValue("@immagine", [record].IMMAGINE)
                fpCommand.Parameters.AddWithValue("@modello", [record].MODELLO)
                fpCommand.Parameters.AddWithValue("@denominazione", [record].DENOMINAZIONE)
                fpCommand.CommandText = "INSERT INTO IMPRONTE_BIOMETRICHE (IMMAGINE, MODELLO, DENOMINAZIONE) " & _
                                        "VALUES (@immagine, @modello, @denominazione)"

                fpCommand.ExecuteNonQuery()

                ' last_insert_rowid must run on the same connection before it is closed.
                ' Convert.ToInt32 throws when the rowid exceeds the Int32 range.
                Dim fpCommand2 As New Data.SQLite.SQLiteCommand("SELECT last_insert_rowid()", Me.connessione)
                ritorno = Convert.ToInt32(fpCommand2.ExecuteScalar())

                Me.ChiudiConnessione()
            Catch ex As Exception
                Me.ChiudiConnessione()
                Throw ex
            End Try

            Return ritorno
        End Function

        ''' <summary>
        ''' Returns Nothing, not an empty array, when the table has no rows; callers test for
        ''' Nothing.
        ''' </summary>
        Public Function RitornaDati(ByVal percorsoFile As String, ByVal nomeFile As String) As RigaDati()
            Dim ritorno As RigaDati() = Nothing

            Try
                Me.ApriConnessione(percorsoFile, nomeFile)

                Dim fpCreazione As New Data.SQLite.SQLiteCommand

                fpCreazione.Connection = Me.connessione
                'ATTENZIONE !!! ID è rowid !!!!
                fpCreazione.CommandText = "SELECT ID, IMMAGINE, MODELLO, DENOMINAZIONE FROM IMPRONTE_BIOMETRICHE"

                Dim fpReader As Data.SQLite.SQLiteDataReader = fpCreazione.ExecuteReader()

                Dim rowID As Long
                Dim dataLength As Long
                Dim denominazione As String

                While fpReader.Read()
                    rowID = fpReader.GetInt64(0)

                    ' A call with a Nothing buffer returns the blob length; a 512-byte blob gives
                    ' an array of 0 To 511, which the second call fills.
                    dataLength = fpReader.GetBytes(1, 0, Nothing, 0, 0)
                    Dim immagine(0 To Fix(dataLength) - 1) As Byte
                    fpReader.GetBytes(1, 0, immagine, 0, Fix(dataLength))

                    dataLength = fpReader.GetBytes(2, 0, Nothing, 0, 0)
                    Dim modello(0 To Fix(dataLength) - 1) As Byte
                    fpReader.GetBytes(2, 0, modello, 0, Fix(dataLength))

                    denominazione = fpReader.GetString(3)

                    ' The array grows by one slot per row read.
                    If IsNothing(ritorno) Then
                        ReDim Preserve ritorno(0 To 0)
                    Else
                        ReDim Preserve ritorno(0 To UBound(ritorno) + 1)
                    End If

                    ritorno(UBound(ritorno)) = New RigaDati(rowID, immagine, modello, denominazione)
                End While

                fpReader.Close()
                fpCreazione.Dispose()

                Me.ChiudiConnessione()
            Catch ex As Exception
                Me.ChiudiConnessione()
                Throw ex
            End Try

            Return ritorno
        End Function

        Public Sub Clear(ByVal percorsoFile As String, ByVal nomeFile As String)
            Try
                Me.ApriConnessione(percorsoFile, nomeFile)

                Dim fpCreazione As New Data.SQLite.SQLiteCommand

                fpCreazione.Connection = Me.connessione
                fpCreazione.CommandText = "DELETE FROM IMPRONTE_BIOMETRICHE"

                fpCreazione.ExecuteNonQuery()

                Me.ChiudiConnessione()
            Catch ex As Exception
                Me.ChiudiConnessione()
                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' Reuses a connection object still held; since ChiudiConnessione sets it to Nothing, each
        ''' operation normally builds a new one.
        ''' </summary>
        Public Sub ApriConnessione(ByVal percorsoFile As String, ByVal nomeFile As String)
            Try
                Dim filePath As String = IO.Path.Combine(percorsoFile, nomeFile)

                If IsNothing(Me.connessione) Then
                    Me.connessione = New Data.SQLite.SQLiteConnection("Version=3;New=False;Compress=False;Data Source=" & filePath)
                End If

                If Not Me.connessione.State = ConnectionState.Open Then
                    Me.connessione.Open()
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End Sub

        Public Sub ChiudiConnessione()
            Try
                If Not IsNothing(Me.connessione) Then
                    ' Only an open connection is closed, disposed and released; one that is not
                    ' open stays assigned and is reused by ApriConnessione.
                    If Me.connessione.State = ConnectionState.Open Then
                        Me.connessione.Close()
                        'DISPOSE SULLA CONNESSIONE PERCHE MI GENERA UNA PERDITA DI 20 MB E pazienza se dopo mi sale, tanto l'ho chiusa prima che scali.
                        Me.connessione.Dispose()
                        Me.connessione = Nothing
                    End If
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End Sub
    End Class

#Region " Variabili, eventi e formati dati - gestione del dispositivo "

    Private DBPath As String
    Private DBFile As String
    Private _container As Form
    Private gestoreScanner As NDeviceManager   'variabile per il monitoring dei dispositivi collegati (solo scanner) al sistema
    Private immagineMostrata As NGrayscaleImage          'dichiaro la variabile che terrà traccia dell'impronta che sto mostrando (estratto dallo scanner o da immagine su disco)
    Private modelloImprontaMostrataNBuf As NBuffer     'dichiaro la variabile che terrà traccia del modello dell'impronta che sto mostrando (estratto dallo scanner o da immagine su disco)
    Public Event improntaIdentificata(ByVal idImpronta As Integer)
    Public Event improntaSconosciuta()

#End Region

#Region " Form legati "
    ''' <summary>
    ''' Creates the template file when it is missing, starts capturing on every scanner found and
    ''' starts the thread that hands each captured image to elaborazioneCattura.
    ''' </summary>
    Public Sub New(ByVal DBPath As String, ByVal DBFile As String, ByVal container As Form)
        Try
            Me.DBPath = DBPath
            Me.DBFile = DBFile
            Me._container = container

            ' The database file and table must exist before scanners can start producing images.
            Dim gestoreDBImpronte As New DISPOSITIVO_NEUROTEC.GestoreDBSQLite
            gestoreDBImpronte.CreazioneDataBase(Me.DBPath, Me.DBFile)

            gestoreScanner = New NDeviceManager()
            ' Every scanner the device manager finds at construction feeds the same handler and
            ' the same image slot.
            For Each scanner As NFScanner In gestoreScanner.Devices
                AddHandler scanner.Preview, AddressOf scanner_ImmagineScansionata_NEW
                scanner.StartCapturing()
            Next

            Me._SCAN_STOP = False
            Me._mioThread = New Thread(AddressOf CicloCattura)
            ' A background thread does not keep the process alive at exit.
            Me._mioThread.IsBackground = True
            Me._mioThread.Start()
        Catch ex As Exception
            GestoreErroriInterna(ex)
        End Try
    End Sub

    Public Sub Dispose()
        Try
            Me._SCAN_STOP = True
            ' The body runs once, since it clears the reference after aborting; the abort reaches
            ' CicloCattura as ThreadAbortException.
            While Not IsNothing(Me._mioThread)
                Me._mioThread.Abort()
                Me._mioThread = Nothing
            End While

            If Not gestoreScanner Is Nothing Then
                'per prima cosa termino il thread del monitoring dei dispositivi, altrimenti un dispositivo che ci si stacca potrebbe chiamare la funzione per libearrlo.
                gestoreScanner.Dispose()
                gestoreScanner = Nothing
            End If

            ' Releases the licensed components by name.
            NLicense.ReleaseComponents("Biometrics.FingerExtraction,Biometrics.FingerMatching,Devices.FingerScanners")

            MyBase.Finalize()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

#Region " Gestione scanner "

    ''' <summary>
    ''' Matches elaborazioneCattura's signature so Control.Invoke can marshal the call to the form
    ''' thread.
    ''' </summary>
    Public Delegate Sub elaborazioneCatturaDEL(ByVal image As NGrayscaleImage, ByVal logText As String, ByVal fromFile As Boolean)
    'cerco di gestire un delegate che mi sistemi questa cosa delle librerie VB6 incompatibili con quelle C#
    Public _threadAperti As Integer

    Private _mioThread As Thread
    Private _SCAN_STOP As Boolean
    ''' <summary>
    ''' Single-slot handoff between the scanner event and CicloCattura; a newer preview overwrites
    ''' one not yet taken.
    ''' </summary>
    Private _CAPTURE_Image As Neurotec.Images.NGrayscaleImage
    Private _CAPTURE_LogText As String

    ''' <summary>
    ''' Runs on the scanner's event thread and only stores a clone and a log line, leaving the work
    ''' to CicloCattura.
    ''' </summary>
    Private Sub scanner_ImmagineScansionata_NEW(ByVal sender As Object, ByVal ea As NFScannerPreviewEventArgs)
        _CAPTURE_Image = ea.Image.Clone()
        _CAPTURE_LogText = String.Format("Image scanned from scanner {0}", CType(sender, NFScanner).Id)
    End Sub

    ''' <summary>
    ''' Takes the last image that the scanner left and processes it on the container's thread, since
    ''' the events it raises open windows; on this thread when there is no container window.
    ''' </summary>
    Private Sub CicloCattura()
        While Not Me._SCAN_STOP
            Try
                ' The image is taken and the slot cleared atomically, so each stored image is
                ' processed at most once.
                Dim immagine As NGrayscaleImage = Interlocked.Exchange(Me._CAPTURE_Image, Nothing)
                If Not IsNothing(immagine) Then
                    ' Invoke needs a window handle; without one, processing and the events it
                    ' raises run on this background thread.
                    If Not IsNothing(Me._container) AndAlso Me._container.IsHandleCreated Then
                        Me._container.Invoke(New elaborazioneCatturaDEL(AddressOf elaborazioneCattura), immagine, Me._CAPTURE_LogText, False)
                    Else
                        elaborazioneCattura(immagine, Me._CAPTURE_LogText, False)
                    End If
                End If
            Catch ex As ThreadAbortException
                ' Ends the loop when Dispose aborts the thread.
                Exit While
            Catch ex As Exception
                GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            End Try
            ' The 100 ms pause limits processing to about ten images per second.
            Thread.Sleep(100)
        End While
    End Sub

    Private Sub elaborazioneCattura(ByVal image As NGrayscaleImage, ByVal logText As String, ByVal fromFile As Boolean)
        ' One clone is kept as the shown image for AggiungiImprontaDB, the other is given to the
        ' extractor.
        immagineMostrata = image.Clone()

        Dim img As NGrayscaleImage = image.Clone

        Dim impressionRecord As NFRecord = Nothing

        Dim mioEstrattore As NFExtractor = Nothing

        Try
            mioEstrattore = New NFExtractor
            Dim standard As NfeExtractionStatus
            impressionRecord = mioEstrattore.Extract(img, NFPosition.Unknown, NFImpressionType.LiveScanPlain, standard)

            ' For any status other than TemplateCreated, the shown template keeps its earlier
            ' value and neither event is raised.
            If standard = NfeExtractionStatus.TemplateCreated Then
                ' The record is serialized into the buffer that identification and saving both
                ' read.
                modelloImprontaMostrataNBuf = impressionRecord.Save

                ProcessoIdentificazione()
            End If
            mioEstrattore.Dispose()
            mioEstrattore = Nothing
        Catch ex As Exception
            If Not IsNothing(mioEstrattore) Then
                mioEstrattore.Dispose()
            End If
            GestoreErroriInterna(ex)
        End Try
    End Sub

#End Region

#Region " GESTIONE Dispositivo NEUROTEC "

    Private Sub ProcessoIdentificazione()
        Try
            Dim identificazione As DISPOSITIVO_NEUROTEC.RigaDati = Nothing

            ' Exactly one matching row raises improntaIdentificata; no match, or several, raises
            ' improntaSconosciuta.
            identificazione = Me.Identifica(Me.modelloImprontaMostrataNBuf.ToArray())
            If IsNothing(identificazione) Then
                'impronta non riconosciuta
                RaiseEvent improntaSconosciuta()
            Else
                'impronta riconosciuta
                RaiseEvent improntaIdentificata(identificazione.ID)
            End If
        Catch ex As Exception
            GestoreErroriInterna(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads every stored row on each call and counts rows scoring above zero. Scores 0, 48 and 0
    ''' give one match at index 1, and that row is returned. Scores 48 and 60 give two matches, and
    ''' the result is Nothing.
    ''' </summary>
    Private Function Identifica(ByVal modelloDaIdentificare As Byte()) As DISPOSITIVO_NEUROTEC.RigaDati
        Dim ritorno As DISPOSITIVO_NEUROTEC.RigaDati = Nothing

        Try
            Dim gestoreDBImpronte As New DISPOSITIVO_NEUROTEC.GestoreDBSQLite
            Dim impronteDB As DISPOSITIVO_NEUROTEC.RigaDati() = gestoreDBImpronte.RitornaDati(Me.DBPath, Me.DBFile)

            Dim indiciIdentificazione As Integer = 0
            Dim indiceAttuale As Long = 0

            If Not IsNothing(impronteDB) Then
                For i As Long = 0 To UBound(impronteDB)
                    ' Each stored template is compared with the current template held in
                    ' modelloImprontaMostrataNBuf.
                    If Me.Comparazione(Me.modelloImprontaMostrataNBuf.ToArray(), impronteDB(i).MODELLO) > 0 Then
                        indiciIdentificazione += 1
                        indiceAttuale = i
                    End If
                Next
            End If

            If indiciIdentificazione = 1 Then
                ritorno = impronteDB(indiceAttuale)
            End If
        Catch ex As Exception
            GestoreErroriInterna(ex)
        End Try

        Return ritorno
    End Function

    ''' <summary>
    ''' Returns the matcher's similarity score, or 0 when either template is Nothing; a new matcher
    ''' is built and disposed on each call.
    ''' </summary>
    Private Function Comparazione(ByVal modello1 As Byte(), ByVal modello2 As Byte()) As Integer
        Dim similarity As Integer = 0

        Try
            Dim matcher As New NMatcher     'istanzio il mio match

            If Not modello1 Is Nothing AndAlso Not modello2 Is Nothing Then
                similarity = matcher.Verify(modello1, modello2) 'eseguo il match tra modello estratto dallo scanner dell'addetto e modello letto precaricato nel dispositivo
            End If

            matcher.Dispose()
            matcher = Nothing
        Catch ex As Exception
            GestoreErroriInterna(ex)
        End Try

        Return similarity
    End Function

    ''' <summary>
    ''' Saves the last shown image and its template as a new row with an empty name and returns the
    ''' assigned ID. It returns -1 when no template has been produced yet.
    ''' </summary>
    Public Function AggiungiImprontaDB() As Integer
        Dim ID As Integer = -1
        Try
            If Not IsNothing(Me.immagineMostrata) _
                    AndAlso Not IsNothing(Me.modelloImprontaMostrataNBuf) Then
                Dim imageStream As New IO.MemoryStream
                ' The image is serialized into memory so it can be stored as a blob.
                Me.immagineMostrata.Save(imageStream)

                Dim riga As RigaDati = New RigaDati(0, imageStream.ToArray(), Me.modelloImprontaMostrataNBuf.ToArray(), "")

                Dim gestoreDBImpronte As New DISPOSITIVO_NEUROTEC.GestoreDBSQLite
                ID = gestoreDBImpronte.AggiungiRecord(Me.DBPath, Me.DBFile, riga)
            End If
        Catch ex As Exception
            GestoreErroriInterna(ex)
        End Try

        Return ID
    End Function

#Region " Eventi sui Form "

    ''' <summary>
    ''' Has an event-handler signature; deletes every row but keeps the file and the table.
    ''' </summary>
    Private Sub ResetDB(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim gestoreDBImpronte As New DISPOSITIVO_NEUROTEC.GestoreDBSQLite
            gestoreDBImpronte.Clear(Me.DBPath, Me.DBFile)
        Catch ex As Exception
            GestoreErroriInterna(ex)
        End Try
    End Sub

#End Region

#End Region

#Region " Gestione Errori "

    ''' <summary>
    ''' Rethrows, so each catch that calls it still passes the exception to the caller.
    ''' </summary>
    Private Sub GestoreErroriInterna(ByVal ex As Exception)
        Throw ex
    End Sub

#End Region
End Class
