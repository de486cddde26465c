' Opens and closes the main form's child management windows and keeps their panel buttons in step
' with them. Each OPEN_ routine checks the licensed edition and the operator's permission as
' needed, sets the window's dynamic-panel button state to False, creates the window into its field
' and shows it. CLOSE_MDI_Form handles the FormClosed event of every field in its Handles list. It
' finds the closed window by its Name, sets the same button state back to True and sets the field
' to Nothing. The shared state is the _form fields and STATI_PULSANTI_PANDIN, and each button
' stays False from opening until its window closes. Exceptions in either path are reported through
' Msg.Err with GestioneErrori.TraceErr and are not rethrown.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Color
Imports System.io.Ports
Imports System.Drawing.Printing
Imports Microsoft.PointOfService
Imports Excel = ExcelEngine.Application
Imports System.Web.Script.Serialization
Imports Newtonsoft
Imports Newtonsoft.Json.Linq
Imports System.Web
Imports System.Web.Services
Imports System.Web.UI.WebControls
Imports System.Web.Services.Protocols
Imports Neurotec.Media
Imports Microsoft.Win32

Partial Public Class A010_Principale
  Inherits System.Windows.Forms.Form


#Region "Dichiarazioni - Apertura Form - Chiusura Form"

  ''' <summary>
  ''' A Handles clause on fields requires them to be declared WithEvents, so setting a field to
  ''' Nothing below also drops this handler from that instance. The method picks the window by the
  ''' closed form's Name string, not by which field raised the event. Each Case string must
  ''' therefore match the Name the form actually carries, and a Name not listed leaves its button
  ''' False and its field set.
  ''' </summary>
  Public Sub CLOSE_MDI_Form(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles _
    _formSituazioneArticoli.FormClosed, _formSettoriGruppiCategorie.FormClosed, _formListini.FormClosed, _
    _formOperatori.FormClosed, _formTipologieOperatori.FormClosed, _formFornitori.FormClosed, _
    _formClienti.FormClosed, _formTipologieClienti.FormClosed, _formEmittentiBuoniPasto.FormClosed, _
    _formVettori.FormClosed, _formAnagraficaEdicola.FormClosed, _formEdicolaBundle.FormClosed, _formEdicolaDistribuzione.FormClosed, _
    _formEdicolaImportazioneRalretor.FormClosed, _formEdicolaSmartEdi.FormClosed, _formBanche.FormClosed, _
    _formPagamenti.FormClosed, _formValute.FormClosed, _formTurni.FormClosed, _formComuni.FormClosed, _formAnaCausali.FormClosed, _
    _formCassettiOpBackOffice.FormClosed, _formStampeAnagrafiche.FormClosed, _formStampeStatistiche.FormClosed, _
    _formStampeStatistiche2.FormClosed, _formDispositiviStampa.FormClosed, _
    _formImpostazioniTouch.FormClosed, _formImpronteBiometriche.FormClosed, _formStampaCards.FormClosed, _
    _formAggiornamentoTabacchi.FormClosed, _formArticoliAnagrafica.FormClosed, _formMultifornitori.FormClosed, _
    _formArticoliComposti.FormClosed, _formGestioneBarcodes.FormClosed, _formMarche.FormClosed, _formDocumentistica.FormClosed, _
    _formFatturaDifferita.FormClosed, _formFatturazioneBuoniPasto.FormClosed, _
    _formImpostazioni.FormClosed, _formAnagraficaVarianti.FormClosed, _formOrdiniFast.FormClosed, _formMultiazOrdiniRicevuti.FormClosed, _
    _formNewOrdini.FormClosed, _formEsercente.FormClosed, _formLabelSystem.FormClosed, _formPromozioni.FormClosed, _formresoFornitore.FormClosed, _formMultiazNotaDiCredito.FormClosed, _formAnaVendingMachines.FormClosed, _
    _formGiacenzeVendingMachines.FormClosed, _formAdEPannello.FormClosed, _formAdECorrispettivi.FormClosed

    Try
      ' A Name with no matching Case falls out of the Select without changes. If the sender is not
      ' a Control, DirectCast throws and the Catch below reports it.
      Select Case DirectCast(sender, System.Windows.Forms.Control).Name
        Case "A020_SituazioneArticoli"
          ' Example: OPEN_SituazioneArticoli sets Anagrafiche/Pulsante_01 to False, and closing
          ' A020_SituazioneArticoli sets that same pair back to True here. Each Case must use the
          ' group and button its OPEN_ routine set to False.
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Anagrafiche, PulsantiPanDin.Pulsante_01) = True
          _formSituazioneArticoli = Nothing
        Case "A021_SettoriGruppiCategorie"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Anagrafiche, PulsantiPanDin.Pulsante_04) = True
          _formSettoriGruppiCategorie = Nothing
        Case "A022_Listini"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Anagrafiche, PulsantiPanDin.Pulsante_05) = True
          _formListini = Nothing
        Case "A023_Operatori"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Anagrafiche, PulsantiPanDin.Pulsante_06) = True
          _formOperatori = Nothing
        Case "A024_TipologieOperatori"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Anagrafiche, PulsantiPanDin.Pulsante_08) = True
          _formTipologieOperatori = Nothing

        ' The Articoli group starts here, and its button numbers are separate from those of the
        ' Anagrafiche group above.
        Case "A030_ArticoliAnagrafica"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Articoli, PulsantiPanDin.Pulsante_01) = True
          _formArticoliAnagrafica = Nothing
        Case "A031_Multifornitori"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Articoli, PulsantiPanDin.Pulsante_02) = True
          _formMultifornitori = Nothing
        Case "A032_ArticoliComposti"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Articoli, PulsantiPanDin.Pulsante_03) = True
          _formArticoliComposti = Nothing
        ' The Name tested here, A202_New_Gestione_Barcodes, differs from the field it clears,
        ' _formGestioneBarcodes. Renaming either one needs this Case updated.
        Case "A202_New_Gestione_Barcodes"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Articoli, PulsantiPanDin.Pulsante_04) = True
          _formGestioneBarcodes = Nothing
        Case "A034_Marche"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Articoli, PulsantiPanDin.Pulsante_05) = True
          _formMarche = Nothing

        Case "A040_Fornitori"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Persone, PulsantiPanDin.Pulsante_01) = True
          _formFornitori = Nothing
        Case "A041_Clienti"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Persone, PulsantiPanDin.Pulsante_02) = True
          _formClienti = Nothing
        Case "A042_TipologieClienti"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Persone, PulsantiPanDin.Pulsante_03) = True
          _formTipologieClienti = Nothing
        Case "A043_EmittentiBuoniPasto"
          ' Emittenti uses Pulsante_05 and Vettori uses Pulsante_04, the same pairs
          ' OPEN_EmittentiBuoniPasto and OPEN_Vettori set to False. The listing order here does
          ' not follow the button numbers.
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Persone, PulsantiPanDin.Pulsante_05) = True
          _formEmittentiBuoniPasto = Nothing
        Case "A044_Vettori"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Persone, PulsantiPanDin.Pulsante_04) = True
          _formVettori = Nothing

        Case "A045_AnagraficheVarianti"
          ' Variants belong to the Anagrafiche group with Pulsante_09, even though the Case sits
          ' after the Persone entries.
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Anagrafiche, PulsantiPanDin.Pulsante_09) = True
          _formAnagraficaVarianti = Nothing

        Case "A050_AnagraficaEdicola"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Edicola, PulsantiPanDin.Pulsante_01) = True
          _formAnagraficaEdicola = Nothing

        Case "A051_EdicolaBundle"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Edicola, PulsantiPanDin.Pulsante_02) = True
          _formEdicolaBundle = Nothing

        Case "A052_EdicolaDistribuzione"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Edicola, PulsantiPanDin.Pulsante_03) = True
          _formEdicolaDistribuzione = Nothing

        Case "A053_EdicolaImportazioniRalretor"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Edicola, PulsantiPanDin.Pulsante_04) = True
          _formEdicolaImportazioneRalretor = Nothing
        Case "A058_EdicolaSmartEDI"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Edicola, PulsantiPanDin.Pulsante_06) = True
          _formEdicolaSmartEdi = Nothing

        Case "A060_Banche"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.AnagraficheSecondarie, PulsantiPanDin.Pulsante_01) = True
          _formBanche = Nothing
        Case "A061_Pagamenti"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.AnagraficheSecondarie, PulsantiPanDin.Pulsante_02) = True
          _formPagamenti = Nothing
        Case "A062_Valute"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.AnagraficheSecondarie, PulsantiPanDin.Pulsante_03) = True
          _formValute = Nothing
        Case "A063_Turni"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.AnagraficheSecondarie, PulsantiPanDin.Pulsante_04) = True
          _formTurni = Nothing
        Case "A064_Comuni"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.AnagraficheSecondarie, PulsantiPanDin.Pulsante_05) = True
          _formComuni = Nothing
        Case "A211_AnaCausali"
          ' AnagraficheSecondarie/Pulsante_06 is also set by the C001_VendingMachine_Anagrafica
          ' case further down. Closing either of the two forms sets that slot to True.
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.AnagraficheSecondarie, PulsantiPanDin.Pulsante_06) = True
          _formAnaCausali = Nothing

        Case "A090_StampeAnagrafiche"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Stampe, PulsantiPanDin.Pulsante_01) = True
          _formStampeAnagrafiche = Nothing
        Case "A091_StampeStatistiche"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Stampe, PulsantiPanDin.Pulsante_02) = True
          _formStampeStatistiche = Nothing

          ' Centralizzo anche le stampe standard e custom
        Case "A092_StampeStatistiche"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Stampe, PulsantiPanDin.Pulsante_03) = True
          _formStampeStatistiche2 = Nothing

        Case "A080_DispositiviStampa"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Settaggi, PulsantiPanDin.Pulsante_01) = True
          _formDispositiviStampa = Nothing
        Case "A082_ImpostazioniTouch"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Settaggi, PulsantiPanDin.Pulsante_03) = True
          _formImpostazioniTouch = Nothing
        Case "A083_ImpronteBiometriche"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Settaggi, PulsantiPanDin.Pulsante_04) = True
          _formImpronteBiometriche = Nothing
        Case "A084_StampaCards"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Settaggi, PulsantiPanDin.Pulsante_05) = True
          _formStampaCards = Nothing
        Case "A086_GestioneRemotaProdotti"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Settaggi, PulsantiPanDin.Pulsante_06) = True
          ' The Name A086_GestioneRemotaProdotti clears _formAggiornamentoTabacchi, so the field
          ' name and the form Name must be kept in step by hand.
          _formAggiornamentoTabacchi = Nothing

        Case "A135_Documentistica"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Documenti, PulsantiPanDin.Pulsante_01) = True
          _formDocumentistica = Nothing
        Case "A131_FatturazioneDifferita"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Documenti, PulsantiPanDin.Pulsante_03) = True
          _formFatturaDifferita = Nothing
        Case "A212_CassettiOperatoriBackOffice"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Documenti, PulsantiPanDin.Pulsante_07) = True
          _formCassettiOpBackOffice = Nothing
        Case "A132_FatturazioneBuoniPasto"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Documenti, PulsantiPanDin.Pulsante_05) = True
          _formFatturazioneBuoniPasto = Nothing
        ' Impostazioni and Esercente are listed among the document forms but restore buttons in
        ' the Settaggi group, Pulsante_07 and Pulsante_08.
        Case "A140_Impostazioni"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Settaggi, PulsantiPanDin.Pulsante_07) = True
          _formImpostazioni = Nothing
        Case "A213_Esercente"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Settaggi, PulsantiPanDin.Pulsante_08) = True
          _formEsercente = Nothing
        Case "A185_OrdiniFast"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Documenti, PulsantiPanDin.Pulsante_08) = True
          _formOrdiniFast = Nothing
        Case "A186_FatturazioneAutomatica"
        Case "A187_MultiAzOrdiniRicevuti"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Documenti, PulsantiPanDin.Pulsante_04) = True
          _formMultiazOrdiniRicevuti = Nothing
        Case "A190_New_Ordini"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Documenti, PulsantiPanDin.Pulsante_02) = True
          _formNewOrdini = Nothing
        Case "A300_LabelSystem"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Settaggi, PulsantiPanDin.Pulsante_02) = True
          _formLabelSystem = Nothing
        Case "A048_Promozioni"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Anagrafiche, PulsantiPanDin.Pulsante_11) = True
          _formPromozioni = Nothing
        Case "A187_MultiAz_NoteCredito"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Documenti, PulsantiPanDin.Pulsante_09) = True
          _formMultiazNotaDiCredito = Nothing
        Case "A207_ResoFornitore"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Documenti, PulsantiPanDin.Pulsante_06) = True
          _formresoFornitore = Nothing
        Case "C001_VendingMachine_Anagrafica"
          ' This reuses the AnagraficheSecondarie/Pulsante_06 pair from A211_AnaCausali.
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.AnagraficheSecondarie, PulsantiPanDin.Pulsante_06) = True
          _formAnaVendingMachines = Nothing
        Case "C002_VendingMachine_Graphs"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Stampe, PulsantiPanDin.Pulsante_04) = True
          _formGiacenzeVendingMachines = Nothing
        ' The two A214 forms share a prefix but use different Names and separate buttons,
        ' Pulsante_10 and Pulsante_11.
        Case "A214_AdE_Pannello"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Documenti, PulsantiPanDin.Pulsante_10) = True
          _formAdEPannello = Nothing
        Case "A214_AdE_Corrispettivi"
          Me.STATI_PULSANTI_PANDIN(StatiPanDin.Documenti, PulsantiPanDin.Pulsante_11) = True
          _formAdECorrispettivi = Nothing
      End Select

      ' Svuoto la memoria e rimuove e oggetti inutilizzati dalla RAM.
      If Not F_Application.Clean_GC() Then Throw New Exception("Error on cleaning GC.")

    Catch ex As Exception
      ' A failure from Clean_GC is thrown inside the Try, so it ends up here and is reported like
      ' any other error. By then the button and field for the closed form have already been reset.
      Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
    End Try
  End Sub

#End Region

#Region "Anagrafiche"

  ''' <summary>
  ''' This is the only routine here that shows its window modally with ShowDialog, and it passes
  ''' Nothing as the second constructor argument where the others pass Me.
  ''' </summary>
  Public Sub OPEN_SituazioneArticoli()

    Try

      ' Uso controllo del Guardian
      If Guardian._Versione = Guardian.Versioni.Standard Then
        ' The notice joins three _DG texts with CRLF, and the Standard edition exits here before
        ' the permission check runs. OPEN_EmittentiBuoniPasto uses the same text for both of its
        ' license gates.
        Msg.Info(_DG("88880602") & vbCrLf & _DG("88880603") & vbCrLf & _DG("88880604"), True, 0)
        Exit Sub
      End If

      ' A missing permission exits silently with no message, unlike the edition check above.
      If Not Operatore._permessi.TASTO_SITUAZIONEARTICOLI Then Exit Sub
      Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
      Me.SuspendLayout()
      ' The button state is set to False before the window is built. It stays False until
      ' CLOSE_MDI_Form sets it to True when this form's FormClosed fires.
      Me.STATI_PULSANTI_PANDIN(StatiPanDin.Anagrafiche, PulsantiPanDin.Pulsante_01) = False
      _formSituazioneArticoli = New A020_SituazioneArticoli(Me, Nothing, 0, 0)
      ' ShowDialog blocks until the window closes, and FormClosed fires before it returns. So
      ' CLOSE_MDI_Form has already set _formSituazioneArticoli to Nothing by the time the next
      ' line runs.
      _formSituazioneArticoli.ShowDialog(Me)
      Me.ResumeLayout()
      Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

    Catch ex As Exception
      Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
    End Try

  End Sub

  ''' <summary>
  ''' There is no edition check here, so any edition can open this window when the operator holds
  ''' TASTO_CATEGORIE.
  ''' </summary>
  Public Sub OPEN_SettoriGruppiCategorie()

    Try
      If Operatore._permessi.TASTO_CATEGORIE = False Then Exit Sub
      Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
      Me.SuspendLayout()
      Me.STATI_PULSANTI_PANDIN(StatiPanDin.Anagrafiche, PulsantiPanDin.Pulsante_04) = False
      _formSettoriGruppiCategorie = New A021_SettoriGruppiCategorie(Me, Me, 0, 0)
      ' Setting Visible to True shows the window without a modal loop, so this routine returns at
      ' once. The field keeps the instance until CLOSE_MDI_Form clears it.
      _formSettoriGruppiCategorie.Visible = True
      Me.ResumeLayout()
      Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
    Catch ex As Exception
      Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
    End Try

  End Sub

  ''' <summary>
  ''' Two gates apply in order: the Standard edition is refused with a message, then a missing
  ''' TASTO_MULTILISTINI permission exits silently.
  ''' </summary>
  Public Sub OPEN_Listini()

    Try

      ' Uso controllo del Guardian
      If Guardian._Versione = Guardian.Versioni.Standard Then
        Msg.Info(_DG("88880602") & vbCrLf & _DG("88880603") & vbCrLf & _DG("88880604"), True, 0)
        Exit Sub
      End If

      If Operatore._permessi.TASTO_MULTILISTINI = False Then Exit Sub
      Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
      Me.SuspendLayout()
      Me.STATI_PULSANTI_PANDIN(StatiPanDin.Anagrafiche, PulsantiPanDin.Pulsante_05) = False
      _formListini = New A022_Listini(Me, Me, 0, 0)
      _formListini.Visible = True
      Me.ResumeLayout()
      Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
    Catch ex As Exception
      Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
    End Try

  End Sub

  ''' <summary>
  ''' This follows the same edition check, then permission, then open sequence as OPEN_Listini, with
  ''' TASTO_OPERATORI and the Anagrafiche/Pulsante_06 pair.
  ''' </summary>
  Public Sub OPEN_Operatori()

    Try

      ' Uso controllo del Guardian
      If Guardian._Versione = Guardian.Versioni.Standard Then
        Msg.Info(_DG("88880602") & vbCrLf & _DG("88880603") & vbCrLf & _DG("88880604"), True, 0)
        Exit Sub
      End If

      If Operatore._permessi.TASTO_OPERATORI = False Then Exit Sub
      Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
      Me.SuspendLayout()
      Me.STATI_PULSANTI_PANDIN(StatiPanDin.Anagrafiche, PulsantiPanDin.Pulsante_06) = False
      _formOperatori = New A023_Operatori(Me, Me, 0, 0)
      _formOperatori.Visible = True
      Me.ResumeLayout()
      Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
    Catch ex As Exception
      Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
    End Try

  End Sub

  ''' <summary>
  ''' Same sequence as above, gated by TASTO_TIPOLOGIEOPERATORI, and it disables
  ''' Anagrafiche/Pulsante_08, which CLOSE_MDI_Form restores for A024_TipologieOperatori.
  ''' </summary>
  Public Sub OPEN_TipologieOperatori()

    Try

      ' Uso controllo del Guardian
      If Guardian._Versione = Guardian.Versioni.Standard Then
        Msg.Info(_DG("88880602") & vbCrLf & _DG("88880603") & vbCrLf & _DG("88880604"), True, 0)
        Exit Sub
      End If

      If Operatore._permessi.TASTO_TIPOLOGIEOPERATORI = False Then Exit Sub
      Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
      Me.SuspendLayout()
      Me.STATI_PULSANTI_PANDIN(StatiPanDin.Anagrafiche, PulsantiPanDin.Pulsante_08) = False
      _formTipologieOperatori = New A024_TipologieOperatori(Me, Me, 0, 0)
      _formTipologieOperatori.Visible = True
      Me.ResumeLayout()
      Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
    Catch ex As Exception
      Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
    End Try

  End Sub

  ''' <summary>
  ''' The edition check and then TASTO_FORNITORI gate this window, which uses Persone/Pulsante_01.
  ''' </summary>
  Public Sub OPEN_Fornitori()

    Try

      ' Uso controllo del Guardian
      If Guardian._Versione = Guardian.Versioni.Standard Then
        Msg.Info(_DG("88880602") & vbCrLf & _DG("88880603") & vbCrLf & _DG("88880604"), True, 0)
        Exit Sub
      End If

      If Operatore._permessi.TASTO_FORNITORI = False Then Exit Sub
      Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
      Me.SuspendLayout()
      Me.STATI_PULSANTI_PANDIN(StatiPanDin.Persone, PulsantiPanDin.Pulsante_01) = False
      _formFornitori = New A040_Fornitori(Me, Me, 0, 0)
      _formFornitori.Visible = True
      Me.ResumeLayout()
      Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
    Catch ex As Exception
      Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
    End Try

  End Sub

  ''' <summary>
  ''' Only the operator permission is checked here, so the Standard edition can open customers.
  ''' </summary>
  Public Sub OPEN_Clienti()

    Try
      If Operatore._permessi.TASTO_CLIENTI = False Then Exit Sub
      Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
      Me.SuspendLayout()
      Me.STATI_PULSANTI_PANDIN(StatiPanDin.Persone, PulsantiPanDin.Pulsante_02) = False
      _formClienti = New A041_Clienti(Me, Me, 0, 0)
      _formClienti.Visible = True
      Me.ResumeLayout()
      Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
    Catch ex As Exception
      Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
    End Try

  End Sub

  ''' <summary>
  ''' Neither an edition check nor a permission check runs here, so every operator in every edition
  ''' reaches the window.
  ''' </summary>
  Public Sub OPEN_TipologieClienti()

    Try
      Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
      Me.SuspendLayout()
      Me.STATI_PULSANTI_PANDIN(StatiPanDin.Persone, PulsantiPanDin.Pulsante_03) = False
      _formTipologieClienti = New A042_TipologieClienti(Me, Me, 0, 0)
      _formTipologieClienti.Visible = True
      Me.ResumeLayout()
      Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
    Catch ex As Exception
      Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
    End Try

  End Sub

  ''' <summary>
  ''' This is gated only by TASTO_VETTORI. Persone/Pulsante_04 is the pair the A044_Vettori case
  ''' restores.
  ''' </summary>
  Public Sub OPEN_Vettori()

    Try
      If Operatore._permessi.TASTO_VETTORI = False Then Exit Sub
      Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
      Me.SuspendLayout()
      Me.STATI_PULSANTI_PANDIN(StatiPanDin.Persone, PulsantiPanDin.Pulsante_04) = False
      _formVettori = New A044_Vettori(Me, Me, 0, 0)
      _formVettori.Visible = True
      Me.ResumeLayout()
      Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
    Catch ex As Exception
      Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
    End Try

  End Sub

  ''' <summary>
  ''' Three gates run in order: the edition must not be Standard, Guardian._Mod_BAR must be True,
  ''' and then TASTO_EMITTENTIBUONIPASTO must be granted.
  ''' </summary>
  Public Sub OPEN_EmittentiBuoniPasto()

    Try

      ' Uso controllo del Guardian
      If Guardian._Versione = Guardian.Versioni.Standard Then
        Msg.Info(_DG("88880602") & vbCrLf & _DG("88880603") & vbCrLf & _DG("88880604"), True, 0)
        Exit Sub
      End If

      ' This second license gate shows the same three-line message as the edition gate, so the
      ' user sees identical text whichever of the two fails.
      If Guardian._Mod_BAR = False Then
        Msg.Info(_DG("88880602") & vbCrLf & _DG("88880603") & vbCrLf & _DG("88880604"), True, 0)
        Exit Sub
      End If

      If Operatore._permessi.TASTO_EMITTENTIBUONIPASTO = False Then Exit Sub
      Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
      Me.SuspendLayout()
      ' Persone/Pulsante_05 is the pair that CLOSE_MDI_Form sets back to True for
      ' A043_EmittentiBuoniPasto.
      Me.STATI_PULSANTI_PANDIN(StatiPanDin.Persone, PulsantiPanDin.Pulsante_05) = False
      _formEmittentiBuoniPasto = New A043_EmittentiBuoniPasto(Me, Me, 0, 0)
      _formEmittentiBuoniPasto.Visible = True
      Me.ResumeLayout()
      Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
    Catch ex As Exception
      Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
    End Try

  End Sub

#End Region

End Class
