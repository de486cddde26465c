' Reads card codes from a serial reader and hands them out one at a time through the cartaAggiunta
' event. Incoming text builds up in _datiRicevuti, is cut into 15-character frames, and characters
' 2 to 13 of each accepted frame are queued in _matriceEventi under _lockEventi. A timer dequeues
' one code per tick and raises the event outside the lock. The constructor must create the timer
' before CONNETTI runs, because CONNETTI enables it.
Imports System
Imports System.IO.Ports

Public Class DISPOSITIVO_MifareForMe

#Region "Variabili e formati dati"
    ''' <summary>
    ''' Last accepted 15-character frame, or empty when no card is held; it decides whether the next
    ''' frame is a new card or a repeat.
    ''' </summary>
    Private _cartaAttuale As String = ""
    Private WithEvents _SerialPort As New System.IO.Ports.SerialPort
    Private _SLEEPMODE As Boolean = False
    Public Event cartaAggiunta(ByVal codice As String)
    Public _connesso As Boolean = False
    Private _datiRicevuti As String = ""
    Private _temporizzatore As Timer
    ''' <summary>
    ''' FIFO of pending codes; Nothing means empty, never a zero-length array.
    ''' </summary>
    Private _matriceEventi() As String = Nothing
    Private ReadOnly _lockEventi As New Object
#End Region

    Public Sub CONNETTI(ByVal serialNumber As String)
        If Me._connesso Then
            Exit Sub
        End If

        Try
            ' The timer is enabled before the port opens, so queued codes keep flowing once
            ' connected.
            _temporizzatore.Enabled = True

            With Me._SerialPort
                ' A port number of 3 gives "COM3", opened at 9600 baud, 8 data bits, no parity,
                ' one stop bit.
                .PortName = "COM" & serialNumber
                .BaudRate = 9600
                .Parity = Parity.None
                .DataBits = 8
                .StopBits = StopBits.One
                .Open()

                If .IsOpen Then
                    Me._connesso = True
                End If
            End With
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Public Sub DISCONNETTI()
        If Not Me._connesso Then
            Exit Sub
        End If

        Try
            Me._SerialPort.Close()
            Me._connesso = False
            ' Clearing the buffer and the current card makes a later connection start frame
            ' parsing from scratch; codes already queued stay in the queue.
            Me._datiRicevuti = ""
            Me._cartaAttuale = ""

            'ripristino il timer alle condizioni iniziali
            Me._temporizzatore.Enabled = False

        Catch ex As Exception
            Me._connesso = False
            Me._temporizzatore.Enabled = False
            MsgBox(ex.Message)
        End Try
    End Sub


    Public Sub New(ByVal tempoScansione As Integer, ByVal serialPort As Integer)
        Me._temporizzatore = New Timer
        AddHandler _temporizzatore.Tick, AddressOf SCANNING

        Me._temporizzatore.Interval = tempoScansione

        ' Zero or a negative port number builds the object without connecting, leaving CONNETTI to
        ' the caller.
        If serialPort > 0 Then
            Me.CONNETTI(serialPort.ToString)
        End If
    End Sub


    Private Sub _SerialPort_DataReceived(sender As Object, e As SerialDataReceivedEventArgs) Handles _SerialPort.DataReceived
        Try
            Dim nuoviDati As String
            nuoviDati = Me._SerialPort.ReadExisting()

            Me._datiRicevuti = Me._datiRicevuti & nuoviDati

            ' Only one frame is taken per call; with 32 characters buffered, 15 are consumed and
            ' 17 wait for the next call.
            If Me._datiRicevuti.Length >= 15 Then
                If Me._cartaAttuale = "" Then
                    Me._cartaAttuale = Mid(Me._datiRicevuti, 1, 15)
                    Me._datiRicevuti = Mid(Me._datiRicevuti, 16)
                    SyncLock Me._lockEventi
                        aggiungiElementoMatriceStringhe(Me._matriceEventi)
                        ' Mid is 1-based, so this keeps 12 characters starting at the second
                        ' character of the frame.
                        Me._matriceEventi(UBound(Me._matriceEventi)) = Mid(Me._cartaAttuale, 2, 12)
                    End SyncLock
                Else
                    'se leggo due codici consecutivi uguali vuol dire che ho tolto e messo la carta, nel qual caso NON VALIDO il primo ed il secondo
                    'altrimenti leggo solo il secondo e lo invio come evento
                    Dim nuovaCarta As String = Mid(Me._datiRicevuti, 1, 15)
                    Me._datiRicevuti = Mid(Me._datiRicevuti, 16)
                    ' Frames A, A, A give: A queued, then the current card cleared with nothing
                    ' queued, then A queued again because the current card was empty.
                    If nuovaCarta = Me._cartaAttuale Then
                        Me._cartaAttuale = ""
                    Else
                        Me._cartaAttuale = nuovaCarta
                        SyncLock Me._lockEventi
                            aggiungiElementoMatriceStringhe(Me._matriceEventi)
                            Me._matriceEventi(UBound(Me._matriceEventi)) = Mid(Me._cartaAttuale, 2, 12)
                        End SyncLock
                    End If

                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub SCANNING(ByVal sender As Object, e As System.EventArgs)
        Try
            ' Mono's SerialPort never raises DataReceived: there each scan reads what has arrived.
            If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso Me._SerialPort.IsOpen AndAlso Me._SerialPort.BytesToRead > 0 Then _SerialPort_DataReceived(Me._SerialPort, Nothing)
            Dim codice As String = Nothing
            Dim trovato As Boolean = False
            ' One code is removed per tick, so three queued codes with a 200 ms interval are
            ' delivered over about 600 ms.
            SyncLock Me._lockEventi
                If Not IsNothing(Me._matriceEventi) Then
                    codice = Me._matriceEventi(0)
                    rimuoviElementoMatriceStringhe(Me._matriceEventi, 0)
                    trovato = True
                End If
            End SyncLock
            If trovato Then
                ' The event is raised after the lock is released, so handlers never run while
                ' holding _lockEventi.
                RaiseEvent cartaAggiunta(codice)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Grows the array by one empty slot at the end; Nothing becomes a one-element array. Callers
    ''' fill the new last slot.
    ''' </summary>
    Private Sub aggiungiElementoMatriceStringhe(ByRef matriceStringhe() As String)
        Dim dimensioneAttualeMatrice As Integer = 0
        If Not IsNothing(matriceStringhe) Then
            dimensioneAttualeMatrice = UBound(matriceStringhe) + 1
        End If

        ReDim Preserve matriceStringhe(dimensioneAttualeMatrice)
    End Sub

    ''' <summary>
    ''' Shifts later elements down over the removed one and shrinks by one; removing the only
    ''' element sets the array to Nothing, which SCANNING reads as empty.
    ''' </summary>
    Private Sub rimuoviElementoMatriceStringhe(ByRef matriceStringhe() As String, ByVal indiceElemento As Integer)
        If Not IsNothing(matriceStringhe) AndAlso (indiceElemento > -1 And indiceElemento <= UBound(matriceStringhe)) Then
            If UBound(matriceStringhe) > 0 Then
                For i = indiceElemento To UBound(matriceStringhe) - 1
                    matriceStringhe(i) = matriceStringhe(i + 1)
                Next

                ReDim Preserve matriceStringhe(UBound(matriceStringhe) - 1)
            Else
                matriceStringhe = Nothing
            End If
        End If
    End Sub
End Class
