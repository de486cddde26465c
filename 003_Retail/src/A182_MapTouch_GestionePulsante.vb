' Runs a dialog for inserting, updating or deleting one touch-map table button, showing a centred
' preview whose size follows the selected table shape. The constructor builds the preview, sizes
' it through CHANGE_FORMA and fills the name box from the button passed in; the shape arrows and
' panel resizes call CHANGE_FORMA again. The OK button checks the name is not blank, asks the
' database whether the name is free, then checks the caller-supplied flag for the chosen shape
' before calling the insert or update procedure. The delete button calls a procedure that may
' refuse, and each database helper opens its own connection from GestioneDB.CNS(0) and releases it
' in Finally.
Imports System.Data.SqlClient

Public Class A182_MapTouch_GestionePulsante

    '' ''**************************************************************
    ' '' ''  *** A182_MapTouch_GestionePulsante ***
    ' '' ''
    ' '' ''  OBIETTIVO:
    ' '' ''      GESTIONE/INSERIMETO DI UN NUOVO PULSANTE
    ' '' ''***************************************************************


#Region " Windows Form Designer support code "
    ''' <summary>
    ''' Holds the object that rescales the form and its controls; it is created in the constructor
    ''' and disposed in FormClosed, after which it is set to Nothing.
    ''' </summary>
    Private _CLSrescaleForm As Retail.RidimensionamentoForm = Nothing

    Private Const NOMEFORM As String = "A182_MapTouch_GestionePulsante"
    Private Const MSGPREFX As String = "XXXX"
    ''' <summary>
    ''' MDI parent supplied by the caller; when it is Nothing the form opens stand-alone and both
    ''' MDI offsets are forced to zero.
    ''' </summary>
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Object = Nothing
    ''' <summary>
    ''' The X offset is added to the border width and the Y offset to the title height when the
    ''' rescale object is built, so the scaling accounts for where the MDI parent places the form.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0


    Private _numeroGruppo As Byte = 1
    ''' <summary>
    ''' True when editing an existing button: the OK button then reads "Aggiorna" and calls the
    ''' update procedure, and the delete button is shown; False means a new insert.
    ''' </summary>
    Private _inAggiornamento As Boolean = False
    ''' <summary>
    ''' The button being edited; tipoTavolo, label2, posX, posY, postiOccupati and numeroConto are
    ''' read from it and label2 and tipoTavolo are changed in place by this form.
    ''' </summary>
    Private _pulsante As Retail.MapTouch.PULSANTE

    ''' <summary>
    ''' One flag per table shape 1 to 14, received from the caller; Check_Forma_Consentita reads
    ''' them and the OK button refuses to save a shape whose flag is False.
    ''' </summary>
    Private _forma_01_OK As Boolean = False
    Private _forma_02_OK As Boolean = False
    Private _forma_03_OK As Boolean = False
    Private _forma_04_OK As Boolean = False
    Private _forma_05_OK As Boolean = False
    Private _forma_06_OK As Boolean = False
    Private _forma_07_OK As Boolean = False
    Private _forma_08_OK As Boolean = False
    Private _forma_09_OK As Boolean = False
    Private _forma_10_OK As Boolean = False
    Private _forma_11_OK As Boolean = False
    Private _forma_12_OK As Boolean = False
    Private _forma_13_OK As Boolean = False
    Private _forma_14_OK As Boolean = False

    ''' <summary>
    ''' The fourteen forma_xx_OK arguments are matched to shapes by position, so forma_01_OK governs
    ''' shape 1 and forma_14_OK governs shape 14.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, _
                    ByVal numeroGruppo As Byte, ByVal inAggiornamento As Boolean, ByVal pulsante As Retail.MapTouch.PULSANTE, _
                    ByVal forma_01_OK As Boolean, _
                    ByVal forma_02_OK As Boolean, _
                    ByVal forma_03_OK As Boolean, _
                    ByVal forma_04_OK As Boolean, _
                    ByVal forma_05_OK As Boolean, _
                    ByVal forma_06_OK As Boolean, _
                    ByVal forma_07_OK As Boolean, _
                    ByVal forma_08_OK As Boolean, _
                    ByVal forma_09_OK As Boolean, _
                    ByVal forma_10_OK As Boolean, _
                    ByVal forma_11_OK As Boolean, _
                    ByVal forma_12_OK As Boolean, _
                    ByVal forma_13_OK As Boolean, _
                    ByVal forma_14_OK As Boolean)

        MyBase.New()

        Try

            '
            ' La chiamata richiesta da Progettazione Windows Form.
            '
            InitializeComponent()

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            ' Fixed design size 557x365 and location 214,223; the same 557 and 365 are passed to
            ' the rescale object below as the base size.
            With Me
                .Width = 557
                .Height = 365
                .Font = New Font(Me.Font.FontFamily, System.Convert.ToSingle(8.25D), Me.Font.Style)
                .Location = New Point(214, 223)

                If Not IsNothing(._contenitoreMDI) Then
                    'mostro la videata all'interno di un contenitore MDI
                    'passato dal chiamante
                    .MdiParent = ._contenitoreMDI
                Else
                    'la videata e' richiamata stand alone, nessun contenitore MDI
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0

                End If
                '------------------------------

            End With

            '------------------------------------
            ' INIZIALIZZAZIONE OGGETTO PER RIDIMENSIONAMENTO FORM E CONTROLLI
            '------------------------------------
            Me._CLSrescaleForm = New RidimensionamentoForm(Me, New Decimal(1024), New Decimal(768), _
                                                           (Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + Me._offsetMDIY), _
                                                           (Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + Me._offsetMDIX), _
                                                           Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, Libreria_Impostazioni._VG_SCALING_offsetFonts, Libreria_Impostazioni._VG_SCALING_antisbordo, 557, 365)

            CaricaImmagini()
            CaricaTesti()

            If Libreria_Impostazioni._VG_errMode = enErrorMode.eM_Debug Then
                'errore trapped
            Else
                'errore non trapped

            End If


            ' Preview control placed in _PanelForma; only the neutral, chair and clock images are
            ' set, all taken from the background of PictureBox0, and it takes the panel's back
            ' colour so it blends in.
            Dim pulsanteDefault As New Retail.MapTouch.MapComponent

            With pulsanteDefault
                .IMG_TAVOLO_NEUTRO = PictureBox0.BackgroundImage
                .IMG_TAVOLO_BLU = Nothing
                .IMG_TAVOLO_GIALLO = Nothing
                .IMG_TAVOLO_ROSSO = Nothing
                .IMG_TAVOLO_VERDE = Nothing
                .IMG_TAVOLO_VIOLA = Nothing
                .IMG_SEDIA = PictureBox0.BackgroundImage
                .IMG_CLOCK = PictureBox0.BackgroundImage
                .LABEL1 = ""
                .LABEL2 = ""
                .LABEL3 = ""
                .LABEL4 = ""
                .CLOCKNUMBER = 0
                .TIPO_TAVOLO = TAVOLI.RETTANGOLO_1X2
                .POSTI_OCCUPATI = 0
                .SELEZIONATO = False
                .STATO_TAVOLO = MapTouch.MapComponent.StatoTavolo.Neutro
                .NUMERO_CONTO = 0
                .CODICE_CLIENTE = ""
                .XINGRID = 0
                .YINGRID = 0

                .BackColor = _PanelForma.BackColor
            End With

            ' The preview must be in the panel before CHANGE_FORMA runs, because that method finds
            ' it by scanning the panel's controls.
            _PanelForma.Controls.Add(pulsanteDefault)

            ' Uses the argument rather than _pulsante, which is assigned only a few lines later.
            CHANGE_FORMA(pulsante.tipoTavolo)

            _numeroGruppo = numeroGruppo
            _inAggiornamento = inAggiornamento
            _pulsante = pulsante

            _forma_01_OK = forma_01_OK
            _forma_02_OK = forma_02_OK
            _forma_03_OK = forma_03_OK
            _forma_04_OK = forma_04_OK
            _forma_05_OK = forma_05_OK
            _forma_06_OK = forma_06_OK
            _forma_07_OK = forma_07_OK
            _forma_08_OK = forma_08_OK
            _forma_09_OK = forma_09_OK
            _forma_10_OK = forma_10_OK
            _forma_11_OK = forma_11_OK
            _forma_12_OK = forma_12_OK
            _forma_13_OK = forma_13_OK
            _forma_14_OK = forma_14_OK

            ' Setting the name box here raises TextChanged, which writes the same text back into
            ' label2 and calls this method once more; the chain stops because the text assigned on
            ' the second pass already matches the box.
            VisualizzaInformazioniPulsante()

            Me.ActiveControl = Me._txtNomeTavolo

        Catch ex As Exception
            ' Any failure during construction is reported through Msg.Err and the form is still
            ' returned to the caller, possibly only partly set up.
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Currently sets nothing; kept for image loading, with the same error reporting as the other
    ''' steps.
    ''' </summary>
    Private Sub CaricaImmagini()

        Try
            With Me

            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
        End Try

    End Sub

    Private Sub CaricaTesti()

        Try
            With Me
                .Text = "   Impostazioni Tavolo Touch"
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
        End Try

    End Sub

#End Region


    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Releases the rescale object and asks F_Application.Clean_GC to collect; a False result is
    ''' turned into an exception only so it is reported through Msg.Err.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            If Not F_Application.Clean_GC() Then
                Throw New Exception("Error on cleaning GC.")
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Copies label2 into the name box and the account number into its label, and switches the OK
    ''' caption and delete visibility on _inAggiornamento; called after every shape or name change
    ''' to keep the screen in step with _pulsante.
    ''' </summary>
    Private Sub VisualizzaInformazioniPulsante()
        Try

            _txtNomeTavolo.Text = _pulsante.label2
            _lblContoAssociato.Text = CStr(_pulsante.numeroConto)

            If _inAggiornamento Then
                _bnInserisce.Text = "Aggiorna"
                _bnElimina.Visible = True
            Else
                _bnInserisce.Text = "Inserisci"
                _bnElimina.Visible = False
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps _pulsante.label2 equal to the name box on every keystroke, so the OK handler validates
    ''' and saves label2 rather than reading the box directly.
    ''' </summary>
    Private Sub NomeTavoloChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtNomeTavolo.TextChanged
        Try

            _pulsante.label2 = _txtNomeTavolo.Text

            VisualizzaInformazioniPulsante()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Maps shape number 1 to 14 to the matching forma_xx_OK flag; any other value, including 0,
    ''' falls through the Select and returns False, and an exception also leaves the result False.
    ''' </summary>
    Private Function Check_Forma_Consentita(ByVal formaDaVerificare As Byte) As Boolean
        Dim ok As Boolean = False

        Try

            Select Case formaDaVerificare
                Case 1
                    If _forma_01_OK Then
                        ok = True
                    End If
                Case 2
                    If _forma_02_OK Then
                        ok = True
                    End If
                Case 3
                    If _forma_03_OK Then
                        ok = True
                    End If
                Case 4
                    If _forma_04_OK Then
                        ok = True
                    End If
                Case 5
                    If _forma_05_OK Then
                        ok = True
                    End If
                Case 6
                    If _forma_06_OK Then
                        ok = True
                    End If
                Case 7
                    If _forma_07_OK Then
                        ok = True
                    End If
                Case 8
                    If _forma_08_OK Then
                        ok = True
                    End If
                Case 9
                    If _forma_09_OK Then
                        ok = True
                    End If
                Case 10
                    If _forma_10_OK Then
                        ok = True
                    End If
                Case 11
                    If _forma_11_OK Then
                        ok = True
                    End If
                Case 12
                    If _forma_12_OK Then
                        ok = True
                    End If
                Case 13
                    If _forma_13_OK Then
                        ok = True
                    End If
                Case 14
                    If _forma_14_OK Then
                        ok = True
                    End If
            End Select

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try

        Return ok
    End Function

    ''' <summary>
    ''' Both branches run the same three checks in the same order and stop at the first failure with
    ''' a message: blank name after Trim, name already used according to the database, shape not
    ''' allowed at this position.
    ''' </summary>
    Private Sub _bnInserisce_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click
        Try

            Dim ok As Boolean = False

            If _inAggiornamento Then
                'AGGIORNAMENTO DATI PULSANTE ESISTENTE

                If _pulsante.label2.Trim = "" Then
                    Msg.Info("Il nome del tavolo non può essere vuoto", True, 0)
                    Exit Sub
                End If

                ' Radice and Azienda are uppercased before being sent as the three-character @KCLI
                ' and @KAZI keys, the same conversion used by every database call in this form.
                ok = Check_Valid_Name(AppParameters.Radice.ToUpper(), AppParameters.Azienda.ToUpper(), _numeroGruppo, _pulsante.posX, _pulsante.posY, _pulsante.label2)
                If Not ok Then
                    Msg.Info("Il nome del tavolo inserito è già utilizzato per un altro tavolo", True, 0)
                    Exit Sub
                End If

                ok = Check_Forma_Consentita(_pulsante.tipoTavolo)
                If Not ok Then
                    Msg.Info("Non c'è sufficiente spazio per il tavolo selezionato", True, 0)
                    Exit Sub
                End If

                ' posX and posY are passed both as the old and as the new coordinates, so an
                ' update changes shape, seats, account and name but leaves the button where it
                ' was.
                Update_PulsanteTouch(AppParameters.Radice.ToUpper(), AppParameters.Azienda.ToUpper(), _numeroGruppo, _pulsante.posX, _pulsante.posY, _pulsante.tipoTavolo, _
                                        _pulsante.postiOccupati, _pulsante.numeroConto, _pulsante.label2, _pulsante.posX, _pulsante.posY)

                ' The form closes even if the update failed, because Update_PulsanteTouch reports
                ' its own errors and does not rethrow them.
                Me.Close()

            Else
                'INSERIMENTO NUOVO PULSANTE

                If _pulsante.label2.Trim = "" Then
                    Msg.Info("Il nome del tavolo non può essere vuoto", True, 0)
                    Exit Sub
                End If

                ok = Check_Valid_Name(AppParameters.Radice.ToUpper(), AppParameters.Azienda.ToUpper(), _numeroGruppo, _pulsante.posX, _pulsante.posY, _pulsante.label2)
                If Not ok Then
                    Msg.Info("Il nome del tavolo inserito è già utilizzato per un altro tavolo", True, 0)
                    Exit Sub
                End If

                ok = Check_Forma_Consentita(_pulsante.tipoTavolo)
                If Not ok Then
                    Msg.Info("Non c'è sufficiente spazio per il tavolo selezionato", True, 0)
                    Exit Sub
                End If

                ' No new coordinates are chosen here: the button is inserted at the posX and posY
                ' it arrived with.
                Insert_PulsanteTouch(AppParameters.Radice.ToUpper(), AppParameters.Azienda.ToUpper(), _numeroGruppo, _pulsante.posX, _pulsante.posY, _pulsante.tipoTavolo, _
                                        _pulsante.postiOccupati, _pulsante.numeroConto, _pulsante.label2)

                Me.Close()

            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Deletion needs a Yes to the confirmation; when the procedure refuses, the form stays open
    ''' and the message blames an open account or active reservations for the table.
    ''' </summary>
    Private Sub _bnElimina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnElimina.Click
        Try

            Dim ok As Boolean

            If Msg.Question("Eliminare il pulsante?", True, 0) Then

                ok = Delete_PulsanteTouch(AppParameters.Radice.ToUpper(), AppParameters.Azienda.ToUpper(), _numeroGruppo, _pulsante.posX, _pulsante.posY, _pulsante.numeroConto)

                If ok Then
                    Me.Close()
                Else
                    Msg.Info("Il conto associato al tavolo è ancora aperto o ci sono delle prenotazioni attive associate al tavolo", True, 0)
                End If


            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Function Check_Valid_Name(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal numeroGruppo As Byte, ByVal X As Byte, ByVal Y As Byte, _
                                              ByVal numeroTavolo As String) As Boolean

        Dim ok As Boolean = False
        Dim cn As New SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            ' Seven parameters, indexes 0 to 6; the output @OK is last and is read back from
            ' args(6) after execution.
            Dim args(6) As SqlClient.SqlParameter
            args(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            args(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            args(2) = GestioneDB.GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, 0)
            args(3) = GestioneDB.GetPar__IN("@X", X, SqlDbType.TinyInt, 0)
            args(4) = GestioneDB.GetPar__IN("@Y", Y, SqlDbType.TinyInt, 0)
            args(5) = GestioneDB.GetPar__IN("@NUMEROTAVOLO", numeroTavolo, SqlDbType.NVarChar, 50)
            args(6) = GestioneDB.GetPar_OUT("@OK", False, SqlDbType.Bit, 0)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_MAP_TOUCH_P_CHECK_VALID_NAME", args, 0)

            ' CBool on the output value; a Bit value of 1 becomes True.
            If CBool(args(6).Value) Then
                ok = True
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(cn)
        End Try

        Return ok
    End Function

    ''' <summary>
    ''' oldX and oldY locate the row to change and newX and newY give its new position; all eleven
    ''' values travel as stored-procedure parameters, with the account number sent as BigInt.
    ''' </summary>
    Private Sub Update_PulsanteTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal numeroGruppo As Byte, ByVal oldX As Byte, ByVal oldY As Byte, ByVal forma As Byte, _
                                              ByVal postiOccupati As Integer, ByVal numeroConto As Integer, ByVal numeroTavolo As String, ByVal newX As Byte, _
                                              ByVal newY As Byte)


        Dim cn As New SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            ' Eleven parameters, indexes 0 to 10, with no output parameter, so the caller gets no
            ' confirmation that a row changed.
            Dim args(10) As SqlClient.SqlParameter
            args(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            args(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            args(2) = GestioneDB.GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, 0)
            args(3) = GestioneDB.GetPar__IN("@OLDX", oldX, SqlDbType.TinyInt, 0)
            args(4) = GestioneDB.GetPar__IN("@OLDY", oldY, SqlDbType.TinyInt, 0)
            args(5) = GestioneDB.GetPar__IN("@FORMA", forma, SqlDbType.TinyInt, 0)
            args(6) = GestioneDB.GetPar__IN("@POSTIOCCUPATI", postiOccupati, SqlDbType.TinyInt, 0)
            args(7) = GestioneDB.GetPar__IN("@NUMEROCONTO", numeroConto, SqlDbType.BigInt, 0)
            args(8) = GestioneDB.GetPar__IN("@NUMEROTAVOLO", numeroTavolo, SqlDbType.NVarChar, 50)
            args(9) = GestioneDB.GetPar__IN("@NEWX", newX, SqlDbType.TinyInt, 0)
            args(10) = GestioneDB.GetPar__IN("@NEWY", newY, SqlDbType.TinyInt, 0)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_MAP_TOUCH_P_UPDATE_PULSANTE", args, 0)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(cn)
        End Try

    End Sub
    ''' <summary>
    ''' Inserts through SP_MAP_TOUCH_P_INSERT_PULSANTE with nine input parameters and no output, so
    ''' a refusal by the database would only surface as an exception reported here.
    ''' </summary>
    Private Sub Insert_PulsanteTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal numeroGruppo As Byte, ByVal X As Byte, ByVal Y As Byte, ByVal forma As Byte, _
                                                     ByVal postiOccupati As Integer, ByVal numeroConto As Integer, ByVal numeroTavolo As String)


        Dim cn As New SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            Dim args(8) As SqlClient.SqlParameter
            args(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            args(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            args(2) = GestioneDB.GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, 0)
            args(3) = GestioneDB.GetPar__IN("@X", X, SqlDbType.TinyInt, 0)
            args(4) = GestioneDB.GetPar__IN("@Y", Y, SqlDbType.TinyInt, 0)
            args(5) = GestioneDB.GetPar__IN("@FORMA", forma, SqlDbType.TinyInt, 0)
            args(6) = GestioneDB.GetPar__IN("@POSTIOCCUPATI", postiOccupati, SqlDbType.TinyInt, 0)
            args(7) = GestioneDB.GetPar__IN("@NUMEROCONTO", numeroConto, SqlDbType.BigInt, 0)
            args(8) = GestioneDB.GetPar__IN("@NUMEROTAVOLO", numeroTavolo, SqlDbType.NVarChar, 50)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_MAP_TOUCH_P_INSERT_PULSANTE", args, 0)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(cn)
        End Try

    End Sub
    Private Function Delete_PulsanteTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal numeroGruppo As Byte, ByVal X As Byte, ByVal Y As Byte, _
                                                ByVal numeroConto As Integer) As Boolean
        Dim ok As Boolean = False
        Dim cn As New SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            Dim args(6) As SqlClient.SqlParameter
            args(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            args(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            args(2) = GestioneDB.GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, 0)
            args(3) = GestioneDB.GetPar__IN("@X", X, SqlDbType.TinyInt, 0)
            args(4) = GestioneDB.GetPar__IN("@Y", Y, SqlDbType.TinyInt, 0)
            args(5) = GestioneDB.GetPar__IN("@NUMEROCONTO", numeroConto, SqlDbType.BigInt, 0)
            args(6) = GestioneDB.GetPar_OUT("@OK", False, SqlDbType.Bit, 0)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_MAP_TOUCH_P_DELETE_PULSANTE", args, 0)

            If CBool(args(6).Value) Then
                ok = True
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(cn)
        End Try

        Return ok
    End Function


    ''' <summary>
    ''' One eighth of the panel width, using integer division; for a panel 400 pixels wide it is 50,
    ''' and for 405 pixels it is also 50.
    ''' </summary>
    Private ReadOnly Property WMIN() As Integer
        Get
            Return (_PanelForma.Width \ 8)
        End Get
    End Property

    ''' <summary>
    ''' One eighth of the panel height, by integer division; a 240-pixel panel gives 30.
    ''' </summary>
    Private ReadOnly Property HMIN() As Integer
        Get
            Return (_PanelForma.Height \ 8)
        End Get
    End Property

    ''' <summary>
    ''' Moves to the previous shape but never below 1; errors are rethrown to the caller instead of
    ''' being shown through Msg.Err.
    ''' </summary>
    Private Sub _btnFormaPrecedente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnFormaPrecedente.Click
        Try
            If _pulsante.tipoTavolo > 1 Then

                _pulsante.tipoTavolo = CByte(_pulsante.tipoTavolo - 1)

                CHANGE_FORMA(_pulsante.tipoTavolo)

                VisualizzaInformazioniPulsante()

            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Moves to the next shape but never above 14, the highest shape Check_Forma_Consentita knows.
    ''' </summary>
    Private Sub _btnFormaSuccessiva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnFormaSuccessiva.Click
        Try
            If _pulsante.tipoTavolo < 14 Then

                _pulsante.tipoTavolo = CByte(_pulsante.tipoTavolo + 1)

                CHANGE_FORMA(_pulsante.tipoTavolo)

                VisualizzaInformazioniPulsante()

            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Resizes and centres every MapComponent in _PanelForma for the given shape, measured in
    ''' eighths of the panel; shapes come in pairs of equal size, such as 1 and 2 or 9 and 10.
    ''' </summary>
    Public Sub CHANGE_FORMA(ByVal formaTavolo As Byte)

        Try

            Dim ctrl As Control

            For Each ctrl In _PanelForma.Controls

                ' The preview is recognised by its type name only, so any other control type in
                ' the panel is left untouched.
                If ctrl.GetType().Name = "MapComponent" Then

                    With CType(ctrl, Retail.MapTouch.MapComponent)
                        .TIPO_TAVOLO = formaTavolo

                        ' Sizes in panel eighths: 1-2 are 4x4, 3-4 are 6x4, 5-6 are 4x6, 7-8 are
                        ' 6x6, 9-10 are 8x4, 11-12 are 4x8 and 13-14 are 8x8. A value outside 1 to
                        ' 14 keeps the current size but is still centred.
                        Select Case formaTavolo

                            Case 1, 2
                                .Width = WMIN * 4
                                .Height = HMIN * 4

                            Case 3, 4
                                .Width = WMIN * 6
                                .Height = HMIN * 4

                            Case 5, 6
                                .Width = WMIN * 4
                                .Height = HMIN * 6

                            Case 7, 8
                                .Width = WMIN * 6
                                .Height = HMIN * 6

                            Case 9, 10
                                .Width = WMIN * 8
                                .Height = HMIN * 4

                            Case 11, 12
                                .Width = WMIN * 4
                                .Height = HMIN * 8

                            Case 13, 14
                                .Width = WMIN * 8
                                .Height = HMIN * 8

                        End Select

                        ' Centres the preview; with a 400x240 panel and shape 9 the size is
                        ' 400x120, so Left is 200 - 200 = 0 and Top is 120 - 60 = 60.
                        .Left = CInt((_PanelForma.Width / 2) - ((.Width / 2)))
                        .Top = CInt((_PanelForma.Height / 2) - ((.Height / 2)))

                        .Refresh()

                    End With
                End If

            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes size and position whenever the panel changes size, because WMIN and HMIN depend
    ''' on the panel's current dimensions.
    ''' </summary>
    Private Sub _PanelForma_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles _PanelForma.Resize
        Try

            CHANGE_FORMA(_pulsante.tipoTavolo)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

End Class
