''' <summary>
''' Runs the follow-up steps for the document named by _codDocumento_. confermaDocumento records the
''' electronic invoice information through eDocumento, may write the XML to disk, and tells the
''' user. EliminaDocumento deletes the document and throws unless deletion reports success. Callers
''' set the write-only properties first; any value left unset stays at its empty or zero default.
''' confermaDocumento does nothing unless _isForFE_ was set to True.
''' </summary>
Public NotInheritable Class DocumentiWithCashMachines
    Implements IDisposable
#Region "Variabili/Proprieta in Ingresso"
    Private _docXML As String = String.Empty
    Private _pathFileXML As String = String.Empty
    Private _codDocumento As String = String.Empty
    Private _ADE_idDBInfoFile As String = String.Empty
    Private _sendBccToCliente As Boolean = False
    Private _tipoDoc As Byte = 0
    Private _isForFE As Boolean = False
    Public WriteOnly Property _docXML_() As String
        Set(ByVal value As String)
            _docXML = value
        End Set
    End Property
    Public WriteOnly Property _pathFileXML_() As String
        Set(ByVal value As String)
            _pathFileXML = value
        End Set
    End Property
    Public WriteOnly Property _codDocumento_() As String
        Set(ByVal value As String)
            _codDocumento = value
        End Set
    End Property
    Public WriteOnly Property _ADE_idDBInfoFile_() As String
        Set(ByVal value As String)
            _ADE_idDBInfoFile = value
        End Set
    End Property
    Public WriteOnly Property _sendBccToCliente_() As Boolean
        Set(ByVal value As Boolean)
            _sendBccToCliente = value
        End Set
    End Property
    Public WriteOnly Property _tipoDoc_() As Byte
        Set(ByVal value As Byte)
            _tipoDoc = value
        End Set
    End Property
    Public WriteOnly Property _isForFE_() As Boolean
        Set(ByVal value As Boolean)
            _isForFE = value
        End Set
    End Property
#End Region
    Public Sub confermaDocumento()
        Try
            If _isForFE Then
                Dim RitornoFunzione As Integer = 0
                ' confermaLogFile reports its outcome in RitornoFunzione, which starts at 0 and is
                ' read afterwards. Only 1 lets the method go on. The codes -1 to -4 become
                ' exceptions with the matching message. Any other value, 0 included, leaves
                ' through Exit Try with no file, no message and no error.
                eDocumento.confermaLogFile(_codDocumento, _ADE_idDBInfoFile, RitornoFunzione, _sendBccToCliente)
                Select Case RitornoFunzione
                    Case -1
                        Throw New Exception("Codice Documento Vuoto, Errore nell'inserimento delle Info Fattura Elettronica,Contattare l'assistenza, quanto prima per effettuare l'inserimento manuale.")
                    Case -2
                        Throw New Exception("Riga file nel database non univoca o mancante, Errore nell'inserimento delle Info Fattura Elettronica,Contattare 'assistenza, quanto prima per effettuare l'inserimento manuale.")
                    Case -3
                        Throw New Exception("Errore procedura Database, Contattare l'assistenza.")
                    Case -4
                        Throw New Exception("Numero Documento già esistente nella tabella ADE_STORICO, uscire e rientrare dalla maschera documenti.")
                    Case 1
                        'YES
                    Case Else
                        Exit Try
                End Select
                ' The XML file is written only when the global setting asks for it. Otherwise the
                ' confirmation message appears without any file having been written here.
                If (Libreria_Impostazioni._VG_ADE_generaFisicamenteFileXML) Then
                    Dim retGenFileAde As Boolean = eDocumento.generaFileXml(_docXML, _pathFileXML)
                    ' A failed write is shown to the user and ends the method without throwing, so
                    ' the caller sees the same normal return as on success.
                    If Not retGenFileAde Then
                        Msg.Err(GestioneErrori.TraceErr(New Exception("Errore generazione file Xml per il Documento, Contattare Assistenza"), Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
                        Exit Sub
                    End If
                End If
                Msg.Info("Fattura Elettronica generata correttamente," & vbCrLf & "il file XML sarà inviato come pianificato.", True, 0)
            Else
                'Non faccio nulla
            End If
        Catch ex As Exception
            ' Every exception, including those raised for the negative codes, goes up to the
            ' caller rather than being shown here.
            Throw ex
        End Try
    End Sub
    Public Sub EliminaDocumento()
        Try
            ' Only a return of exactly 1 counts as deleted. Any other value throws an exception
            ' whose message is the text returned by TraceErr.
            Dim ritEliminazione As Integer = eDocumento.eliminaDocumento(_codDocumento, _tipoDoc, False, String.Empty, String.Empty, False)
            If ritEliminazione <> 1 Then
                Throw New Exception(GestioneErrori.TraceErr(New Exception("Errore, DOCUMENTO NON ELIMINATO, Contattare l'assistenza."), Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode))
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    '******************************************************************************
    'Distruttore
    '******************************************************************************
    Private disposedValue As Boolean
    ''' <summary>
    ''' The first call forces a full garbage collection and waits for pending finalizers; later
    ''' calls only set the flag again.
    ''' </summary>
    Protected Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            GC.Collect()
            GC.WaitForPendingFinalizers()

        End If
        Me.disposedValue = True
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Non modificare questo codice. Inserire il codice di finalizzazione in "Dispose(ByVal disposing As Boolean)".
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
End Class
