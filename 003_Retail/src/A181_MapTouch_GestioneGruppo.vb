' A dialog form for one numbered touch-map group, labelled "MAPPA n", that inserts, updates,
' deletes or moves that group through stored procedures. The constructor sizes and places the
' form, attaches it to an MDI container when one is given, and sets up rescaling. It then stores
' the group data and calls VisualizzaInformazioniPulsante, which picks insert or update mode from
' whether the description passed in is empty. Each button handler calls one DB method, which opens
' its own connection, runs one stored procedure keyed by uppercased root, company and group
' number, and always releases the connection. Exceptions are reported through Msg.Err and never
' rethrown, so callers carry on after a failure.
Option Strict On
Option Explicit On

#Region " Imports"
#End Region

''' <summary>
''' Built with the group's number, description, default flag and the number of the group on screen;
''' the form reads all four only once, in the constructor.
''' </summary>
Public Class A181_MapTouch_GestioneGruppo

#Region " Campi"

    ''' <summary>
    ''' Created in the constructor with a 1024x768 reference size and the form's 415x170 design
    ''' size, and released in Me_FormClosed.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing

    Private Const NOMEFORM As String = "A181_MapTouch_GestioneGruppo"
    Private Const MSGPREFX As String = "XXXX"

    ''' <summary>
    ''' When Nothing, the form opens as a standalone window and both offsets are forced to zero.
    ''' </summary>
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Object = Nothing

    ''' <summary>
    ''' Added to the title height and the border width handed to RidimensionamentoForm, so the
    ''' rescaling allows for the space taken by the MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing

    ''' <summary>
    ''' Sent to the database as TinyInt, which matches the Byte range 0 to 255.
    ''' </summary>
    Private _numeroGruppo As Byte = Nothing
    ''' <summary>
    ''' An empty string means the group does not exist yet (insert mode); any other value means it
    ''' exists (update mode). This original value, not the textbox, picks the mode.
    ''' </summary>
    Private _descrizioneGruppo As String = ""
    Private _isPredefinito As Boolean = Nothing
    ''' <summary>
    ''' Zero means no group is on screen. The Sposta button is then hidden, and any other value is
    ''' the group that the move action will relocate.
    ''' </summary>
    Private _numeroGruppoVisualizzato As Byte = Nothing

#End Region

#Region " Costruttori"

    ''' <summary>
    ''' Width, height and location are set before the rescaler is built, so it starts from the
    ''' 415x170 design size.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, _
                   ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, _
                   ByVal numeroGruppo As Byte, ByVal descrizioneGruppo As String, ByVal isPredefinito As Boolean, _
                   ByVal numeroGruppoVisualizzato As Byte)

        Try

            InitializeComponent()

            Me._chiamante = chiamante
            Me._contenitoreMDI = contenitoreMDI

            Me._offsetMDIX = offsetMDIX
            Me._offsetMDIY = offsetMDIY

            With Me

                .Width = 415
                .Height = 170

                ' Rebuilds the font at 8.25 points and keeps the current family and style.
                .Font = New Font(.Font.FontFamily, 8.25D, .Font.Style)

                .Location = New Point(304, 284)

                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' Zeroing the offsets means the rescaler adds only the standard title and
                    ' border sizes when there is no MDI container.
                    ._offsetMDIX = 0 : ._offsetMDIY = 0
                End If

            End With


            ' ********** MODIFICHE PER RIDIMENSIONAMENTO FORM **********
            _CLSrescaleForm = New RidimensionamentoForm(Me, New Decimal(1024), New Decimal(768), _
                                                        Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + Me._offsetMDIY, _
                                                        Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + Me._offsetMDIX, _
                                                        Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, _
                                                        Libreria_Impostazioni._VG_SCALING_offsetFonts, Libreria_Impostazioni._VG_SCALING_antisbordo, _
                                                        415, 170)
            ' ********** ********** **********


            CaricaImmagini()

            CaricaTesti()

            If Libreria_Impostazioni._VG_errMode = 144 Then
            End If


            ' The group fields are assigned just before VisualizzaInformazioniPulsante, which
            ' reads them to fill the controls and choose the mode.
            With Me
                ._numeroGruppo = numeroGruppo
                ._descrizioneGruppo = descrizioneGruppo
                ._isPredefinito = isPredefinito
                ._numeroGruppoVisualizzato = numeroGruppoVisualizzato
            End With

            VisualizzaInformazioniPulsante()

        Catch ex As Exception

            ' The exception is shown but not rethrown, so the caller still gets a form instance
            ' even if setup stopped partway.
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        Finally

        End Try

    End Sub

    Private Sub CaricaImmagini()

        Try

            With Me

            End With

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        Finally

        End Try

    End Sub

    Private Sub CaricaTesti()

        Try

            With Me
                .Text = "   Impostazioni Mappa Touch"
            End With


        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        Finally

        End Try

    End Sub

#End Region

#Region " Eventi del Form"

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Try

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        End Try

    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Try

            With Me

                ' The rescaler is disposed and cleared before the garbage-collection helper runs.
                ' A False result from that helper becomes an exception, reported by the Catch
                ' below.
                _CLSrescaleForm.Dispose() : _CLSrescaleForm = Nothing
                If Not F_Application.Clean_GC() Then
                    Throw New Exception("Error on cleaning GC.")
                End If

            End With

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        Finally


        End Try

    End Sub

    Private Sub bnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click

        Try

            ' Closes without writing anything, so any edits in the textbox or checkbox are
            ' discarded.
            Me.Close()

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        End Try

    End Sub

#End Region

#Region " Metodi"

    Private Sub VisualizzaInformazioniPulsante()

        Try

            ' The label always shows the group number passed in, even when the description textbox
            ' holds a custom name.
            _lblGruppoNumero.Text = "MAPPA " & _numeroGruppo.ToString

            _txtDescrizione.Text = _descrizioneGruppo
            _chkPredefinito.Checked = _isPredefinito

            ' Example: description "Sala" gives Aggiorna, Elimina shown and Sposta hidden.
            ' Description "" with group 5 and displayed group 3 gives Inserisci, Elimina hidden,
            ' Sposta shown and the textbox prefilled with "MAPPA 5".
            If _descrizioneGruppo <> "" Then

                _bnInserisce.Text = "Aggiorna"
                _bnElimina.Visible = True
                _bnSposta.Visible = False

            Else

                _bnInserisce.Text = "Inserisci"
                _bnElimina.Visible = False

                If _numeroGruppoVisualizzato <> 0 Then
                    _bnSposta.Visible = True  ' se numero gruppo visualizzato è 0 allora il form è richiamato da inserisci gruppo ma tasto sposta gruppo non è visibile 
                Else
                    _bnSposta.Visible = False
                End If

                ' Overwrites the empty description set above with a default name, so the user can
                ' insert without typing one.
                _txtDescrizione.Text = "MAPPA " & _numeroGruppo.ToString

            End If

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        End Try

    End Sub

    Private Sub _bnInserisce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click

        Try

            ' Trim makes a description of only spaces count as empty. Focus goes back to the
            ' textbox and nothing is written.
            If _txtDescrizione.Text.Trim = "" Then
                Msg.Info("La descrizione della mappa deve essere valorizzata", True)
                _txtDescrizione.Focus()
                Exit Sub
            End If

            ' The branch tests the description given at construction, so clearing or editing the
            ' textbox never switches between update and insert.
            If _descrizioneGruppo <> "" Then

                ' Radice and Azienda are uppercased here and become @KCLI and @KAZI in the
                ' procedure call. The text is sent as typed, untrimmed.
                Update_GruppoTouch(AppParameters.Radice.ToUpper(), AppParameters.Azienda.ToUpper(), _
                                      AppParameters.Postazione, _numeroGruppo, _txtDescrizione.Text, _
                                      _chkPredefinito.Checked)
                ' The form closes even if the update reported an error, because Update_GruppoTouch
                ' handles its own exceptions.
                Me.Close()

            Else

                Insert_GruppoTouch(AppParameters.Radice.ToUpper(), AppParameters.Azienda.ToUpper(), _
                                      AppParameters.Postazione, _numeroGruppo, _txtDescrizione.Text, _
                                      _chkPredefinito.Checked)
                Me.Close()

            End If

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        End Try

    End Sub

    Private Sub _bnElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnElimina.Click

        Try

            ' Deletion runs only when the user confirms. Per the prompt, the procedure also
            ' removes the tables inside the map.
            If Msg.Question("Eliminare la mappa e tutti i tavoli contenuti?", True) = True Then

                Delete_GruppoTouch(AppParameters.Radice.ToUpper(), AppParameters.Azienda.ToUpper(), _
                                      AppParameters.Postazione, _numeroGruppo)
                Me.Close()

            End If

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        End Try

    End Sub

    Private Sub _bnSposta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnSposta.Click

        Try

            ' The prompt moves the map now on screen (_numeroGruppoVisualizzato) into this form's
            ' position (_numeroGruppo).
            If Msg.Question("Spostare la mappa attualmente visualizzata in questa posizione?", True) = True Then

                Move_GruppoTouch(AppParameters.Radice.ToUpper(), AppParameters.Azienda.ToUpper(), _
                                      AppParameters.Postazione, _numeroGruppo, _numeroGruppoVisualizzato)
                Me.Close()

            End If

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        End Try

    End Sub

#End Region

#Region " Metodi DB"

    ''' <summary>
    ''' Opens its own connection, sends five input parameters to the update procedure, and always
    ''' releases the connection in Finally.
    ''' </summary>
    Private Sub Update_GruppoTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, _
                                   ByVal codicePostazione As String, _
                                   ByVal numeroGruppo As Byte, ByVal descrizione As String, ByVal isPredefinito As Boolean)

        Dim conn As New SqlClient.SqlConnection

        Try

            conn.ConnectionString = GestioneDB.CNS
            conn.Open()

            Dim cmd As SqlClient.SqlParameter() = Nothing
            ' ReDim with upper bound 4 gives five slots, indexes 0 to 4, one for each parameter
            ' below.
            ReDim cmd(4)

            ' Both codes are declared as NChar of length 3, matching the three-character key
            ' columns the procedure expects.
            cmd(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            cmd(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            cmd(2) = GestioneDB.GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt)
            cmd(3) = GestioneDB.GetPar__IN("@DESCRIZIONE", descrizione, SqlDbType.NVarChar, 100)
            ' The Boolean default flag is declared as TinyInt rather than a bit type.
            cmd(4) = GestioneDB.GetPar__IN("@PREDEFINITO", isPredefinito, SqlDbType.TinyInt)

            ' The open connection is passed with Nothing in the transaction argument.
            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_MAP_TOUCH_G_UPDATE_GRUPPO", cmd)

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        Finally

            ' Runs whether Open, parameter building or the procedure call failed, so the
            ' connection is released on every path.
            GestioneDB.KillConn(conn)

        End Try

    End Sub

    ''' <summary>
    ''' Takes the same parameters in the same order as Update_GruppoTouch; only the stored procedure
    ''' name differs.
    ''' </summary>
    Private Sub Insert_GruppoTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, _
                                   ByVal codicePostazione As String, _
                                   ByVal numeroGruppo As Byte, ByVal descrizione As String, ByVal isPredefinito As Boolean)

        Dim conn As New SqlClient.SqlConnection

        Try

            conn.ConnectionString = GestioneDB.CNS
            conn.Open()

            Dim cmd As SqlClient.SqlParameter() = Nothing
            ReDim cmd(4)

            cmd(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            cmd(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            cmd(2) = GestioneDB.GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt)
            cmd(3) = GestioneDB.GetPar__IN("@DESCRIZIONE", descrizione, SqlDbType.NVarChar, 100)
            cmd(4) = GestioneDB.GetPar__IN("@PREDEFINITO", isPredefinito, SqlDbType.TinyInt)

            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_MAP_TOUCH_G_INSERT_GRUPPO", cmd)

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        Finally

            GestioneDB.KillConn(conn)

        End Try

    End Sub

    ''' <summary>
    ''' Only the key parameters are needed to identify the group to delete.
    ''' </summary>
    Private Sub Delete_GruppoTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, _
                               ByVal codicePostazione As String, _
                               ByVal numeroGruppo As Byte)

        Dim conn As New SqlClient.SqlConnection

        Try

            conn.ConnectionString = GestioneDB.CNS
            conn.Open()

            Dim cmd As SqlClient.SqlParameter() = Nothing
            ' Upper bound 2 gives three slots, one each for @KCLI, @KAZI and @NUMGRUPPO.
            ReDim cmd(2)

            cmd(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            cmd(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            cmd(2) = GestioneDB.GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt)

            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_MAP_TOUCH_G_DELETE_GRUPPO", cmd)

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        Finally

            GestioneDB.KillConn(conn)

        End Try

    End Sub

    Private Sub Move_GruppoTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, _
                                 ByVal codicePostazione As String, _
                                 ByVal numeroGruppo As Byte, ByVal numeroGruppoVisualizzato As Byte)

        Dim conn As New SqlClient.SqlConnection

        Try

            conn.ConnectionString = GestioneDB.CNS
            conn.Open()

            Dim cmd As SqlClient.SqlParameter() = Nothing
            ' Upper bound 3 gives four slots: the two codes plus the destination and source group
            ' numbers.
            ReDim cmd(3)

            cmd(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            cmd(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            cmd(2) = GestioneDB.GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt)
            cmd(3) = GestioneDB.GetPar__IN("@NUMGRUPPOTOMOVE", numeroGruppoVisualizzato, SqlDbType.TinyInt)

            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_MAP_TOUCH_G_MOVE_GRUPPO", cmd)

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)

        Finally

            ' Releases the connection on success or failure, as in the other DB methods.
            GestioneDB.KillConn(conn)

        End Try

    End Sub

#End Region

End Class
