' Shows a fixed-size window that follows a cash-machine transaction. The transaction runs through
' text files in a shared folder, either as a payment or as a dispensing of change. The constructor
' sizes and places the form, builds the rescaler, stores the mode and target amount, then calls
' AVVIO, which fills the labels and starts the polling timer. Each tick reads and decodes the
' result files for the current mode and updates the running total. When the transaction ends, the
' tick stops the timer, clears the caller's open-transaction flag and closes the form; the cancel
' button instead writes a cancel file.
Imports System.ComponentModel

Public Class B051_DispositivoCashMatic

#Region "Dichiarazione variabili"
    ''' <summary>
    ''' Created in the constructor once the final size is known, and disposed and cleared in
    ''' FormClosed.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing 'gestore ridimensionamento form

    Private Const NOMEFORM As String = "B051_DispositivoCashMatic" 'per gestione window post-it
    Private Const MSGPREFX As String = "????"

    Private _contenitoreMDI As Form = Nothing
    ''' <summary>
    ''' Kept as Object, but every tick that ends a transaction casts it to A012_Scontrino to set its
    ''' trigger properties.
    ''' </summary>
    Private _chiamante As Object = Nothing
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

    ''' <summary>
    ''' True waits for the paid and settled files; False waits for the dispensed and not-dispensed
    ''' files and changes the label captions.
    ''' </summary>
    Private _pagamentoMode As Boolean = True
    ''' <summary>
    ''' Amount in integer cents held as text. For example, "000001250" becomes CDec 1250, then 1250
    ''' / 100 = 12.5, shown as "12.50".
    ''' </summary>
    Private _importoPagamentoErogazione As String = "000000000"
    ''' <summary>
    ''' Starts at zero for every new form and is replaced by the decoded file content whenever a
    ''' running total is read.
    ''' </summary>
    Private _importoPagatoErogato As String = "000000000"
#End Region

    ''' <summary>
    ''' load designer and set start position on monitor
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, pagamentoMode As Boolean, importoPagamentoErogazione As String)

        Try
            'inizializzo componenti
            InitializeComponent()

            Dim padX As Integer
            Dim padY As Integer
            Dim sizeX As Integer
            Dim sizeY As Integer
            Dim myFactor As Decimal

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI '!!! offset intenzionalmente non gestito totalmente (sono 3) poichè unica form aperta

            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            'dimensionamento finto full screen + setting mdi parent

            sizeX = 544
            sizeY = 382

            'centramento
            padX = (1024 - sizeX) / 2
            padY = (768 - sizeY) / 2

            With Me
                .Width = sizeX
                .Height = sizeY

                myFactor = 8.25
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(myFactor), .Font.Style)

                ' Inside an MDI container the form sits at the container's top-left corner;
                ' otherwise it uses the centred position.
                If (Not IsNothing(_contenitoreMDI)) Then
                    .Location = New Point(0, 0)
                Else
                    .Location = New Point(padX, padY)
                End If

                If (Not IsNothing(._contenitoreMDI)) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' Zeroing the offsets here, before the rescaler is built, keeps a standalone
                    ' form from being shifted by MDI offsets it does not have.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            ' The title height and border width passed in include the MDI offsets, so these must
            ' be final before this call.
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, sizeX, sizeY)

            'carica immagini
            CaricaImmagini()

            'carica titoli e label
            CaricaTesti()

            If (_VG_errMode = 144) Then
                'fullscreen divido.. non dovrebbe servire !

            End If


            ' The mode and amount are stored just before AVVIO because AVVIO reads them to set
            ' captions and totals.
            _pagamentoMode = pagamentoMode
            _importoPagamentoErogazione = importoPagamentoErogazione
            _importoPagatoErogato = "000000000"


            AVVIO()

        Catch ex As Exception
            ' A failure anywhere above is only reported, so the form can still open with its setup
            ' partly done.
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try


    End Sub

    Private Sub CaricaImmagini()
        Try
            With Me

            End With
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' carica i testi in base al language
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CaricaTesti()
        Try
            With Me

            End With
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnChiudi_Click(sender As System.Object, e As System.EventArgs)
        Try

            Me.Close()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#Region "GESTIONE WINDOW POS-IT"
    Private Sub Me_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Try
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Disposing the rescaler only on FormClosed ties its lifetime to the form. A failed Clean_GC
    ''' is turned into an exception so that the Catch reports it.
    ''' </summary>
    Private Sub Me_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            'dealloco rescale
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            'chiusura approvata
            If (Not Clean_GC()) Then Throw New Exception("Error on cleaning GC.")
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' avvio del form. imposta le descrizioni in base alla modalità,
    ''' mostra gli importi e avvia il controllo dei file
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AVVIO()
        Try

            ' Only dispensing mode replaces the captions; payment mode keeps the captions the form
            ' already has.
            If Not _pagamentoMode Then
                _lblDESCTotaleDaPagareErogare.Text = "TOTALE DA EROGARE"
                _lblDESCTotalePagatoErogato.Text = "TOTALE EROGATO"
            End If

            _lblTotaleDaPagareErogare.Text = Format((CDec(_importoPagamentoErogazione) / 100), "0.00")
            _lblTotalePagatoErogato.Text = Format((CDec(_importoPagatoErogato) / 100), "0.00")

            ' From here on, every change to the totals and every normal close comes from the timer
            ' ticks.
            _tmrControlloFile.Enabled = True

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


    Private Sub _tmrControlloFile_Tick(sender As System.Object, e As System.EventArgs) Handles _tmrControlloFile.Tick
        Try


            ' PAgamento
            If _pagamentoMode Then

                ' Any failure in reading, decoding or converting a file is swallowed. The timer
                ' stays on, so the same file is tried again on the next tick.
                Try


                    ' The paid file ends a payment. Its amount in cents goes to the caller as
                    ' currency, for example 1250 becomes 12.5. The timer is stopped before Close
                    ' so no later tick acts on the file again.
                    If System.IO.File.Exists(_VG_CASHMATIC_path & "pagato.txt") Then
                        Dim importo As String = System.IO.File.ReadAllText(_VG_CASHMATIC_path & "pagato.txt")
                        importo = DISPOSITIVO_CASHMATIC.Decode(importo)
                        ' The caller must be an A012_Scontrino. If the cast fails, the inner Catch
                        ' swallows the error and the file is tried again on the next tick.
                        DirectCast(_chiamante, A012_Scontrino)._trigger_TransazioneCASHMATICContanteDepositato = CDec(importo) / 100
                        _tmrControlloFile.Enabled = False
                        DirectCast(_chiamante, A012_Scontrino)._trigger_TransazioneCASHMATICAperta = False
                        Me.Close()
                    End If

                    ' The settled file only refreshes the running total and does not end the
                    ' transaction, so it is re-read on each tick while it exists.
                    If System.IO.File.Exists(_VG_CASHMATIC_path & "saldato.txt") Then
                        Dim importoSaldato As String = System.IO.File.ReadAllText(_VG_CASHMATIC_path & "saldato.txt")
                        importoSaldato = DISPOSITIVO_CASHMATIC.Decode(importoSaldato)
                        _importoPagatoErogato = importoSaldato
                        _lblTotalePagatoErogato.Text = Format((CDec(_importoPagatoErogato) / 100), "0.00")
                    End If

                Catch ex As Exception

                End Try

            Else

                ' EROGAZIONE
                Try
                    ' The not-dispensed file ends a dispensing. Its cents are formatted for the
                    ' message, for example "500" shows as "5.00 €".
                    If System.IO.File.Exists(_VG_CASHMATIC_path & "nonerogato.txt") Then
                        Dim importo As String = System.IO.File.ReadAllText(_VG_CASHMATIC_path & "nonerogato.txt")
                        importo = DISPOSITIVO_CASHMATIC.Decode(importo)
                        importo = Format((CDec(importo) / 100), "0.00")
                        ' The timer stops before the message is shown, so no further tick reads
                        ' this file while the message is up.
                        _tmrControlloFile.Enabled = False
                        Msg.Info("Importo non erogato per " & importo & " €", True, 0)
                        DirectCast(_chiamante, A012_Scontrino)._trigger_TransazioneCASHMATICAperta = False
                        Me.Close()
                    End If

                    ' Se è erogato
                    If System.IO.File.Exists(_VG_CASHMATIC_path & "erogato.txt") Then
                        Dim importo As String = System.IO.File.ReadAllText(_VG_CASHMATIC_path & "erogato.txt")
                        importo = DISPOSITIVO_CASHMATIC.Decode(importo)
                        _importoPagatoErogato = importo
                        _lblTotalePagatoErogato.Text = Format((CDec(_importoPagatoErogato) / 100), "0.00")
                        ' Se ho finito chiudo tutto
                        If (CDec(_importoPagatoErogato) / 100) >= (CDec(_importoPagamentoErogazione) / 100) Then
                            _tmrControlloFile.Enabled = False
                            DirectCast(_chiamante, A012_Scontrino)._trigger_TransazioneCASHMATICAperta = False
                            Me.Close()
                        End If
                    End If

                Catch ex As Exception

                End Try

            End If




        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Polling stops first so that no tick can close the form or change the caller's flags while
    ''' the cancel file is being written.
    ''' </summary>
    Public Sub _btnAnnulla_Click(sender As Object, e As EventArgs) Handles _btnAnnulla.Click
        Try
            ' Metto un file di annulla
            _tmrControlloFile.Enabled = False
            ' If this write fails, the Catch reports it and the form stays open with the timer
            ' already stopped.
            System.IO.File.WriteAllText(_VG_CASHMATIC_path & "annulla.txt", "ANNULLA")

            Me.Close()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

End Class
