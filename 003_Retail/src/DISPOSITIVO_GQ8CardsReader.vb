Imports System.IO.Ports

''' <summary>
''' Lettore seriale delle carte Azzurra (GQ8). Comandi e risposte sono righe di cifre esadecimali
''' chiuse da CR: la richiesta e comando (2) + area (2) + dati, la risposta ripete comando e area,
''' poi l'esito (4, "5500" = eseguito) e i dati. Comandi: 10 stato carta (dati: tipo 00 nessuna,
''' 01 carta, 02 vergine; valore su 8 cifre in complemento a due; codice), 20 lettura area (dati:
''' lunghezza in byte + contenuto), 30 scrittura area, 40 variazione valore (dati: importo su 8
''' cifre; risposta: nuovo valore), 50 formattazione della carta vergine.
''' Un temporizzatore interroga il lettore ogni tempoScansione ms e solleva gli eventi sul thread
''' del chiamante.
''' </summary>
Public Class DISPOSITIVO_GQ8CardsReader
    Implements IDisposable

#Region "Variabili e formati dati"
    Private Const ESITO_OK As String = "5500"
    Private Const TIPO_NESSUNA As Integer = 0
    Private Const TIPO_CARTA As Integer = 1
    Private Const TIPO_VERGINE As Integer = 2

    Private _SerialPort As New SerialPort
    Private _temporizzatore As Timer
    Private _inScansione As Boolean = False
    ''' <summary>
    ''' Gli eventi sono accodati al thread che ha creato il lettore (BeginInvoke) invece di essere
    ''' sollevati dentro la scansione: cosi un gestore che apre un dialogo modale (B040 per la carta
    ''' vergine) lascia girare le scansioni seguenti, che lo aggiornano e lo chiudono.
    ''' </summary>
    Private _invocatore As Control

    Private _codice As String = ""
    Private _valore As Int32 = 0
    Public _FLAG_cartaVerginePresente As Boolean = False

    Public Event cartaAggiunta(ByVal codice As String, ByVal valore As Int32)
    Public Event valoreCambiato(ByVal codice As String, ByVal valore As Int32)
    Public Event cartaRimossa(ByVal codice As String)
    Public Event cartaVergineRilevata()
    Public Event cartaVergineRimossa()
#End Region

    ''' <summary>
    ''' porta e il numero della seriale (3 = COM3). Con attiva la scansione parte subito.
    ''' Se la porta non si apre l'eccezione arriva al chiamante.
    ''' </summary>
    Public Sub New(ByVal porta As Integer, ByVal tempoScansione As Integer, ByVal attiva As Boolean)
        Try
            With _SerialPort
                .PortName = "COM" & porta.ToString
                .BaudRate = 9600
                .Parity = Parity.None
                .DataBits = 8
                .StopBits = StopBits.One
                .NewLine = vbCr
                .ReadTimeout = 1000
                .WriteTimeout = 1000
                .Open()
            End With

            _invocatore = New Control
            _invocatore.CreateControl()

            _temporizzatore = New Timer
            _temporizzatore.Interval = IIf(tempoScansione > 0, tempoScansione, 500)
            AddHandler _temporizzatore.Tick, AddressOf SCANNING
            _temporizzatore.Enabled = attiva
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>Codice della carta presente, "" se non c'e carta.</summary>
    Public ReadOnly Property CODICE() As String
        Get
            Return _codice
        End Get
    End Property

    ''' <summary>Valore caricato sulla carta presente.</summary>
    Public ReadOnly Property VALORE() As Int32
        Get
            Return _valore
        End Get
    End Property

#Region "Comandi"

    ''' <summary>
    ''' Invia una richiesta e restituisce la riga di risposta, "" se il lettore non risponde
    ''' con lo stesso comando e la stessa area.
    ''' </summary>
    Private Function INVIA(ByVal comando As String, ByVal area As Byte, ByVal dati As String) As String
        Dim richiesta As String = comando & area.ToString("X2")
        SyncLock _SerialPort
            _SerialPort.DiscardInBuffer()
            _SerialPort.WriteLine(richiesta & dati)
            Dim risposta As String = _SerialPort.ReadLine().Trim
            If Not risposta.StartsWith(richiesta) Then Return ""
            Return risposta
        End SyncLock
    End Function

    Private Shared Function ESEGUITO(ByVal risposta As String) As Boolean
        Return Len(risposta) >= 8 AndAlso Mid(risposta, 5, 4) = ESITO_OK
    End Function

    ''' <summary>Rilegge l'area indicata: la risposta intera, con i dati dal carattere 9.</summary>
    Public Function LEGGI_AREA(ByVal numArea As Byte) As String
        Try
            Return INVIA("20", numArea, "")
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Scrive l'area con i campi nell'ordine in cui LEGGI_AREA li restituisce. Con tutti i campi
    ''' vuoti l'area viene azzerata (contatori). Restituisce la risposta del lettore.
    ''' </summary>
    Public Function SCRIVI_AREA(ByVal numArea As Byte, ByVal sottoAree2 As String, ByVal sottoAree1 As String, ByVal validaDal As String, ByVal finoAl As String, ByVal accessi As String, ByVal accessiGiornalieri As String, ByVal checksum As String) As String
        Try
            Return INVIA("30", numArea, sottoAree2 & sottoAree1 & validaDal & finoAl & accessi & accessiGiornalieri & checksum)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Somma l'importo (negativo per scaricare) al valore della carta presente e solleva
    ''' valoreCambiato con il valore che il lettore restituisce.
    ''' </summary>
    Public Sub CARICA_SCARICA(ByVal importo As Integer)
        Try
            If _codice = "" Then Exit Sub
            Dim risposta As String = INVIA("40", 0, importo.ToString("X8"))
            If ESEGUITO(risposta) AndAlso Len(risposta) >= 16 Then
                _valore = Convert.ToInt32(Mid(risposta, 9, 8), 16)
                Dim codice As String = _codice, valore As Int32 = _valore
                SOLLEVA(Sub() RaiseEvent valoreCambiato(codice, valore))
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>Formatta la carta vergine presente; la scansione successiva la vede come carta.</summary>
    Public Sub FORMATTA()
        Try
            If Not _FLAG_cartaVerginePresente Then Exit Sub
            INVIA("50", 0, "")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

    Private Sub SOLLEVA(ByVal evento As Action)
        If IsNothing(_invocatore) OrElse Not _invocatore.IsHandleCreated Then
            evento()
        Else
            _invocatore.BeginInvoke(evento)
        End If
    End Sub

    Private Sub SCANNING(ByVal sender As Object, ByVal e As System.EventArgs)
        If _inScansione Then Exit Sub
        _inScansione = True
        Try
            Dim risposta As String = INVIA("10", 0, "")
            If Not ESEGUITO(risposta) OrElse Len(risposta) < 18 Then Exit Try

            Dim tipo As Integer = Convert.ToInt32(Mid(risposta, 9, 2), 16)
            Dim valore As Int32 = Convert.ToInt32(Mid(risposta, 11, 8), 16)
            Dim codice As String = IIf(tipo = TIPO_CARTA, Mid(risposta, 19), "")

            ' carta vergine
            If tipo = TIPO_VERGINE And Not _FLAG_cartaVerginePresente Then
                _FLAG_cartaVerginePresente = True
                SOLLEVA(Sub() RaiseEvent cartaVergineRilevata())
            ElseIf tipo <> TIPO_VERGINE And _FLAG_cartaVerginePresente Then
                _FLAG_cartaVerginePresente = False
                SOLLEVA(Sub() RaiseEvent cartaVergineRimossa())
            End If

            ' carta
            If codice <> _codice Then
                Dim vecchioCodice As String = _codice
                _codice = codice
                _valore = valore
                If vecchioCodice <> "" Then SOLLEVA(Sub() RaiseEvent cartaRimossa(vecchioCodice))
                If codice <> "" Then SOLLEVA(Sub() RaiseEvent cartaAggiunta(codice, valore))
            ElseIf codice <> "" And valore <> _valore Then
                _valore = valore
                SOLLEVA(Sub() RaiseEvent valoreCambiato(codice, valore))
            End If
        Catch ex As TimeoutException
            ' lettore muto: si riprova al prossimo giro
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
        Finally
            _inScansione = False
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            If Not IsNothing(_temporizzatore) Then
                _temporizzatore.Enabled = False
                _temporizzatore.Dispose()
                _temporizzatore = Nothing
            End If
            If _SerialPort.IsOpen Then _SerialPort.Close()
            If Not IsNothing(_invocatore) Then _invocatore.Dispose()
            _SerialPort.Dispose()
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
        End Try
    End Sub

End Class
