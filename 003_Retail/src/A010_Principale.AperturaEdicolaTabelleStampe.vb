' Opens the main form's child windows for the Edicola area, secondary registries, vending
' machines, prints and settings, plus one routine that restores an I20 import. The OPEN_ routines
' share one pattern: checks on Guardian licence flags, the version, the fiscal printer state and
' Operatore permissions in varying combinations; then a wait cursor, SuspendLayout, a False
' written to the form's two-argument default property for a StatiPanDin/PulsantiPanDin pair,
' creation of the child form into a field, and ResumeLayout. REQUIRE_EDI_UPDATE reads the DL list
' with get_Dl and then calls Reset_Is_Import per chosen DL with today's day, month and year. Each
' routine passes errors through GestioneErrori.TraceErr to Msg.Err, except Reset_Is_Import, which
' rethrows to its caller.
Partial Public Class A010_Principale
    Inherits System.Windows.Forms.Form

    '----------------------------STAMPE
    '----------------------------VENDING MACHINES

#Region " Card Store Processing"
    ''' <summary>
    ''' Only the Edicola module flag is checked here; there is no version or operator permission
    ''' check. The refusal text joins three localized strings with line breaks, and the same text is
    ''' used by the other licence checks in this file.
    ''' </summary>
    Public Sub OPEN_AnagraficaEdicola()
        Try
            'controllo se il modulo Edicola è attivo
            If Not Guardian._Mod_EDICOLA Then
                Msg.Info(Localizzazione._DG("88880602") & vbNewLine & Localizzazione._DG("88880603") & vbNewLine & Localizzazione._DG("88880604"), True, 0)
                Exit Sub
            End If

            ' The wait cursor is set before the child form's constructor runs, so it is showing
            ' during whatever loading that constructor does.
            Cursor.Current = Cursors.WaitCursor

            ' Layout of the main form is suspended until ResumeLayout below, so the changes made
            ' while the child is created and shown are laid out in one pass.
            Me.SuspendLayout()

            ' This writes False through the form's default property for the EDICOLA state and its
            ' first button, before the child form exists.
            Me(StatiPanDin.EDICOLA, PulsantiPanDin.Pulsante_01) = False

            ' The new instance goes into a form-level field, replacing any reference the field
            ' already held.
            _formAnagraficaEdicola = New A050_AnagraficaEdicola(Me, Me, 0, 0)

            _formAnagraficaEdicola.Visible = True

            Me.ResumeLayout()

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' This opener needs both a non-Standard version and the Edicola module. Both failures show the
    ''' same localized text, so the user sees no difference between the two cases.
    ''' </summary>
    Public Sub OPEN_EdicolaBundle()
        Try
            'controllo Versione
            If Guardian._Versione = Guardian.Versioni.Standard Then
                Msg.Info(Localizzazione._DG("88880602") & vbNewLine & Localizzazione._DG("88880603") & vbNewLine & Localizzazione._DG("88880604"), True, 0)
                Exit Sub
            End If

            'controllo se il modulo Edicola è attivo
            If Not Guardian._Mod_EDICOLA Then
                Msg.Info(Localizzazione._DG("88880602") & vbNewLine & Localizzazione._DG("88880603") & vbNewLine & Localizzazione._DG("88880604"), True, 0)
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor

            Me.SuspendLayout()

            Me(StatiPanDin.EDICOLA, PulsantiPanDin.Pulsante_02) = False

            _formEdicolaBundle = New A051_EdicolaBundle(Me, Me, 0, 0)

            _formEdicolaBundle.Visible = True

            Me.ResumeLayout()

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' This follows the same gate and sequence as OPEN_AnagraficaEdicola, using the EDICOLA state's
    ''' third button.
    ''' </summary>
    Public Sub OPEN_EdicolaDistribuzione()
        Try
            'controllo se il modulo Edicola è attivo
            If Not Guardian._Mod_EDICOLA Then
                Msg.Info(Localizzazione._DG("88880602") & vbNewLine & Localizzazione._DG("88880603") & vbNewLine & Localizzazione._DG("88880604"), True, 0)
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor

            Me.SuspendLayout()

            Me(StatiPanDin.EDICOLA, PulsantiPanDin.Pulsante_03) = False

            _formEdicolaDistribuzione = New A052_EdicolaDistribuzione(Me, Me, 0, 0)

            _formEdicolaDistribuzione.Visible = True

            Me.ResumeLayout()

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Public Sub OPEN_EdicolaImportazioneRalretor()
        Try
            'controllo se il modulo Edicola è attivo
            If Not Guardian._Mod_EDICOLA Then
                Msg.Info(Localizzazione._DG("88880602") & vbNewLine & Localizzazione._DG("88880603") & vbNewLine & Localizzazione._DG("88880604"), True, 0)
                Exit Sub
            End If

            ' Unlike the three Edicola openers above, this one first sets the dynamic panel to
            ' DISATTIVO, before the cursor and layout steps.
            Me.ImpostaPannelloDinamico(A010_Principale.StatiPanDin.DISATTIVO)

            Cursor.Current = Cursors.WaitCursor

            Me.SuspendLayout()

            Me(StatiPanDin.EDICOLA, PulsantiPanDin.Pulsante_04) = False

            _formEdicolaImportazioneRalretor = New A053_EdicolaImportazioniRalretor(Me, Me, 0, 0)

            _formEdicolaImportazioneRalretor.Visible = True

            Me.ResumeLayout()

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The flow is: config flag, user confirmation, DL list from get_Dl, then one reset per DL. A
    ''' single DL is reset without a further question. With several DLs, the user is asked about
    ''' each one by name.
    ''' </summary>
    Public Sub REQUIRE_EDI_UPDATE()
        'Ripristina importazione 
        Try
            ' The refusal and question texts in this routine are fixed Italian strings, not
            ' Localizzazione keys.
            If _VG_I20_ripristina_bolla = False Then
                Msg.Info("La funzione di ripristino Bolla è Disabilitata.", True, 0)
                Exit Sub
            End If
            If Not Msg.Question("Ripristinare importazione dati I20?", True, 0) Then Exit Sub
            Dim ELENCO_DL As DataTable
            ' get_Dl shows its own error and still returns its table, so a failed read gives zero
            ' rows and ends in the "Settaggi DL non Presenti" branch.
            ELENCO_DL = Me.get_Dl()
            If ELENCO_DL.Rows.Count = 1 Then
                ' The filter keeps only rows with a non-empty DL. If the single row has an empty
                ' DL, the array is empty, dr(0) raises, and the Catch below reports it.
                Dim dr As DataRow() = ELENCO_DL.Select("DL <> ''")
                ' The code passes dr(0)(0), which is the row's first column, not the DL column by
                ' name. Now.Day (1 to 31) and Now.Month (1 to 12) fit the Byte parameters and
                ' TinyInt SQL parameters. Now is read once for each argument.
                Me.Reset_Is_Import(AppParameters.Radice, AppParameters.Azienda, Now.Day, Now.Month, Now.Year, dr(0)(0).ToString)
            ElseIf ELENCO_DL.Rows.Count > 1 Then
                ' Rows are visited in table order. Answering No skips only that DL, and the loop
                ' goes on to the next one.
                For Each dr As DataRow In ELENCO_DL.Rows
                    ' NOMEDL is shown to the user, while the DL column is the value sent to the
                    ' stored procedure.
                    If Msg.Question("Ripristinare la Bolla del Dl: " & dr("NOMEDL") & " ?", True, 0) Then
                        Me.Reset_Is_Import(AppParameters.Radice, AppParameters.Azienda, Now.Day, Now.Month, Now.Year, dr("DL"))
                    End If
                Next
            Else
                ' This branch is reached on zero rows, whether the list is empty or get_Dl failed.
                Msg.Info("Settaggi DL non Presenti", True, 0)
                Exit Sub
            End If
            ' This message is shown for any non-empty DL list, whatever the answers above. An
            ' error from Reset_Is_Import skips it and is shown by the Catch below.
            Msg.Info("Importazione ripristinata", True, 0)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The routine opens its own connection on GestioneDB.CNS(0) and fills the table from
    ''' SP_IGERIV_GET_DL. It passes Nothing for the transaction and the parameters. It reports
    ''' errors itself instead of rethrowing, so a caller sees a table that may be empty.
    ''' </summary>
    Private Function get_Dl() As DataTable
        ' The table is created before the Try so that it can be returned even when opening or
        ' filling fails.
        Dim al_DT As New DataTable("ELENCO_DL")
        Dim _cn As New SqlClient.SqlConnection
        Try
            _cn.ConnectionString = GestioneDB.CNS(0)
            _cn.Open()
            GestioneDB.FillDataTableBySPInTransazione(_cn, Nothing, "SP_IGERIV_GET_DL", Nothing, al_DT)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' KillConn runs in Finally, so the connection is released on both success and failure.
            GestioneDB.KillConn(_cn)
        End Try
        Return al_DT
    End Function

    ''' <summary>
    ''' Resets the import state of one DL for one day. Errors are passed on to the caller, which
    ''' shows them.
    ''' </summary>
    Private Sub Reset_Is_Import(ByVal codiceCliente As String,
                                ByVal codiceAzienda As String,
                                ByVal giorno As Byte,
                                ByVal mese As Byte,
                                ByVal anno As Integer, ByVal dl As String)

        Dim _cn As New SqlClient.SqlConnection
        Try
            _cn.ConnectionString = GestioneDB.CNS(0)
            _cn.Open()
            ' pars(6) declares seven slots, 0 through 6, one for each parameter set below.
            Dim pars(6) As SqlClient.SqlParameter
            ' Client and company codes are sent as NChar(3), so their length must fit that size.
            pars(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            pars(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            pars(2) = GestioneDB.GetPar__IN("@GIORNO", giorno, SqlDbType.TinyInt, 0)
            pars(3) = GestioneDB.GetPar__IN("@MESE", mese, SqlDbType.TinyInt, 0)
            pars(4) = GestioneDB.GetPar__IN("@ANNO", anno, SqlDbType.SmallInt, 0)
            ' @RESET is always True here, so this routine can only reset the import state and
            ' never set it.
            pars(5) = GestioneDB.GetPar__IN("@RESET", True, SqlDbType.Bit, 0)
            ' The DL value is sent as VarChar(50).
            pars(6) = GestioneDB.GetPar__IN("@DL", dl, SqlDbType.VarChar, 50)
            GestioneDB.EseguiSPInTransazione(_cn, Nothing, "SP_IGERIV_SET_IS_IMPORT", pars, 0)

        Catch ex As Exception
            ' Throw without an operand keeps the original stack trace. The Finally block still
            ' releases the connection before the exception reaches REQUIRE_EDI_UPDATE.
            Throw
        Finally
            GestioneDB.KillConn(_cn)
        End Try
    End Sub

    ''' <summary>
    ''' Besides the Edicola module, this opener needs the SmartEDI type setting to be 1 or 2.
    ''' </summary>
    Public Sub OPEN_SmartEDI()
        Try
            'controllo se il modulo Edicola è attivo
            If Not Guardian._Mod_EDICOLA Then
                Msg.Info(Localizzazione._DG("88880602") & vbNewLine & Localizzazione._DG("88880603") & vbNewLine & Localizzazione._DG("88880604"), True, 0)
                Exit Sub
            End If

            ' Any value outside 1 to 2, such as 0 or 3, shows the fixed message and exits. A value
            ' of 2 passes.
            If _VG_SMARTEDI_ENABLED_TYPE < 1 OrElse _VG_SMARTEDI_ENABLED_TYPE > 2 Then
                Msg.Info("Impostazione non Abilitata, contattare assistenza", True, 0)
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor

            Me.SuspendLayout()

            ' This uses the EDICOLA state's sixth button. None of the other Edicola openers above
            ' uses the fifth.
            Me(StatiPanDin.EDICOLA, PulsantiPanDin.Pulsante_06) = False

            _formEdicolaSmartEdi = New A058_EdicolaSmartEDI(Me, Me, 0, 0)

            _formEdicolaSmartEdi.Visible = True

            Me.ResumeLayout()

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' This opener checks only the version; there is no operator permission check.
    ''' </summary>
    Public Sub OPEN_Banche()
        Try
            'controllo Versione
            If Guardian._Versione = Guardian.Versioni.Standard Then
                Msg.Info(Localizzazione._DG("88880602") & vbNewLine & Localizzazione._DG("88880603") & vbNewLine & Localizzazione._DG("88880604"), True, 0)
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor

            Me.SuspendLayout()

            Me(StatiPanDin.ANAGRAFICHESECONDARIE, PulsantiPanDin.Pulsante_01) = False

            _formBanche = New A060_Banche(Me, Me, 0, 0)

            _formBanche.Visible = True

            Me.ResumeLayout()

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Public Sub OPEN_Pagamenti()
        Try
            ' A missing permission exits with no message. OPEN_Valute and OPEN_Turni refuse in the
            ' same silent way.
            If Not Operatore._permessi.TASTO_TIPIDIPAGAMENTO Then Exit Sub

            Cursor.Current = Cursors.WaitCursor

            Me.SuspendLayout()

            Me(StatiPanDin.ANAGRAFICHESECONDARIE, PulsantiPanDin.Pulsante_02) = False

            _formPagamenti = New A061_Pagamenti(Me, Me, 0, 0)

            _formPagamenti.Visible = True

            Me.ResumeLayout()

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Public Sub OPEN_Valute()
        Try
            If Not Operatore._permessi.TASTO_VALUTE Then Exit Sub

            Cursor.Current = Cursors.WaitCursor

            Me.SuspendLayout()

            Me(StatiPanDin.ANAGRAFICHESECONDARIE, PulsantiPanDin.Pulsante_03) = False

            _formValute = New A062_Valute(Me, Me, 0, 0)

            _formValute.Visible = True

            Me.ResumeLayout()

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The version check comes first, with a message, and then the silent permission check.
    ''' </summary>
    Public Sub OPEN_Turni()
        Try
            'controllo Versione
            If Guardian._Versione = Guardian.Versioni.Standard Then
                Msg.Info(Localizzazione._DG("88880602") & vbNewLine & Localizzazione._DG("88880603") & vbNewLine & Localizzazione._DG("88880604"), True, 0)
                Exit Sub
            End If

            If Not Operatore._permessi.TASTO_TURNI Then Exit Sub

            Cursor.Current = Cursors.WaitCursor

            Me.SuspendLayout()

            Me(StatiPanDin.ANAGRAFICHESECONDARIE, PulsantiPanDin.Pulsante_04) = False

            _formTurni = New A063_Turni(Me, Me, 0, 0)

            _formTurni.Visible = True

            Me.ResumeLayout()

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' There is no licence, version or permission check before this form opens. The same holds for
    ''' OPEN_CAUSALI, OPEN_ImpostazioniTouch and OPEN_ImpronteBiometriche.
    ''' </summary>
    Public Sub OPEN_Comuni()
        Try
            Cursor.Current = Cursors.WaitCursor

            Me.SuspendLayout()

            Me(StatiPanDin.ANAGRAFICHESECONDARIE, PulsantiPanDin.Pulsante_05) = False

            _formComuni = New A064_Comuni(Me, Me, 0, 0)

            _formComuni.Visible = True

            Me.ResumeLayout()

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Public Sub OPEN_CAUSALI()
        Try
            Cursor.Current = Cursors.WaitCursor

            Me.SuspendLayout()

            ' This writes the same ANAGRAFICHESECONDARIE Pulsante_06 entry that
            ' OPEN_ANA_VENDING_MACHINES writes.
            Me(StatiPanDin.ANAGRAFICHESECONDARIE, PulsantiPanDin.Pulsante_06) = False

            _formAnaCausali = New A211_AnaCausali(Me, Me, 0, 0)

            _formAnaCausali.Visible = True

            Me.ResumeLayout()

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The checks run in order: the service-expiry flag with its own fixed message, then the
    ''' vending module with the localized message, then the TASTO_ARTICOLI permission with no
    ''' message.
    ''' </summary>
    Public Sub OPEN_ANA_VENDING_MACHINES()
        Try
            'controllo Assistenza Servizi Handycap
            If Guardian._HandycapProgramma Then
                Msg.Info("Servizi scaduti per la gestione delle Vending Machines, Contattare ExampleSoft.", True, 0)
                Exit Sub
            End If
            If Not Guardian._Mod_InterfVending Then
                Msg.Info(Localizzazione._DG("88880602") & vbNewLine & Localizzazione._DG("88880603") & vbNewLine & Localizzazione._DG("88880604"), True, 0)
                Exit Sub
            End If

            If Not Operatore._permessi.TASTO_ARTICOLI Then Exit Sub

            ' The dynamic panel is set to DISATTIVO before the wait cursor and the layout
            ' suspension.
            Me.ImpostaPannelloDinamico(A010_Principale.StatiPanDin.DISATTIVO)

            Cursor.Current = Cursors.WaitCursor

            Me.SuspendLayout()

            Me(StatiPanDin.ANAGRAFICHESECONDARIE, PulsantiPanDin.Pulsante_06) = False

            _formAnaVendingMachines = New C001_VendingMachine_Anagrafica(Me, Me, 0, 0)

            _formAnaVendingMachines.Visible = True

            Me.ResumeLayout()

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Public Sub OPEN_GIACENZE_VENDING_MACHINES()
        Try
            'controllo Assistenza Servizi Handycap
            If Guardian._HandycapProgramma Then
                Msg.Info("Servizi scaduti per la gestione delle Vending Machines, Contattare ExampleSoft.", True, 0)
                Exit Sub
            End If
            If Not Guardian._Mod_InterfVending Then
                Msg.Info(Localizzazione._DG("88880602") & vbNewLine & Localizzazione._DG("88880603") & vbNewLine & Localizzazione._DG("88880604"), True, 0)
                Exit Sub
            End If
            ' An empty vending machine list exits with no message, before the permission check is
            ' reached.
            If _VG_VENDING_MACHINES_LISTA._isEmpty Then Exit Sub


            If Not Operatore._permessi.TASTO_STATISTICHE Then Exit Sub

            Me.ImpostaPannelloDinamico(A010_Principale.StatiPanDin.DISATTIVO)

            Cursor.Current = Cursors.WaitCursor

            Me.SuspendLayout()

            ' Although this is a vending routine, it writes the STAMPE state's fourth button
            ' entry.
            Me(StatiPanDin.STAMPE, PulsantiPanDin.Pulsante_04) = False

            _formGiacenzeVendingMachines = New C002_VendingMachine_Graphs(Me, Me, 0, 0)

            _formGiacenzeVendingMachines.Visible = True

            Me.ResumeLayout()

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


#End Region


#Region " Impostazioni Varie -> Stampe"

    ''' <summary>
    ''' Both the version check and the fiscal printer check apply here, followed by the TASTO_STAMPE
    ''' permission.
    ''' </summary>
    Public Sub OPEN_StampeAnagrafiche()
        Try

            'controllo Versione
            If Guardian._Versione = Guardian.Versioni.Standard Then
                Msg.Info(Localizzazione._DG("88880602") & vbNewLine & Localizzazione._DG("88880603") & vbNewLine & Localizzazione._DG("88880604"), True, 0)
                Exit Sub
            End If

            ' The fiscal printer flag blocks only when the handler config is active and the
            ' printer is not enabled. With the config inactive, this check passes. The exit shows
            ' no message.
            If LIBInterfFiscalPrinter._AttivaFiscalPrinterHandlerConfig Then
                If Not LIBInterfFiscalPrinter._abilitato Then
                    Exit Sub
                End If
            End If

            If Not Operatore._permessi.TASTO_STAMPE Then Exit Sub

            Me.ImpostaPannelloDinamico(A010_Principale.StatiPanDin.DISATTIVO)

            Cursor.Current = Cursors.WaitCursor

            Me.SuspendLayout()

            Me(StatiPanDin.STAMPE, PulsantiPanDin.Pulsante_01) = False

            _formStampeAnagrafiche = New A090_StampeAnagrafiche(Me, Me, 0, 0)

            _formStampeAnagrafiche.Visible = True

            Me.ResumeLayout()

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' This opener uses the same fiscal printer check and TASTO_STATISTICHE permission as
    ''' OPEN_StampeStatistiche2, with no version check.
    ''' </summary>
    Public Sub OPEN_StampeStatistiche()
        Try
            If LIBInterfFiscalPrinter._AttivaFiscalPrinterHandlerConfig Then
                If Not LIBInterfFiscalPrinter._abilitato Then
                    Exit Sub
                End If
            End If

            If Not Operatore._permessi.TASTO_STATISTICHE Then Exit Sub

            Me.ImpostaPannelloDinamico(A010_Principale.StatiPanDin.DISATTIVO)

            Cursor.Current = Cursors.WaitCursor

            Me.SuspendLayout()

            Me(StatiPanDin.STAMPE, PulsantiPanDin.Pulsante_02) = False

            _formStampeStatistiche = New A091_StampeStatistiche(Me, Me, 0, 0)

            _formStampeStatistiche.Visible = True

            Me.ResumeLayout()

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Public Sub OPEN_StampeStatistiche2()
        Try
            If LIBInterfFiscalPrinter._AttivaFiscalPrinterHandlerConfig Then
                If Not LIBInterfFiscalPrinter._abilitato Then
                    Exit Sub
                End If
            End If

            ' Unlike OPEN_StampeStatistiche, this opener does not set the dynamic panel to
            ' DISATTIVO before opening.
            If Not Operatore._permessi.TASTO_STATISTICHE Then Exit Sub

            Cursor.Current = Cursors.WaitCursor

            Me.SuspendLayout()

            Me(StatiPanDin.STAMPE, PulsantiPanDin.Pulsante_03) = False

            _formStampeStatistiche2 = New A092_StampeStatistiche(Me, Me, 0, 0)

            _formStampeStatistiche2.Visible = True

            Me.ResumeLayout()

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' This opener is gated only by TASTO_REGISTRATORI.
    ''' </summary>
    Public Sub OPEN_DispositiviStampa()
        Try

            If Not Operatore._permessi.TASTO_REGISTRATORI Then Exit Sub

            Cursor.Current = Cursors.WaitCursor

            Me.SuspendLayout()

            Me(StatiPanDin.SETTAGGI, PulsantiPanDin.Pulsante_01) = False

            ' The child form also receives AppParameters.Postazione, as its fifth constructor
            ' argument.
            _formDispositiviStampa = New A080_DispositiviStampa(Me, Me, 0, 0, AppParameters.Postazione)

            _formDispositiviStampa.Visible = True

            Me.ResumeLayout()

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Public Sub OPEN_ImpostazioniTouch()
        Try

            Cursor.Current = Cursors.WaitCursor

            Me.SuspendLayout()

            Me(StatiPanDin.SETTAGGI, PulsantiPanDin.Pulsante_03) = False

            _formImpostazioniTouch = New A082_ImpostazioniTouch(Me, Me, 0, 0)

            _formImpostazioniTouch.Visible = True

            Me.ResumeLayout()

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' This uses the SETTAGGI state's fourth button. OPEN_ImpostazioniTouch uses the third, and no
    ''' opener in this file uses the second.
    ''' </summary>
    Public Sub OPEN_ImpronteBiometriche()
        Try

            Cursor.Current = Cursors.WaitCursor

            Me.SuspendLayout()

            Me(StatiPanDin.SETTAGGI, PulsantiPanDin.Pulsante_04) = False

            _formImpronteBiometriche = New A083_ImpronteBiometriche(Me, Me, 0, 0)

            _formImpronteBiometriche.Visible = True

            Me.ResumeLayout()

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

End Class
