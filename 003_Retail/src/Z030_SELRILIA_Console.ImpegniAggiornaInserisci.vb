' Loads, saves and deletes a booking held in _ImpegniQueen, together with its item rows in
' _ImpegniOggettiQueen, for this console user control. SELRILIA_IMPEGNI_AGGIORNA_DATI prepares the
' header and pushes its dates and state into each live item. It then reprices the items, writes
' copies to the database, rebuilds the summary text and chooses which buttons show. The shared
' insert/book/occupy handler checks the items and writes the real objects in one transaction. It
' then resets to a blank booking over the console's date range and reloads the map. The delete
' handler first cancels any linked account, and the label click handler changes the customer,
' saving again at once for a booking that already has an ID.
Imports System.Data.SqlClient
Imports Retail.Inferenziale
Imports Retail.Generali
Imports Retail.GestioneErrori
Imports Retail.Msg
Imports System.Drawing.Drawing2D
Imports System.Web.Mail


Partial Public Class Z030_SELRILIA_Console
    Inherits System.Windows.Forms.UserControl



    ''' <summary>
    ''' Refreshes the booking on screen and writes a copy of it. A blank header ID marks a booking
    ''' not yet saved, and that check drives the defaults, the label text and the buttons. Callers
    ''' set DAL, AL and optionally CODCLIENTE before calling. Errors are shown through Msg.Err and
    ''' are not passed on to the caller.
    ''' </summary>
    Private Sub SELRILIA_IMPEGNI_AGGIORNA_DATI()

        Try

            With Me
                ' A new booking starts at STATO 4 with no payment, no deposit and no receipt code.
                ' A booking with an ID keeps its stored values.
                If ._ImpegniQueen.ID.Trim = "" Then
                    ._ImpegniQueen("STATO") = 4  ' modifiche effettuate senza cambimaneto di stato
                    ._ImpegniQueen("NOTE") = "Nessuna"
                    ._ImpegniQueen("PAGATO") = 0
                    ._ImpegniQueen("ACCONTO") = 0
                    ._ImpegniQueen("CODSCONTRINO") = ""
                End If
                ' An empty customer code is replaced by the generic customer code for an empty
                ' name before the TMP prefix checks below read it.
                If ._ImpegniQueen("CODCLIENTE") = "" Then ._ImpegniQueen("CODCLIENTE") = IMPEGNI_GET_CODE_CLIENTE_GENERICO("")
                ' Codes starting with TMP carry a typed name after the prefix. For example,
                ' TMPROSSI gives "Pren. cliente ROSSI (*)". Any other code has its name looked up.
                If Mid(._ImpegniQueen("CODCLIENTE"), 1, 3) = "TMP" Then
                    ._ImpegniQueen("DENOMINAZIONE") = "Pren. cliente " & Mid(._ImpegniQueen("CODCLIENTE"), 4) & " (*)"
                Else
                    ._ImpegniQueen("DENOMINAZIONE") = "Pren. cliente " & IMPEGNI_GET_DENOMINAZIONE_CLIENTE(._ImpegniQueen("CODCLIENTE"))
                End If
                If ._ImpegniQueen.ID.Trim = "" Then
                    If Mid(._ImpegniQueen("CODCLIENTE"), 1, 3) = "TMP" Then
                        ' A digit right after TMP means there is no typed name, so only "Nuova
                        ' prenotazione" is shown. A letter there means a typed name, which is
                        ' appended to the heading.
                        If IsNumeric(Mid(._ImpegniQueen("CODCLIENTE"), 4, 1)) Then
                            Me._lbl_SELRILIA_INFO_I.Text = "Nuova prenotazione"
                        Else
                            Me._lbl_SELRILIA_INFO_I.Text = "Nuova prenotazione cliente " & Mid(._ImpegniQueen("CODCLIENTE"), 4)
                        End If
                    Else
                        Me._lbl_SELRILIA_INFO_I.Text = "Nuova prenotazione cliente " & IMPEGNI_GET_DENOMINAZIONE_CLIENTE(._ImpegniQueen("CODCLIENTE"))
                    End If
                Else
                    Me._lbl_SELRILIA_INFO_I.Text = ._ImpegniQueen("DENOMINAZIONE")
                End If
                ' Package and agreement descriptions are each added on a new line under the
                ' heading, but only when their IDs are set.
                If ._ImpegniQueen("IDPACCHETTO") <> "" Then Me._lbl_SELRILIA_INFO_I.Text &= vbCrLf & IMPEGNI_GET_DENOMINAZIONE_PACCHETTO(._ImpegniQueen("IDPACCHETTO"))
                If ._ImpegniQueen("IDCONVENZIONE") <> "" Then Me._lbl_SELRILIA_INFO_I.Text &= vbCrLf & IMPEGNI_GET_DENOMINAZIONE_CONVENZIONE(._ImpegniQueen("IDCONVENZIONE"))

                ' Clears the current sprite selection so that only the objects of this booking are
                ' reselected in the loop below.
                Me._PE.DESELEZIONA_SPRITES()


                ' selezione modificabili

                Dim numSdraio, numSedie, numLettini, i As Integer
                ' Running totals of the GAM1, GAM2 and GAM3 quantities, used later for the summary
                ' lines.
                numSdraio = 0 : numSedie = 0 : numLettini = 0
                If Not IsNothing(Me._ImpegniOggettiQueen) Then
                    For i = 0 To UBound(Me._ImpegniOggettiQueen, 1)

                        ' Logically deleted rows are skipped entirely. They keep their old dates
                        ' and state, and they are not selected, counted or repriced.
                        If Not Me._ImpegniOggettiQueen(i).LOGICALDELETED Then
                            ' aggiorna date
                            Me._ImpegniOggettiQueen(i)("DAL") = Me._ImpegniQueen("DAL")
                            Me._ImpegniOggettiQueen(i)("AL") = Me._ImpegniQueen("AL")
                            Me._ImpegniOggettiQueen(i)("STATO") = Me._ImpegniQueen("STATO")

                            Dim sId As String
                            sId = Me._ImpegniOggettiQueen(i)("ID_OBJ")
                            ' Only IDs whose first three letters are OMB, TEN, CAB or PAR are
                            ' selected on the map. Other kinds of item are only counted or priced.
                            Select Case Mid(Me._ImpegniOggettiQueen(i)("ID_OBJ"), 1, 3)

                                Case "OMB", "TEN", "CAB", "PAR"
                                    Me._PE.SELEZIONA_SPRITE_BY_ID(sId)

                            End Select

                            ' Matches on the whole ID and adds up quantities. For example, two
                            ' GAM1 rows with quantities 1 and 2 give numSdraio = 3.
                            Select Case Me._ImpegniOggettiQueen(i)("ID_OBJ")


                                Case "GAM1"

                                    numSdraio += Me._ImpegniOggettiQueen(i)("QUANTITA")

                                Case "GAM2"

                                    numSedie += Me._ImpegniOggettiQueen(i)("QUANTITA")

                                Case "GAM3"

                                    numLettini += Me._ImpegniOggettiQueen(i)("QUANTITA")


                            End Select

                            ' Every live item except those prefixed ACC or AC2 gets TOTALE
                            ' recomputed from the current map's price over its DAL–AL range, and
                            ' its ALIVA reset to 0. ACC and AC2 rows keep their stored totals.
                            If (Mid(Me._ImpegniOggettiQueen(i)("ID_OBJ"), 1, 3) <> "ACC" And Mid(Me._ImpegniOggettiQueen(i)("ID_OBJ"), 1, 3) <> "AC2") Then
                                Dim prezzoOggetto As Decimal
                                prezzoOggetto = MAPPA_GET_PRICE_OBJ(Me._SELRILIA_ACTUAL_MAP, ._ImpegniOggettiQueen(i)("ID_OBJ"), ._ImpegniOggettiQueen(i)("DAL"), ._ImpegniOggettiQueen(i)("AL"))

                                ._ImpegniOggettiQueen(i)("TOTALE") = prezzoOggetto
                                Me._ImpegniOggettiQueen(i)("ALIVA") = 0

                            End If

                        End If

                    Next
                End If


4:

                ' GESTIONE DB
                SELEZIONE_SINCRONIZZATA_RESET(AppParameters.Postazione)
                ' The database write uses deep copies. The header copy has DENOMINAZIONE and
                ' CODCLIENTE set to "---". Each item copy has its ID replaced by "§" plus its
                ' index (§0, §1, …). Nothing from the copies is assigned back, so the header ID
                ' checked later in this method is the one it had on entry.
                Dim Impegni_Clone As Queen
                Impegni_Clone = CType(Me._ImpegniQueen.DeepCopy(AppParameters.Postazione), Queen)
                Impegni_Clone("DENOMINAZIONE") = "---"
                Impegni_Clone("CODCLIENTE") = "---"
                Dim Oggetti_Clone() As Queen = Nothing
                If Not IsNothing(Me._ImpegniOggettiQueen) Then
                    ' The copy array gets the same upper bound as the source, so index i lines up
                    ' in both arrays.
                    ReDim Oggetti_Clone(UBound(Me._ImpegniOggettiQueen, 1))
                    For i = 0 To UBound(Me._ImpegniOggettiQueen, 1)
                        Oggetti_Clone(i) = CType(Me._ImpegniOggettiQueen(i).DeepCopy(AppParameters.Postazione), Queen)
                        Oggetti_Clone(i).ID = "§" & i.ToString
                    Next
                End If

                '#### TRANSAZIONE
                Dim cn As SqlConnection
                cn = New SqlConnection
                Dim tr As SqlTransaction
                tr = Nothing
                Try

                    cn.ConnectionString = GestioneDB.CNS(0)
                    cn.Open()

                    ' Header and items go through one transaction. A new header is inserted first
                    ' so that its ID can be written into IDIMPEGNO of the items before SyncMatrix
                    ' runs. Any failure rolls back both and is rethrown to the outer handler, and
                    ' the connection is closed in Finally either way.
                    tr = cn.BeginTransaction(IsolationLevel.ReadUncommitted)
                    If Impegni_Clone.ID.Trim = "" Then
                        Impegni_Clone.Insert_DB(cn, tr)
                        Queen.UpdateFieldMatrix(Oggetti_Clone, "IDIMPEGNO", Impegni_Clone.ID, cn, tr)
                    Else
                        Impegni_Clone.Update_DB(cn, tr)
                    End If


                    Queen.SyncMatrix(Oggetti_Clone, cn, tr)

                    tr.Commit()

                Catch ex As Exception
                    If tr IsNot Nothing Then tr.Rollback()
                    Throw ex
                Finally
                    GestioneDB.KillConn(cn)
                End Try


5:                  SELRILIA_SINCRONIZZA_MAPPA()

6:                  ._informazioniImpegno = ._lbl_SELRILIA_INFO_I.Text


                ' Summary lines use the singular for exactly one and the plural above one, and
                ' zero adds nothing. For example, numSdraio = 3 appends "3 Sdraie" and numSdraio =
                ' 1 appends "1 Sdraio".
                Select Case numSdraio
                    Case 1
                        ._informazioniImpegno &= vbCrLf & "1 Sdraio"
                    Case Is > 1
                        ._informazioniImpegno &= vbCrLf & numSdraio.ToString & " Sdraie"
                End Select

                Select Case numSedie
                    Case 1
                        ._informazioniImpegno &= vbCrLf & "1 Sedia"
                    Case Is > 1
                        ._informazioniImpegno &= vbCrLf & numSedie.ToString & " Sedie"
                End Select

                Select Case numLettini
                    Case 1
                        ._informazioniImpegno &= vbCrLf & "1 Lettino"
                    Case Is > 1
                        ._informazioniImpegno &= vbCrLf & numLettini.ToString & " Lettini"
                End Select


                'aggiorna Label
                Me._PE._MIEISPRITES(Me._SELRILIA_IndiciSpritesFissi(30))._Testo_1 = ._informazioniImpegno

                ' pulsanti info pagato
                Me._lbl_SELRILIA_PAGATO_N.Visible = False
                ' All payment controls are hidden first. Only a booking that already has an ID
                ' shows one of them again, below.
                Me._btn_SELRILIA_Acconto_N.Visible = False
                Me._btn_SELRILIA_Preconto_N.Visible = False

                ' For a new booking only Prenota is offered, plus Occupa when today is on or after
                ' the start date. The date comparison uses the console's DAL, not the header's.
                If ._ImpegniQueen.ID.Trim = "" Then
                    ._btn_SELRILIA_InsAgg.Text = "INS."
                    ._btn_SELRILIA_InsAgg.Visible = False
                    ._btn_SELRILIA_Elimina.Visible = False

                    ._btn_SELRILIA_Prenota.Visible = True

                    ' se e' oggi e' visibile
                    If ._SELRILIA_DATA_TODAY >= ._SELRILIA_DATA_DAL Then
                        ._btn_SELRILIA_Occupa.Visible = True
                    Else
                        ._btn_SELRILIA_Occupa.Visible = False
                    End If

                Else
                    ' For a saved booking, Occupa shows only while STATO is still 4 and the start
                    ' date has been reached. A paid booking shows the paid label; otherwise the
                    ' deposit and pre-bill buttons appear.
                    ._btn_SELRILIA_InsAgg.Text = "AGGIORNA"
                    ._btn_SELRILIA_InsAgg.Visible = True
                    ._btn_SELRILIA_Elimina.Visible = True

                    ._btn_SELRILIA_Prenota.Visible = False
                    If (._SELRILIA_DATA_TODAY >= ._SELRILIA_DATA_DAL AndAlso ._ImpegniQueen("STATO") = 4) Then
                        ._btn_SELRILIA_Occupa.Visible = True
                    Else
                        ._btn_SELRILIA_Occupa.Visible = False
                    End If

                    ' info pagato
                    If IMPEGNI_GET_PAGATO(._ImpegniQueen.ID) Then
                        Me._lbl_SELRILIA_PAGATO_N.Visible = True
                    Else
                        Me._btn_SELRILIA_Acconto_N.Visible = True
                        Me._btn_SELRILIA_Preconto_N.Visible = True
                    End If

                End If

            End With

            ' A failed garbage-collection clean-up is turned into an exception so that the handler
            ' below reports it.
            If Not F_Application.Clean_GC() Then Throw New Exception("Error on cleaning GC.")

        Catch Err As Exception
            Msg.Err(GestioneErrori.TraceErr(Err, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub INNESTO_DATI()
        Try
            With Me


            End With
        Catch ex As Exception
            Msg.Err(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)

        End Try

    End Sub
    ''' <summary>
    ''' Tells the user and returns False when no item is left that is not logically deleted. A null
    ''' item array counts as having no items.
    ''' </summary>
    Private Function CONTROLLO_DATI() As Boolean

        CONTROLLO_DATI = True
        Try
            With Me


                ' CONTROLLO PRESENZA OGGETTI
                Dim nOggetti As Boolean
                Dim i As Integer
                nOggetti = False
                If Not IsNothing(Me._ImpegniOggettiQueen) Then
                    For i = 0 To UBound(Me._ImpegniOggettiQueen, 1)
                        If Not Me._ImpegniOggettiQueen(i).LOGICALDELETED Then
                            nOggetti = True
                            Exit For
                        End If
                    Next
                End If
                If Not nOggetti Then
                    Msg.Info("Selezionare almeno un oggetto per l'impegno.", True, 0)
                    Return False
                End If

            End With
        Catch ex As Exception
            Msg.Err(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)

        End Try

    End Function
    ''' <summary>
    ''' Shared by the insert/update, book and occupy buttons. It is also called with sender Nothing
    ''' after a customer change, and in that case it saves but keeps the current booking on screen
    ''' instead of resetting.
    ''' </summary>
    Private Sub JOLLY_INSERISCI_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btn_SELRILIA_InsAgg.Click, _btn_SELRILIA_Prenota.Click, _btn_SELRILIA_Occupa.Click

        Try
            ' controllo
            If HIDE_HAND Then Exit Sub

            With Me


                ' A saved booking whose account is already paid is refused before anything
                ' changes.
                If ._ImpegniQueen.ID.Trim <> "" Then
                    If IMPEGNI_GET_PAGATO(._ImpegniQueen.ID) Then
                        Msg.Info("Il conto è già stato chiuso, impossibile modificare.", True, 0)
                        Exit Sub
                    End If
                End If


                Call .INNESTO_DATI()


                ' Stops without saving when the booking has no live items.
                If Not .CONTROLLO_DATI() Then Exit Sub

                If Not IsNothing(sender) Then
                    Select Case CType(sender, Control).Name

                        ' Occupy moves a STATO 4 booking and all its live items to STATO 20 before
                        ' the save. The first summary print runs before the booking is written,
                        ' using GETIDIMPEGNOCORRENTE.
                        Case "_btn_SELRILIA_Occupa"
                            If ._ImpegniQueen("STATO") = 4 Then
                                ._ImpegniQueen("STATO") = 20

                                If Not IsNothing(._ImpegniOggettiQueen) Then
                                    Dim k As Integer
                                    For k = 0 To UBound(._ImpegniOggettiQueen, 1)
                                        If Not ._ImpegniOggettiQueen(k).LOGICALDELETED Then
                                            ._ImpegniOggettiQueen(k)("STATO") = 20
                                        End If
                                    Next
                                End If

                                StampaRiepilogo(GETIDIMPEGNOCORRENTE())
                            End If

                    End Select
                End If


                '#### TRANSAZIONE
                Dim cn As SqlConnection
                cn = New SqlConnection
                Dim tr As SqlTransaction
                tr = Nothing
                Try

                    cn.ConnectionString = GestioneDB.CNS(0)
                    cn.Open()

                    tr = cn.BeginTransaction(IsolationLevel.ReadUncommitted)
                    ' Unlike the refresh method, this writes the real header and item objects. The
                    ' header's ID after Insert_DB is what gets stamped into IDIMPEGNO on the
                    ' items.
                    If ._ImpegniQueen.ID.Trim = "" Then
                        ._ImpegniQueen.Insert_DB(cn, tr)
                        Queen.UpdateFieldMatrix(Me._ImpegniOggettiQueen, "IDIMPEGNO", ._ImpegniQueen.ID, cn, tr)
                    Else
                        ._ImpegniQueen.Update_DB(cn, tr)
                    End If


                    Queen.SyncMatrix(Me._ImpegniOggettiQueen, cn, tr)

                    tr.Commit()

                Catch ex As Exception
                    If tr IsNot Nothing Then tr.Rollback()
                    Throw ex
                Finally
                    GestioneDB.KillConn(cn)
                End Try

                ' A second summary print runs after the save, using the header's ID, but only when
                ' the state has actually become 20.
                If Not IsNothing(sender) Then
                    Select Case CType(sender, Control).Name
                        Case "_btn_SELRILIA_Occupa"
                            If ._ImpegniQueen("STATO") = 20 Then
                                StampaRiepilogo(._ImpegniQueen.ID)
                            End If

                    End Select
                End If


                ' colleghi conto con cliente
                Dim idContoCollegato As Integer
                ' A linked account ID of -1 or less means there is no link. When the linked
                ' account is the one open in the parent's receipt control, the booking is synced
                ' into it. The parent must be an A010_Principale, or the cast throws.
                idContoCollegato = LINK_GET_IDCONTO(._ImpegniQueen.ID)
                If idContoCollegato > -1 Then
                    If idContoCollegato = CType(Me.Parent, A010_Principale).A012_Scontrino1.idContoAttuale Then
                        INTERFACCIA_IMPEGNO_TO_SCONTRINO_SYNC(._ImpegniQueen.ID, False)
                    End If
                End If


                ' A direct call (sender Nothing) ends here, leaving the saved booking loaded.
                If IsNothing(sender) Then Exit Sub

                ' Starts a blank booking over the console's current date range and refreshes the
                ' screen for it.
                ._ImpegniQueen = Nothing
                ._ImpegniQueen = New Queen(._ImpegniTableName, "")
                ._ImpegniOggettiQueen = Nothing


                ._ImpegniQueen("DAL") = ._SELRILIA_DATA_DAL
                ._ImpegniQueen("AL") = ._SELRILIA_DATA_AL
                Call .SELRILIA_IMPEGNI_AGGIORNA_DATI()

                ._btn_SELRILIA_InsAgg.Focus()

                ' Reloads the map from the database and resyncs it so that the saved objects show
                ' their new state.
                MAPPA_DB_LOAD(._SELRILIA_ACTUAL_MAP)
                .SELRILIA_SINCRONIZZA_MAPPA()


            End With
        Catch ex As Exception
            Msg.Err(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)

        End Try

    End Sub

    ''' <summary>
    ''' Deletes the current booking after confirmation, then resets to a blank booking and switches
    ''' back to bookings mode.
    ''' </summary>
    Private Sub JOLLY_ELIMINA_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btn_SELRILIA_Elimina.Click

        Try

            With Me


                If Not Msg.Question("Eliminare?", True, 0) Then Exit Sub

                ' testa collegamento
                Dim idContoCollegato As Integer
                ' A linked account is loaded into the parent's receipt control, set back to the
                ' generic customer and cancelled. The link is reset whether or not one existed.
                idContoCollegato = LINK_GET_IDCONTO(._ImpegniQueen.ID)
                If idContoCollegato > -1 Then

                    Dim A012 As A012_Scontrino
                    A012 = CType(Me.Parent, A010_Principale).A012_Scontrino1


                    A012.CaricaDatiContoAttivo(idContoCollegato)
                    A012.SetClienteGenerico(False, False)

                    A012.CTRLREMOTO_CancellaConto(True)
                End If
                LINK_RESET(._ImpegniQueen.ID)


                '#### TRANSAZIONE
                Dim cn As SqlConnection
                cn = New SqlConnection
                Dim tr As SqlTransaction
                tr = Nothing
                Try

                    cn.ConnectionString = GestioneDB.CNS(0)
                    cn.Open()

                    tr = cn.BeginTransaction(IsolationLevel.ReadUncommitted)


                    ' Every item, live or not, is flagged as deleted before SyncMatrix runs. The
                    ' header is saved first, inserted if new so that the items get its ID, and
                    ' only then deleted, all inside one transaction.
                    If Not IsNothing(._ImpegniOggettiQueen) Then
                        Dim i As Integer
                        For i = 0 To UBound(._ImpegniOggettiQueen, 1)
                            ._ImpegniOggettiQueen(i).LOGICALDELETED = True
                        Next
                    End If

                    If ._ImpegniQueen.ID.Trim = "" Then
                        ._ImpegniQueen.Insert_DB(cn, tr)
                        Queen.UpdateFieldMatrix(Me._ImpegniOggettiQueen, "IDIMPEGNO", ._ImpegniQueen.ID, cn, tr)
                    Else
                        ._ImpegniQueen.Update_DB(cn, tr)
                    End If

                    Queen.SyncMatrix(Me._ImpegniOggettiQueen, cn, tr)

                    ._ImpegniQueen.Delete_DB(cn, tr)

                    tr.Commit()

                Catch ex As Exception
                    If tr IsNot Nothing Then tr.Rollback()
                    Throw ex
                Finally
                    GestioneDB.KillConn(cn)
                End Try



                ' Same reset as after a save: a blank booking for the console's DAL and AL, a
                ' refreshed screen and a reloaded map.
                ._ImpegniQueen = Nothing
                ._ImpegniQueen = New Queen(._ImpegniTableName, "")
                ._ImpegniOggettiQueen = Nothing
                ._ImpegniQueen("DAL") = ._SELRILIA_DATA_DAL
                ._ImpegniQueen("AL") = ._SELRILIA_DATA_AL
                .SELRILIA_IMPEGNI_AGGIORNA_DATI()

                ._btn_SELRILIA_InsAgg.Focus()

                MAPPA_DB_LOAD(._SELRILIA_ACTUAL_MAP)
                .SELRILIA_SINCRONIZZA_MAPPA()

                ' Switches the console to bookings mode with no event arguments.
                .SELRILIA_ModalitySelector(._btn_SELRILIA_Impegni, Nothing)
            End With

        Catch ex As Exception
            Msg.Err(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)

        End Try

    End Sub

    Private Sub _btnCancella_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

        Catch Err As Exception
            Msg.Err(GestioneErrori.TraceErr(Err, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Changes the customer only for a new booking or one held under a TMP code; other clicks are
    ''' ignored. A short click needs the sell-to-customers permission and opens customer selection.
    ''' A long click takes a typed name from the on-screen keyboard.
    ''' </summary>
    Private Sub _lbl_SELRILIA_INFO_I_ClickPlus(ByVal sender As Object, ByVal e As System.EventArgs, ByVal longClick As Boolean) Handles _lbl_SELRILIA_INFO_I.ClickPlus
        Try
            If Not (Me._ImpegniQueen.ID.Trim() = "" Or Mid(Me._ImpegniQueen("CODCLIENTE"), 1, 3) = "TMP") Then Exit Sub

            If Not longClick Then
                If Operatore._permessi.VENDITA_VENDITAACLIENTI = True Then

                    ' The selection dialog returns its choice in _bufferCodiceCliente, so the
                    ' buffer is cleared first; an empty buffer afterwards means nothing was
                    ' chosen.
                    _bufferCodiceCliente = ""

                    ' RECUPARO COD PER VISUALIZZA
                    Dim sEntered As String
                    sEntered = ""
                    ' For a TMP code with a letter after the prefix, the typed name is passed to
                    ' the dialog as its starting text. For example, TMPROSSI prefills "ROSSI".
                    If Not IsNumeric(Mid(Me._ImpegniQueen("CODCLIENTE"), 4, 1)) Then
                        sEntered = Mid(Me._ImpegniQueen("CODCLIENTE"), 4)
                    End If

                    Dim f As B015_SelezioneCliente
                    f = New B015_SelezioneCliente(Me, Nothing, 0, 0, False, sEntered)
                    f.ShowDialog(Me)

                    ' A chosen code is applied and the screen refreshed. A booking that already
                    ' has an ID is then saved at once through the shared handler.
                    If Me._bufferCodiceCliente.Trim() <> "" Then
                        Me._ImpegniQueen("CODCLIENTE") = Me._bufferCodiceCliente
                        Me.SELRILIA_IMPEGNI_AGGIORNA_DATI()
                        If Me._ImpegniQueen.ID.Trim <> "" Then
                            JOLLY_INSERISCI_Click(Nothing, Nothing)
                        End If
                    End If

                    Exit Sub
                End If
            Else

                ' The keyboard dialog writes into a TextBox that is never shown, and its text is
                ' read back after the dialog closes.
                Dim c As TextBox = New TextBox()
                Dim f As V014_CommonKeyboard
                f = New V014_CommonKeyboard(Nothing, Nothing, 0, 0, "", "", c, 20)
                With f
                    f.ShowDialog()
                    f.Dispose()
                End With
                f = Nothing
                Dim nomeDigitato As String
                nomeDigitato = c.Text.Trim
                If nomeDigitato = "" Then Exit Sub
                ' An empty name, or one equal to the current TMP name ignoring case, changes
                ' nothing. For example, "rossi" against TMPROSSI exits.
                If "TMP" & nomeDigitato.ToUpper = Me._ImpegniQueen("CODCLIENTE").ToString.ToUpper Then Exit Sub

                Dim codiceCliente As String
                ' The uppercased name is turned into a generic customer code. An empty result
                ' leaves the customer unchanged; otherwise the booking is refreshed and, if it
                ' already has an ID, saved.
                codiceCliente = IMPEGNI_GET_CODE_CLIENTE_GENERICO(nomeDigitato.ToUpper)
                If codiceCliente <> "" Then
                    Me._ImpegniQueen("CODCLIENTE") = codiceCliente
                    Me.SELRILIA_IMPEGNI_AGGIORNA_DATI()
                    If Me._ImpegniQueen.ID.Trim <> "" Then
                        JOLLY_INSERISCI_Click(Nothing, Nothing)
                    End If
                End If


            End If


        Catch ex As Exception
            Msg.Err(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try

    End Sub

End Class
