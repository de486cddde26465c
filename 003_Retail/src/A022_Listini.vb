' Manages five price lists coded "L1" to "L5". The user picks one with radio buttons and can
' rename it, mark it as the current list, or apply a bulk price change to a chosen range of
' products. Every database action calls a stored procedure on its own connection, built from
' GestioneDB.CNS(0) and handed to GestioneDB.KillConn in a Finally block, so no connection is held
' between calls. Radio and combo handlers only store codes in private fields and toggle which
' controls are visible; _btnAggiorna_Click later turns that state into integer mode codes for
' ModificaPrezziListino. After the checked or current list changes,
' AggiornaVisualizzazioneSelezionatoCorrente recolours the five rows from fresh database reads.
Option Explicit On

Imports System.Data.SqlClient
Imports System.Data

Imports Retail.MetodiComuniGUI.CaricamentoCombo

Public Class A022_Listini
    ''' <summary>
    ''' Layout rescaler built in the constructor against a 1024x768 reference with a 799x532 design
    ''' size. It is disposed and set to Nothing in Me_FormClosed, so it must not be used after the
    ''' form closes.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing

    Private Const NOMEFORM As String = "A022_Listini"
    ''' <summary>
    ''' Prefix joined to a four-digit suffix to build every text key used by this form. For example,
    ''' MSGPREFX &amp; "0001" gives "00390001".
    ''' </summary>
    Private Const MSGPREFX As String = "0039"

    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing
    ''' <summary>
    ''' Pixel offsets of the MDI client area. They are added to the title height and border width
    ''' given to RidimensionamentoForm, and they are forced to 0 when no MDI container is passed.
    ''' </summary>
    Private _offsetMDIX, _offsetMDIY As Decimal

    ''' <summary>
    ''' Field initializers run after MyBase.New() but before the constructor body, so these keys are
    ''' read before InitializeComponent.
    ''' </summary>
    Private INTESTAZIONE_MESSAGGI As String = Localizzazione._DG(MSGPREFX & "0501")
    Private RICHIESTA_MESSAGGI As String = Localizzazione._DG(MSGPREFX & "0502")

    ''' <summary>
    ''' Empty whenever no article is chosen. _btnAggiorna_Click refuses the article scope while this
    ''' is empty, and after an update it reloads prices only when this is non-empty.
    ''' </summary>
    Private _codiceArticolo As String = String.Empty
    Private _denominazioneArticolo As String = String.Empty

    ''' <summary>
    ''' Same role as _codiceArticolo for the package scope. RadioModalita_CheckedChanged clears both
    ''' on every scope change by assigning Nothing through the Confezione and Articolo setters.
    ''' </summary>
    Private _codiceConfezione As String = String.Empty
    Private _denominazioneConfezione As String = String.Empty

    ''' <summary>
    ''' One row of SP_SETTORI_SELECT: column 0 goes into Codice and column 1 into Denominazione, the
    ''' text shown in the combo.
    ''' </summary>
    Private Structure SettoreInt
        Dim Codice As String
        Dim Denominazione As String
    End Structure
    ''' <summary>
    ''' Kept index-aligned with _cmbSettore.Items, so element i holds the code of combo item i. It
    ''' is Nothing until the list is first opened, and it is rebuilt on every drop-down.
    ''' </summary>
    Private _matriceSettori() As SettoreInt
    ''' <summary>
    ''' Written only by _cmbSettore_SelectedIndexChanged. _btnAggiorna_Click refuses the sector
    ''' scope while it is empty.
    ''' </summary>
    Private _codiceSettore As String = ""

    ''' <summary>
    ''' One row of SP_GRUPPI_SELECT, with the code in column 0 and the display name in column 1.
    ''' </summary>
    Private Structure GruppoInt
        Dim Codice As String
        Dim Denominazione As String
    End Structure
    ''' <summary>
    ''' Index-aligned with _cmbGruppo.Items and rebuilt on each drop-down, like _matriceSettori.
    ''' </summary>
    Private _matriceGruppi() As GruppoInt
    Private _codiceGruppo As String = ""

    ''' <summary>
    ''' One row of SP_CATEGORIE_SELECT, with the code in column 0 and the display name in column 1.
    ''' </summary>
    Private Structure CategoriaInt
        Dim Codice As String
        Dim Denominazione As String
    End Structure
    ''' <summary>
    ''' Index-aligned with _cmbCategoria.Items and rebuilt on each drop-down.
    ''' </summary>
    Private _matriceCategorie() As CategoriaInt
    Private _codiceCategoria As String = ""

    ''' <summary>
    ''' The order matters here. InitializeComponent must run before the With block, which touches
    ''' the form's size and font. Sizing must finish before the rescaler captures the form. The
    ''' texts and the initial highlight, which reads the database, come last, once all controls
    ''' exist.
    ''' </summary>
    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        MyBase.New()
        Try
            InitializeComponent()

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me
                .Width = 799
                .Height = 532
                ' Resets the form font to 8.25 points, keeping its family and style, before the
                ' rescaler records the base font.
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)
                .Location = New Point(0, 0)
                ' Without an MDI container the form stays top-level, and the offsets are zeroed so
                ' the rescale does not shift for a client area that is absent.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With
            ' The first two sizes are the reference resolution. Title height and border width
            ' include the MDI offsets, and the last two values repeat the 799x532 size set above.
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 799, 532)

            CaricaImmagini()
            CaricaTesti()
            ' The code label is shown only in the debug error mode.
            If _VG_errMode = enErrorMode.eM_Debug Then
                _lblCodiceProdotto.Visible = True
            End If

            ' Colours the current and checked lists and fills the name box before the form is
            ' first shown; this needs two database reads.
            AggiornaVisualizzazioneSelezionatoCorrente()

        Catch ex As Exception
            ' A failure here is only reported. The form object still exists and can be shown
            ' partly initialised.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaImmagini()
        Try
            With Me

            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Fills control captions from keys "0001" to "0047". The caption written to
    ''' _txtDenominazioneListino is replaced moments later, because
    ''' AggiornaVisualizzazioneSelezionatoCorrente clears that box and writes the checked list's
    ''' stored name.
    ''' </summary>
    Private Sub CaricaTesti()
        Try
            With Me
                ' The three leading spaces pad the window title.
                .Text = "   " & Localizzazione._DG(MSGPREFX & "0001")

                ._lblDescGiallo.Text = Localizzazione._DG(MSGPREFX & "0002")
                ._lblDescRosso.Text = Localizzazione._DG(MSGPREFX & "0003")

                ._grbVariazione.Text = Localizzazione._DG(MSGPREFX & "0004")
                ._btnChiudi.Text = Localizzazione._DG(MSGPREFX & "0005")
                ._grbProdotto.Text = Localizzazione._DG(MSGPREFX & "0006")
                ._grbModalita.Text = Localizzazione._DG(MSGPREFX & "0007")
                ._grbListini.Text = Localizzazione._DG(MSGPREFX & "0008")

                ._txtDenominazioneListino.Text = Localizzazione._DG(MSGPREFX & "0009")
                ._btnAggiornaDenominazione.Text = Localizzazione._DG(MSGPREFX & "0010")
                ._btnCorrente.Text = Localizzazione._DG(MSGPREFX & "0011")
                ._rdbListino5.Text = Localizzazione._DG(MSGPREFX & "0012")
                ._rdbListino4.Text = Localizzazione._DG(MSGPREFX & "0013")
                ._rdbListino3.Text = Localizzazione._DG(MSGPREFX & "0014")
                ._rdbListino2.Text = Localizzazione._DG(MSGPREFX & "0015")
                ._rdbListino1.Text = Localizzazione._DG(MSGPREFX & "0016")

                ._chkConfezioniCollegate.Text = Localizzazione._DG(MSGPREFX & "0017")
                ._btnRicercaConfezione.Text = Localizzazione._DG(MSGPREFX & "0018") '"..."
                ._btnRicercaArticolo.Text = Localizzazione._DG(MSGPREFX & "0019") '"..."
                ._rdbConfezione.Text = Localizzazione._DG(MSGPREFX & "0020")
                ._rdbArticolo.Text = Localizzazione._DG(MSGPREFX & "0021")
                ._rdbCategoria.Text = Localizzazione._DG(MSGPREFX & "0022")
                ._rdbGruppo.Text = Localizzazione._DG(MSGPREFX & "0023")
                ._rdbSettore.Text = Localizzazione._DG(MSGPREFX & "0024")
                ._rdbTutti.Text = Localizzazione._DG(MSGPREFX & "0025")
                ._lblEuro5.Text = Localizzazione._DG(MSGPREFX & "0026") '"€"
                ._lblEuro4.Text = Localizzazione._DG(MSGPREFX & "0027") '"€"
                ._lblEuro3.Text = Localizzazione._DG(MSGPREFX & "0028") '"€"
                ._lblEuro2.Text = Localizzazione._DG(MSGPREFX & "0029") '"€"
                ._lblEuro1.Text = Localizzazione._DG(MSGPREFX & "0030") '"€"
                ._lblPrezzi.Text = Localizzazione._DG(MSGPREFX & "0031")
                ._lblPrz5.Text = Localizzazione._DG(MSGPREFX & "0032")
                ._lblPrz4.Text = Localizzazione._DG(MSGPREFX & "0033")
                ._lblPrz3.Text = Localizzazione._DG(MSGPREFX & "0034")
                ._lblPrz2.Text = Localizzazione._DG(MSGPREFX & "0035")
                ._lblPrz1.Text = Localizzazione._DG(MSGPREFX & "0036")
                ._lblDescProdotto.Text = Localizzazione._DG(MSGPREFX & "0037")

                ._rdbCopiaDaCorrente.Text = Localizzazione._DG(MSGPREFX & "0038")
                ._btnAggiorna.Text = Localizzazione._DG(MSGPREFX & "0040")
                ._rdbImpostaPrezzo.Text = Localizzazione._DG(MSGPREFX & "0041")
                ._rdbDecrementaPrezzo.Text = Localizzazione._DG(MSGPREFX & "0042")
                ' This caption is later overwritten by RadioAssolutoPercentuale_CheckedChanged
                ' whenever the absolute/percent choice changes.
                ._lblEuroPercentuale.Text = Localizzazione._DG(MSGPREFX & "0043") '"€"
                ._rdbIncrementaPrezzo.Text = Localizzazione._DG(MSGPREFX & "0044")
                ._rdbValorePercentuale.Text = Localizzazione._DG(MSGPREFX & "0045")
                ._rdbValoreAssoluto.Text = Localizzazione._DG(MSGPREFX & "0046")
                ._rdbEliminaPrezzo.Text = Localizzazione._DG(MSGPREFX & "0047")
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Releases the rescaler on close. A False result from F_Application.Clean_GC is turned into an
    ''' exception so it is reported through the same Msg.Err path as any other failure.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            If Not F_Application.Clean_GC() Then
                Throw New Exception("Error on cleaning GC.")
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnChiudi.Click
        Try
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Clicking a price label checks the matching list radio. A real change raises
    ''' RadioListini_CheckedChanged and so refreshes the colours; re-checking an already checked
    ''' radio raises no event.
    ''' </summary>
    Private Sub _lblPrezzo1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblPrezzo1.Click
        Try
            _rdbListino1.Checked = True
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _lblPrezzo2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblPrezzo2.Click
        Try
            _rdbListino2.Checked = True
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _lblPrezzo3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblPrezzo3.Click
        Try
            _rdbListino3.Checked = True
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _lblPrezzo4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblPrezzo4.Click
        Try
            _rdbListino4.Checked = True
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _lblPrezzo5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblPrezzo5.Click
        Try
            _rdbListino5.Checked = True
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' One handler for all five list radios. It ignores the sender and rebuilds every row's colours
    ''' from the current checked states.
    ''' </summary>
    Private Sub RadioListini_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _rdbListino1.CheckedChanged, _rdbListino2.CheckedChanged, _rdbListino3.CheckedChanged, _rdbListino4.CheckedChanged, _rdbListino5.CheckedChanged
        Try
            AggiornaVisualizzazioneSelezionatoCorrente()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Colours the rows in three passes, where later passes override earlier ones. First every row
    ''' is reset to dark with white text, then the current list from the database turns pale yellow,
    ''' then the checked list turns light red and its stored name fills the text box. Example:
    ''' current "L2" and checked "L4" gives L2 yellow, L4 red and the rest dark. If the current list
    ''' is also the checked one, red wins.
    ''' </summary>
    Private Sub AggiornaVisualizzazioneSelezionatoCorrente()
        Try
            Dim coloreRicevutoSelezionato As Color = Color.FromArgb(255, 255, 128, 128)
            Dim coloreRicevutoCorrente As Color = Color.FromArgb(255, 255, 255, 192)
            Dim coloreSfondoNonSel As Color = SystemColors.ControlDarkDark
            Dim coloreTestoNonSel As Color = Color.White
            Dim coloreTestoSel As Color = Color.White
            Dim coloreTestoCorr As Color = Color.Black


            With Me
                ' Cleared first so the box stays empty when no list radio is checked.
                ._txtDenominazioneListino.Text = String.Empty

                ._rdbListino1.BackColor = coloreSfondoNonSel
                ._rdbListino1.ForeColor = coloreTestoNonSel
                ._lblPrezzo1.BackColor = Color.White
                ._rdbListino2.BackColor = coloreSfondoNonSel
                ._rdbListino2.ForeColor = coloreTestoNonSel
                ._lblPrezzo2.BackColor = Color.White
                ._rdbListino3.BackColor = coloreSfondoNonSel
                ._rdbListino3.ForeColor = coloreTestoNonSel
                ._lblPrezzo3.BackColor = Color.White
                ._rdbListino4.BackColor = coloreSfondoNonSel
                ._rdbListino4.ForeColor = coloreTestoNonSel
                ._lblPrezzo4.BackColor = Color.White
                ._rdbListino5.BackColor = coloreSfondoNonSel
                ._rdbListino5.ForeColor = coloreTestoNonSel
                ._lblPrezzo5.BackColor = Color.White

                ' Returns String.Empty on DBNull or on error, which matches no Case below, so no
                ' row is marked current.
                Dim listinoCorrente As String = .GetListinoCorrente()

                ' Exact string match. The output parameter is NChar(2), so "L1" to "L5" arrive
                ' without padding.
                Select Case listinoCorrente
                    Case "L1"
                        ._rdbListino1.BackColor = coloreRicevutoCorrente
                        ._rdbListino1.ForeColor = coloreTestoCorr
                        ._lblPrezzo1.BackColor = coloreRicevutoCorrente
                    Case "L2"
                        ._rdbListino2.BackColor = coloreRicevutoCorrente
                        ._rdbListino2.ForeColor = coloreTestoCorr
                        ._lblPrezzo2.BackColor = coloreRicevutoCorrente
                    Case "L3"
                        ._rdbListino3.BackColor = coloreRicevutoCorrente
                        ._rdbListino3.ForeColor = coloreTestoCorr
                        ._lblPrezzo3.BackColor = coloreRicevutoCorrente
                    Case "L4"
                        ._rdbListino4.BackColor = coloreRicevutoCorrente
                        ._rdbListino4.ForeColor = coloreTestoCorr
                        ._lblPrezzo4.BackColor = coloreRicevutoCorrente
                    Case "L5"
                        ._rdbListino5.BackColor = coloreRicevutoCorrente
                        ._rdbListino5.ForeColor = coloreTestoCorr
                        ._lblPrezzo5.BackColor = coloreRicevutoCorrente
                End Select
                ' Only the first checked radio in this chain is used; the five are checked in
                ' order L1 to L5.
                If ._rdbListino1.Checked Then
                    ._rdbListino1.BackColor = coloreRicevutoSelezionato
                    ._rdbListino1.ForeColor = coloreTestoCorr
                    ._lblPrezzo1.BackColor = coloreRicevutoSelezionato
                    ._txtDenominazioneListino.Text = .GetDenominazioneListinoByCode("L1")
                ElseIf ._rdbListino2.Checked Then
                    ._rdbListino2.BackColor = coloreRicevutoSelezionato
                    ._rdbListino2.ForeColor = coloreTestoCorr
                    ._lblPrezzo2.BackColor = coloreRicevutoSelezionato
                    ._txtDenominazioneListino.Text = .GetDenominazioneListinoByCode("L2")
                ElseIf ._rdbListino3.Checked Then
                    ._rdbListino3.BackColor = coloreRicevutoSelezionato
                    ._rdbListino3.ForeColor = coloreTestoCorr
                    ._lblPrezzo3.BackColor = coloreRicevutoSelezionato
                    ._txtDenominazioneListino.Text = .GetDenominazioneListinoByCode("L3")
                ElseIf ._rdbListino4.Checked Then
                    ._rdbListino4.BackColor = coloreRicevutoSelezionato
                    ._rdbListino4.ForeColor = coloreTestoCorr
                    ._lblPrezzo4.BackColor = coloreRicevutoSelezionato
                    ._txtDenominazioneListino.Text = .GetDenominazioneListinoByCode("L4")
                ElseIf ._rdbListino5.Checked Then
                    ._rdbListino5.BackColor = coloreRicevutoSelezionato
                    ._rdbListino5.ForeColor = coloreTestoCorr
                    ._lblPrezzo5.BackColor = coloreRicevutoSelezionato
                    ._txtDenominazioneListino.Text = .GetDenominazioneListinoByCode("L5")
                End If

            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Reads the current list code from the two-character output parameter of
    ''' SP_LISTINI_GET_CORRENTE. The result is empty when the procedure returns NULL or when any
    ''' step throws; the error is shown but not rethrown.
    ''' </summary>
    Private Function GetListinoCorrente() As String
        Dim cn As New Data.SqlClient.SqlConnection()
        Dim retVal As String = String.Empty
        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            Dim PARS(0) As SqlClient.SqlParameter
            PARS(0) = GestioneDB.GetPar_OUT("@codice", "", SqlDbType.NChar, 2)
            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_LISTINI_GET_CORRENTE", PARS, 0)

            ' An output parameter left NULL by the procedure arrives as DBNull and must not be
            ' turned into text.
            If Not IsDBNull(PARS(0).Value) Then
                retVal = PARS(0).Value.ToString
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(cn)
        End Try
        Return retVal
    End Function
    ''' <summary>
    ''' Looks up one list by code through SP_LISTINI_SELECT_BYCODE and returns column 1 of the
    ''' result. No rows gives String.Empty, and with several rows the last one read wins.
    ''' </summary>
    Private Function GetDenominazioneListinoByCode(ByVal codiceListino As String) As String
        Dim retVal As String = String.Empty
        Dim cn As New Data.SqlClient.SqlConnection()
        Dim dr As SqlClient.SqlDataReader = Nothing

        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            Dim PARSD(0) As SqlClient.SqlParameter
            PARSD(0) = GestioneDB.GetPar__IN("@codice", codiceListino, SqlDbType.NChar, 2)
            GestioneDB.FillReaderBySPInTransazione(cn, Nothing, "SP_LISTINI_SELECT_BYCODE", PARSD, dr)
            ' Each row overwrites retVal, so the name comes from the final row read.
            While dr.Read()
                retVal = dr(1).ToString
            End While

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(cn)
        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' An empty name box is refused with an info message and nothing is written. Otherwise the text
    ''' is saved for whichever list radio is checked first.
    ''' </summary>
    Private Sub _btnAggiornaDenominazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAggiornaDenominazione.Click
        Try
            If _txtDenominazioneListino.Text = String.Empty Then
                Msg.Info(Localizzazione._DG(MSGPREFX & "0503"), True, 0)
                Exit Sub
            End If

            With Me
                If ._rdbListino1.Checked Then
                    .AggiornaDenominazioneListino("L1", ._txtDenominazioneListino.Text)
                ElseIf ._rdbListino2.Checked Then
                    .AggiornaDenominazioneListino("L2", ._txtDenominazioneListino.Text)
                ElseIf ._rdbListino3.Checked Then
                    .AggiornaDenominazioneListino("L3", ._txtDenominazioneListino.Text)
                ElseIf ._rdbListino4.Checked Then
                    .AggiornaDenominazioneListino("L4", ._txtDenominazioneListino.Text)
                ElseIf ._rdbListino5.Checked Then
                    .AggiornaDenominazioneListino("L5", ._txtDenominazioneListino.Text)
                End If

            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Writes a new name for one list through SP_LISTINI_UPDATE_DENOMINAZIONE, with the code as
    ''' NChar(2) and the name as NVarChar(200). Errors are shown, not rethrown, so the caller cannot
    ''' tell success from failure.
    ''' </summary>
    Private Sub AggiornaDenominazioneListino(ByVal codicelistino As String, ByVal nuovaDenominazione As String)
        Dim cn As New Data.SqlClient.SqlConnection()
        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            Dim PARS(1) As SqlClient.SqlParameter
            PARS(0) = GestioneDB.GetPar__IN("@codice", codicelistino, SqlDbType.NChar, 2)
            PARS(1) = GestioneDB.GetPar__IN("@denominazione", nuovaDenominazione, SqlDbType.NVarChar, 200)
            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_LISTINI_UPDATE_DENOMINAZIONE", PARS, 0)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub
    ''' <summary>
    ''' Saves the checked list as the current one, then redraws so the yellow marker moves to it.
    ''' The redraw reads the value back from the database, so the colours show what was actually
    ''' stored.
    ''' </summary>
    Private Sub _btnCorrente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnCorrente.Click
        Try
            With Me
                If ._rdbListino1.Checked Then
                    .SetListinoCorrente("L1")
                ElseIf ._rdbListino2.Checked Then
                    .SetListinoCorrente("L2")
                ElseIf ._rdbListino3.Checked Then
                    .SetListinoCorrente("L3")
                ElseIf ._rdbListino4.Checked Then
                    .SetListinoCorrente("L4")
                ElseIf ._rdbListino5.Checked Then
                    .SetListinoCorrente("L5")
                End If
                .AggiornaVisualizzazioneSelezionatoCorrente()
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Marks a list as current through SP_LISTINI_SET_CORRENTE. The code is sent as NChar(2).
    ''' </summary>
    Private Sub SetListinoCorrente(ByVal codice As String)
        Dim cn As New Data.SqlClient.SqlConnection()
        Dim retVal As String = String.Empty
        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            Dim PARS(0) As SqlClient.SqlParameter
            PARS(0) = GestioneDB.GetPar__IN("@codice", codice, SqlDbType.NChar, 2)
            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_LISTINI_SET_CORRENTE", PARS, 0)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by the six scope radios; the branch taken depends on which radio is checked now, not
    ''' on the sender. Each branch resets every picker and then shows only the one its scope needs.
    ''' Only the article and package scopes show the product box and offer "set price", which they
    ''' select by default. The other scopes hide it and fall back to increment.
    ''' </summary>
    Private Sub RadioModalita_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _rdbTutti.CheckedChanged, _rdbSettore.CheckedChanged, _rdbGruppo.CheckedChanged, _rdbCategoria.CheckedChanged, _rdbArticolo.CheckedChanged, _rdbConfezione.CheckedChanged
        Try
            With Me
                ' The Articolo and Confezione setters clear the stored code and product labels
                ' when the value's Codice is Nothing, so any choice from a previous scope is
                ' dropped.
                .Articolo = Nothing
                .Confezione = Nothing


                ' Resets rounding to the no-rounding radio. _btnAggiorna_Click then sends
                ' arrotonda 0, because none of the four rounding radios it tests is checked.
                ._rdbART_NESSUNO.Checked = True
                ._txtVariazione.Text = String.Empty
                If ._rdbTutti.Checked Then
                    ._cmbSettore.Items.Clear()
                    ._cmbSettore.Text = String.Empty
                    ._cmbSettore.Visible = False
                    ._cmbGruppo.Items.Clear()
                    ._cmbGruppo.Text = String.Empty
                    ._cmbGruppo.Visible = False
                    ._cmbCategoria.Items.Clear()
                    ._cmbCategoria.Text = String.Empty
                    ._cmbCategoria.Visible = False
                    ._lblArticolo.Text = String.Empty
                    ._lblArticolo.Visible = False
                    ._btnRicercaArticolo.Visible = False
                    ._lblConfezione.Text = String.Empty
                    ._lblConfezione.Visible = False
                    ._btnRicercaConfezione.Visible = False
                    ._rdbImpostaPrezzo.Visible = False
                    ' "Set price" is hidden in this scope, so another variation mode is checked so
                    ' that the hidden option cannot stay selected.
                    ._rdbIncrementaPrezzo.Checked = True
                    .ResetDatiProdotto()
                    ._grbProdotto.Visible = False
                    ._chkConfezioniCollegate.Checked = False
                    ' The linked-packages option stays available for every scope except the
                    ' package scope.
                    ._chkConfezioniCollegate.Visible = True
                ElseIf ._rdbSettore.Checked Then
                    ._cmbSettore.Items.Clear()
                    ._cmbSettore.Text = String.Empty
                    ._cmbSettore.Visible = True
                    ._cmbGruppo.Items.Clear()
                    ._cmbGruppo.Text = String.Empty
                    ._cmbGruppo.Visible = False
                    ._cmbCategoria.Items.Clear()
                    ._cmbCategoria.Text = String.Empty
                    ._cmbCategoria.Visible = False
                    ._lblArticolo.Text = String.Empty
                    ._lblArticolo.Visible = False
                    ._btnRicercaArticolo.Visible = False
                    ._lblConfezione.Text = String.Empty
                    ._lblConfezione.Visible = False
                    ._btnRicercaConfezione.Visible = False
                    ._rdbImpostaPrezzo.Visible = False
                    ._rdbIncrementaPrezzo.Checked = True
                    .ResetDatiProdotto()
                    ._grbProdotto.Visible = False
                    ._chkConfezioniCollegate.Checked = False
                    ._chkConfezioniCollegate.Visible = True
                ElseIf ._rdbGruppo.Checked Then
                    ._cmbSettore.Items.Clear()
                    ._cmbSettore.Text = String.Empty
                    ._cmbSettore.Visible = False
                    ._cmbGruppo.Items.Clear()
                    ._cmbGruppo.Text = String.Empty
                    ._cmbGruppo.Visible = True
                    ._cmbCategoria.Items.Clear()
                    ._cmbCategoria.Text = String.Empty
                    ._cmbCategoria.Visible = False
                    ._lblArticolo.Text = String.Empty
                    ._lblArticolo.Visible = False
                    ._btnRicercaArticolo.Visible = False
                    ._lblConfezione.Text = String.Empty
                    ._lblConfezione.Visible = False
                    ._btnRicercaConfezione.Visible = False
                    ._rdbImpostaPrezzo.Visible = False
                    ._rdbIncrementaPrezzo.Checked = True
                    .ResetDatiProdotto()
                    ._grbProdotto.Visible = False
                    ._chkConfezioniCollegate.Checked = False
                    ._chkConfezioniCollegate.Visible = True
                ElseIf ._rdbCategoria.Checked Then
                    ._cmbSettore.Items.Clear()
                    ._cmbSettore.Text = String.Empty
                    ._cmbSettore.Visible = False
                    ._cmbGruppo.Items.Clear()
                    ._cmbGruppo.Text = String.Empty
                    ._cmbGruppo.Visible = False
                    ._cmbCategoria.Items.Clear()
                    ._cmbCategoria.Text = String.Empty
                    ._cmbCategoria.Visible = True
                    ._lblArticolo.Text = String.Empty
                    ._lblArticolo.Visible = False
                    ._btnRicercaArticolo.Visible = False
                    ._lblConfezione.Text = String.Empty
                    ._lblConfezione.Visible = False
                    ._btnRicercaConfezione.Visible = False
                    ._rdbImpostaPrezzo.Visible = False
                    ._rdbIncrementaPrezzo.Checked = True
                    .ResetDatiProdotto()
                    ._grbProdotto.Visible = False
                    ._chkConfezioniCollegate.Checked = False
                    ._chkConfezioniCollegate.Visible = True
                ElseIf ._rdbArticolo.Checked Then
                    ._cmbSettore.Items.Clear()
                    ._cmbSettore.Text = String.Empty
                    ._cmbSettore.Visible = False
                    ._cmbGruppo.Items.Clear()
                    ._cmbGruppo.Text = String.Empty
                    ._cmbGruppo.Visible = False
                    ._cmbCategoria.Items.Clear()
                    ._cmbCategoria.Text = String.Empty
                    ._cmbCategoria.Visible = False
                    ._lblArticolo.Text = String.Empty
                    ._lblArticolo.Visible = True
                    ._btnRicercaArticolo.Visible = True
                    ._lblConfezione.Text = String.Empty
                    ._lblConfezione.Visible = False
                    ._btnRicercaConfezione.Visible = False
                    ._rdbImpostaPrezzo.Visible = True
                    ' Choosing a single article defaults to setting an explicit price;
                    ' RadioVariazione_CheckedChanged then hides the absolute/percent panel.
                    ._rdbImpostaPrezzo.Checked = True
                    .ResetDatiProdotto()
                    ._grbProdotto.Visible = True
                    ._chkConfezioniCollegate.Checked = False
                    ._chkConfezioniCollegate.Visible = True
                ElseIf ._rdbConfezione.Checked Then
                    ._cmbSettore.Items.Clear()
                    ._cmbSettore.Text = String.Empty
                    ._cmbSettore.Visible = False
                    ._cmbGruppo.Items.Clear()
                    ._cmbGruppo.Text = String.Empty
                    ._cmbGruppo.Visible = False
                    ._cmbCategoria.Items.Clear()
                    ._cmbCategoria.Text = String.Empty
                    ._cmbCategoria.Visible = False
                    ._lblArticolo.Text = String.Empty
                    ._lblArticolo.Visible = False
                    ._btnRicercaArticolo.Visible = False
                    ._lblConfezione.Text = String.Empty
                    ._lblConfezione.Visible = True
                    ._btnRicercaConfezione.Visible = True
                    ._rdbImpostaPrezzo.Visible = True
                    ._rdbImpostaPrezzo.Checked = True
                    .ResetDatiProdotto()
                    ._grbProdotto.Visible = True
                    ._chkConfezioniCollegate.Checked = False
                    ' Hidden for a single package and forced to False, so ModificaPrezziListino
                    ' always receives False for this scope.
                    ._chkConfezioniCollegate.Visible = False
                End If
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Every variation mode first forces the absolute-value radio. Only increment and decrement
    ''' show the absolute/percent panel; "set price" always uses an absolute amount.
    ''' Copy-from-current and delete need no value, so the value box is hidden and rounding is reset
    ''' to none. Delete also hides the rounding group, while copy keeps it visible.
    ''' </summary>
    Private Sub RadioVariazione_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _rdbImpostaPrezzo.CheckedChanged, _rdbCopiaDaCorrente.CheckedChanged, _rdbEliminaPrezzo.CheckedChanged, _rdbDecrementaPrezzo.CheckedChanged, _rdbIncrementaPrezzo.CheckedChanged
        Try
            If _rdbImpostaPrezzo.Checked Then
                _rdbValoreAssoluto.Checked = True
                _panAssolutoPercentuale.Visible = False
                _txtVariazione.Visible = True
                _lblEuroPercentuale.Visible = True
                _grbArrotondamento.Visible = True
            ElseIf _rdbIncrementaPrezzo.Checked Then
                _rdbValoreAssoluto.Checked = True
                _panAssolutoPercentuale.Visible = True
                _txtVariazione.Visible = True
                _lblEuroPercentuale.Visible = True
                _grbArrotondamento.Visible = True
            ElseIf _rdbDecrementaPrezzo.Checked Then
                _rdbValoreAssoluto.Checked = True
                _panAssolutoPercentuale.Visible = True
                _txtVariazione.Visible = True
                _lblEuroPercentuale.Visible = True
                _grbArrotondamento.Visible = True
            ElseIf _rdbCopiaDaCorrente.Checked Then
                _rdbValoreAssoluto.Checked = True
                _panAssolutoPercentuale.Visible = False
                _txtVariazione.Visible = False
                _lblEuroPercentuale.Visible = False
                _rdbART_NESSUNO.Checked = True
                _grbArrotondamento.Visible = True
            ElseIf _rdbEliminaPrezzo.Checked Then
                _rdbValoreAssoluto.Checked = True
                _panAssolutoPercentuale.Visible = False
                _txtVariazione.Visible = False
                _lblEuroPercentuale.Visible = False
                _rdbART_NESSUNO.Checked = True
                _grbArrotondamento.Visible = False
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Switches the unit label between "%" and the text under key "0515", so the value box shows
    ''' how _btnAggiorna_Click will read the number.
    ''' </summary>
    Private Sub RadioAssolutoPercentuale_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _rdbValoreAssoluto.CheckedChanged, _rdbValorePercentuale.CheckedChanged
        Try
            If _rdbValorePercentuale.Checked Then
                _lblEuroPercentuale.Text = "%"
            Else
                _lblEuroPercentuale.Text = Localizzazione._DG(MSGPREFX & "0515")
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Blanks the product description and the five price labels, leaving the stored article and
    ''' package codes unchanged.
    ''' </summary>
    Private Sub ResetDatiProdotto()
        Try
            _lblDescrizioneProdotto.Text = String.Empty
            _lblPrezzo1.Text = String.Empty
            _lblPrezzo2.Text = String.Empty
            _lblPrezzo3.Text = String.Empty
            _lblPrezzo4.Text = String.Empty
            _lblPrezzo5.Text = String.Empty
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the five list prices of one product through SP_LISTINI_GET_PREZZI_PRODOTTO, one input
    ''' code and five Float outputs. Each price is shown with four decimals when
    ''' _VG_PRECISIONEPREZZI_Attivo is set and two otherwise. For example, 3.5 becomes "3.5000" or
    ''' "3.50". A NULL price shows a fixed text instead of a number.
    ''' </summary>
    Private Sub CaricaDatiProdotto(ByVal codiceProdotto As String)

        Dim cn As New Data.SqlClient.SqlConnection()
        Dim retVal As String = String.Empty
        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            Dim PARS(5) As SqlClient.SqlParameter
            ' The product code is sent as NChar(16), the same width used for article and package
            ' codes in ModificaPrezziListino.
            PARS(0) = GestioneDB.GetPar__IN("@codice", codiceProdotto, SqlDbType.NChar, 16)
            PARS(1) = GestioneDB.GetPar_OUT("@prezzoL1", 0, SqlDbType.Float, 0)
            PARS(2) = GestioneDB.GetPar_OUT("@prezzoL2", 0, SqlDbType.Float, 0)
            PARS(3) = GestioneDB.GetPar_OUT("@prezzoL3", 0, SqlDbType.Float, 0)
            PARS(4) = GestioneDB.GetPar_OUT("@prezzoL4", 0, SqlDbType.Float, 0)
            PARS(5) = GestioneDB.GetPar_OUT("@prezzoL5", 0, SqlDbType.Float, 0)
            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_LISTINI_GET_PREZZI_PRODOTTO", PARS, 0)

            ' Each of the five outputs is tested for DBNull separately, so a product can show
            ' numbers for some lists and the placeholder text for others.
            If Not IsDBNull(PARS(1).Value) Then
                _lblPrezzo1.Text = IIf(_VG_PRECISIONEPREZZI_Attivo, Format(PARS(1).Value, "0.0000"), Format(PARS(1).Value, "0.00"))
            Else
                _lblPrezzo1.Text = Localizzazione._DG(MSGPREFX & "0516")
            End If
            If Not IsDBNull(PARS(2).Value) Then
                _lblPrezzo2.Text = IIf(_VG_PRECISIONEPREZZI_Attivo, Format(PARS(2).Value, "0.0000"), Format(PARS(2).Value, "0.00"))
            Else
                _lblPrezzo2.Text = Localizzazione._DG(MSGPREFX & "0504")
            End If
            If Not IsDBNull(PARS(3).Value) Then
                _lblPrezzo3.Text = IIf(_VG_PRECISIONEPREZZI_Attivo, Format(PARS(3).Value, "0.0000"), Format(PARS(3).Value, "0.00"))
            Else
                _lblPrezzo3.Text = Localizzazione._DG(MSGPREFX & "0505")
            End If
            If Not IsDBNull(PARS(4).Value) Then
                _lblPrezzo4.Text = IIf(_VG_PRECISIONEPREZZI_Attivo, Format(PARS(4).Value, "0.0000"), Format(PARS(4).Value, "0.00"))
            Else
                _lblPrezzo4.Text = Localizzazione._DG(MSGPREFX & "0506")
            End If
            If Not IsDBNull(PARS(5).Value) Then
                _lblPrezzo5.Text = IIf(_VG_PRECISIONEPREZZI_Attivo, Format(PARS(5).Value, "0.0000"), Format(PARS(5).Value, "0.00"))
            Else
                _lblPrezzo5.Text = Localizzazione._DG(MSGPREFX & "0507")
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(cn)
        End Try

    End Sub

    ''' <summary>
    ''' Runs on every drop-down, so the list always reflects the database when opened. The array,
    ''' items and text are cleared before the query, so a failed query leaves an empty combo and a
    ''' Nothing array rather than stale entries.
    ''' </summary>
    Private Sub AggiornaListaSettori(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbSettore.DropDown
        Dim cn As New Data.SqlClient.SqlConnection()
        Dim dr As SqlClient.SqlDataReader = Nothing

        _matriceSettori = Nothing
        _cmbSettore.Items.Clear()
        _cmbSettore.Text = String.Empty

        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            ' SP_SETTORI_SELECT takes no parameters, so Nothing is passed for the parameter array.
            GestioneDB.FillReaderBySPInTransazione(cn, Nothing, "SP_SETTORI_SELECT", Nothing, dr)

            While dr.Read()
                ' Each row first grows the array by one slot, then fills that last slot and adds
                ' the combo item. Array and items therefore grow in the same order and stay
                ' index-aligned.
                aggiungiElementoMatriceSettori(_matriceSettori)
                _matriceSettori(UBound(_matriceSettori)).Codice = dr(0).ToString
                _matriceSettori(UBound(_matriceSettori)).Denominazione = dr(1).ToString

                _cmbSettore.Items.Add(dr(1).ToString)
            End While

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub
    ''' <summary>
    ''' Maps the combo index back to a code through the aligned array; index -1 means no selection
    ''' and gives an empty code. The code is also written to _lblCodiceProdotto, which is visible
    ''' only in debug error mode.
    ''' </summary>
    Private Sub _cmbSettore_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmbSettore.SelectedIndexChanged
        Try
            If _cmbSettore.SelectedIndex > -1 Then
                _codiceSettore = _matriceSettori(_cmbSettore.SelectedIndex).Codice
            Else
                _codiceSettore = String.Empty
            End If

            _lblCodiceProdotto.Text = _codiceSettore
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Same reload-on-open pattern as AggiornaListaSettori, using SP_GRUPPI_SELECT and
    ''' _matriceGruppi.
    ''' </summary>
    Private Sub AggiornaListaGruppi(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbGruppo.DropDown
        Dim cn As New Data.SqlClient.SqlConnection()
        Dim dr As SqlClient.SqlDataReader = Nothing

        _matriceGruppi = Nothing
        _cmbGruppo.Items.Clear()
        _cmbGruppo.Text = String.Empty

        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            GestioneDB.FillReaderBySPInTransazione(cn, Nothing, "SP_GRUPPI_SELECT", Nothing, dr)

            While dr.Read()
                ' Grows _matriceGruppi by one before the new slot is filled, which keeps it
                ' aligned with _cmbGruppo.Items.
                aggiungiElementoMatriceGruppi(_matriceGruppi)
                _matriceGruppi(UBound(_matriceGruppi)).Codice = dr(0).ToString
                _matriceGruppi(UBound(_matriceGruppi)).Denominazione = dr(1).ToString

                _cmbGruppo.Items.Add(dr(1).ToString)
            End While

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub
    ''' <summary>
    ''' Index -1 clears _codiceGruppo, so _btnAggiorna_Click refuses the group scope until an item
    ''' is picked.
    ''' </summary>
    Private Sub _cmbGruppo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmbGruppo.SelectedIndexChanged
        Try
            If _cmbGruppo.SelectedIndex > -1 Then
                _codiceGruppo = _matriceGruppi(_cmbGruppo.SelectedIndex).Codice
            Else
                _codiceGruppo = String.Empty
            End If

            _lblCodiceProdotto.Text = _codiceGruppo
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Same reload-on-open pattern as AggiornaListaSettori, using SP_CATEGORIE_SELECT and
    ''' _matriceCategorie.
    ''' </summary>
    Private Sub AggiornaListaCategorie(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbCategoria.DropDown
        Dim cn As New Data.SqlClient.SqlConnection()
        Dim dr As SqlClient.SqlDataReader = Nothing

        _matriceCategorie = Nothing
        _cmbCategoria.Items.Clear()
        _cmbCategoria.Text = String.Empty

        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            GestioneDB.FillReaderBySPInTransazione(cn, Nothing, "SP_CATEGORIE_SELECT", Nothing, dr)

            While dr.Read()
                ' Grows _matriceCategorie by one before the new slot is filled, which keeps it
                ' aligned with _cmbCategoria.Items.
                aggiungiElementoMatriceCategorie(_matriceCategorie)
                _matriceCategorie(UBound(_matriceCategorie)).Codice = dr(0).ToString
                _matriceCategorie(UBound(_matriceCategorie)).Denominazione = dr(1).ToString

                _cmbCategoria.Items.Add(dr(1).ToString)
            End While

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub
    ''' <summary>
    ''' Index -1 clears _codiceCategoria, so the category scope is refused until an item is picked.
    ''' </summary>
    Private Sub _cmbCategoria_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmbCategoria.SelectedIndexChanged
        Try
            If _cmbCategoria.SelectedIndex > -1 Then
                _codiceCategoria = _matriceCategorie(_cmbCategoria.SelectedIndex).Codice
            Else
                _codiceCategoria = String.Empty
            End If

            _lblCodiceProdotto.Text = _codiceCategoria
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Public write-only entry point for the article to reprice. A value whose Codice is not
    ''' Nothing stores the code and name, shows a 20-character form of the name, and loads its five
    ''' prices. A Codice of Nothing clears everything. An empty-string Codice still takes the first
    ''' branch and stores "", which _btnAggiorna_Click then refuses.
    ''' </summary>
    Public WriteOnly Property Articolo() As _Strutture.Article
        Set(ByVal value As _Strutture.Article)
            Try
                If Not IsNothing(value.Codice) Then
                    _codiceArticolo = value.Codice
                    _denominazioneArticolo = value.Denominazione

                    _lblCodiceProdotto.Text = value.Codice
                    _lblArticolo.Text = GestioneStringhe.UniformaStringa(value.Denominazione, 20, True)
                    _lblDescrizioneProdotto.Text = value.Denominazione
                    CaricaDatiProdotto(value.Codice)
                Else
                    _codiceArticolo = String.Empty
                    _denominazioneArticolo = String.Empty

                    _lblCodiceProdotto.Text = String.Empty
                    _lblArticolo.Text = String.Empty
                    ResetDatiProdotto()
                End If
            Catch ex As Exception
                Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Public write-only entry point for the package, mirroring Articolo. The clearing branch also
    ''' blanks _lblDescrizioneProdotto before ResetDatiProdotto runs.
    ''' </summary>
    Public WriteOnly Property Confezione() As _Strutture.Confezione
        Set(ByVal value As _Strutture.Confezione)
            Try
                If Not IsNothing(value.Codice) Then
                    _codiceConfezione = value.Codice
                    _denominazioneConfezione = value.Denominazione

                    _lblCodiceProdotto.Text = value.Codice
                    _lblConfezione.Text = GestioneStringhe.UniformaStringa(value.Denominazione, 20, True)
                    _lblDescrizioneProdotto.Text = value.Denominazione
                    CaricaDatiProdotto(value.Codice)
                Else
                    _codiceConfezione = String.Empty
                    _denominazioneConfezione = String.Empty

                    _lblCodiceProdotto.Text = String.Empty
                    _lblConfezione.Text = String.Empty
                    _lblDescrizioneProdotto.Text = String.Empty
                    ResetDatiProdotto()
                End If
            Catch ex As Exception
                Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Opens Z010_RicercaGeneralizzata on "ARTICOLI", passing this form as caller, an Articolo
    ''' return kind and the ListiniForm query mode. ShowDialog blocks this handler until that form
    ''' closes.
    ''' </summary>
    Private Sub _btnRicercaArticolo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnRicercaArticolo.Click
        Try
            Dim newFrm As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "ARTICOLI", _Enumerazioni.ValueCallerToReturned.Articolo, _Enumerazioni.ModalityQuery.ListiniForm, "")
            newFrm.ShowDialog(Me)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Same as the article search, but on "CONFEZIONI" with a Confezione return kind.
    ''' </summary>
    Private Sub _btnRicercaConfezione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnRicercaConfezione.Click
        Try
            Dim newFrm As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "CONFEZIONI", _Enumerazioni.ValueCallerToReturned.Confezione, _Enumerazioni.ModalityQuery.ListiniForm, "")
            newFrm.ShowDialog(Me)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#Region "Funzioni matrici di appoggio"

    ''' <summary>
    ''' Appends one empty slot, replacing the caller's array through ByRef. Nothing becomes a
    ''' one-element array. Otherwise the length grows by one: UBound 2, with three elements, gives
    ''' index 3 and four elements after ReDim Preserve. Errors are rethrown so the calling reload
    ''' reports them.
    ''' </summary>
    Private Sub aggiungiElementoMatriceSettori(ByRef matriceOggetti() As SettoreInt)
        Try
            Dim index As Integer = 0
            If Not IsNothing(matriceOggetti) Then
                index = UBound(matriceOggetti) + 1
            End If
            ReDim Preserve matriceOggetti(index)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Removes one element by shifting later elements down one place, then shrinking. For example,
    ''' [A,B,C] with index 1 becomes [A,C]. Removing the only element sets the array to Nothing,
    ''' which matches the IsNothing test in the add routine. An out-of-range index or a Nothing
    ''' array leaves it unchanged.
    ''' </summary>
    Private Sub rimuoviElementoMatriceSettori(ByRef matriceOggetti() As SettoreInt, ByVal indiceElemento As Integer)
        Try
            If Not IsNothing(matriceOggetti) AndAlso (indiceElemento > -1 And indiceElemento <= UBound(matriceOggetti)) Then
                If UBound(matriceOggetti) > 0 Then
                    For index As Integer = indiceElemento To UBound(matriceOggetti) - 1
                        matriceOggetti(index) = matriceOggetti(index + 1)
                    Next
                    ReDim Preserve matriceOggetti(UBound(matriceOggetti) - 1)
                Else
                    matriceOggetti = Nothing
                End If
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Same append-one-slot logic as aggiungiElementoMatriceSettori, for GruppoInt arrays.
    ''' </summary>
    Private Sub aggiungiElementoMatriceGruppi(ByRef matriceOggetti() As GruppoInt)
        Try
            Dim index As Integer = 0
            If Not IsNothing(matriceOggetti) Then
                index = UBound(matriceOggetti) + 1
            End If
            ReDim Preserve matriceOggetti(index)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Same shift-and-shrink removal as rimuoviElementoMatriceSettori, for GruppoInt arrays,
    ''' including the Nothing result when the last element goes.
    ''' </summary>
    Private Sub rimuoviElementoMatriceGruppi(ByRef matriceOggetti() As GruppoInt, ByVal indiceElemento As Integer)
        Try
            If Not IsNothing(matriceOggetti) AndAlso (indiceElemento > -1 And indiceElemento <= UBound(matriceOggetti)) Then
                If UBound(matriceOggetti) > 0 Then
                    For index As Integer = indiceElemento To UBound(matriceOggetti) - 1
                        matriceOggetti(index) = matriceOggetti(index + 1)
                    Next
                    ReDim Preserve matriceOggetti(UBound(matriceOggetti) - 1)
                Else
                    matriceOggetti = Nothing
                End If
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Same append-one-slot logic as aggiungiElementoMatriceSettori, for CategoriaInt arrays.
    ''' </summary>
    Private Sub aggiungiElementoMatriceCategorie(ByRef matriceOggetti() As CategoriaInt)
        Try
            Dim index As Integer = 0
            If Not IsNothing(matriceOggetti) Then
                index = UBound(matriceOggetti) + 1
            End If
            ReDim Preserve matriceOggetti(index)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Same shift-and-shrink removal as rimuoviElementoMatriceSettori, for CategoriaInt arrays.
    ''' </summary>
    Private Sub rimuoviElementoMatriceCategorie(ByRef matriceOggetti() As CategoriaInt, ByVal indiceElemento As Integer)
        Try
            If Not IsNothing(matriceOggetti) AndAlso (indiceElemento > -1 And indiceElemento <= UBound(matriceOggetti)) Then
                If UBound(matriceOggetti) > 0 Then
                    For index As Integer = indiceElemento To UBound(matriceOggetti) - 1
                        matriceOggetti(index) = matriceOggetti(index + 1)
                    Next
                    ReDim Preserve matriceOggetti(UBound(matriceOggetti) - 1)
                Else
                    matriceOggetti = Nothing
                End If
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Sends one bulk change to SP_LISTINI_MODIFICA_PREZZI. All five scope codes are always passed,
    ''' and the procedure receives modalitaSelezione to tell which one applies. Errors are shown but
    ''' not rethrown, so _btnAggiorna_Click goes on to reload prices and clear the value box whether
    ''' or not the update succeeded.
    ''' </summary>
    Private Sub ModificaPrezziListino(ByVal modalitaSelezione As Integer, _
                                      ByVal confezioniCollegate As Boolean, _
                                      ByVal codiceSettore As String, _
                                      ByVal codiceGruppo As String, _
                                      ByVal codiceCategoria As String, _
                                      ByVal codiceArticolo As String, _
                                      ByVal codiceConfezione As String, _
                                      ByVal codiceListino As String, _
                                      ByVal modalitaVariazione As Integer, _
                                      ByVal valoreVariazione As Decimal, _
                                      ByVal arrotonda As Byte)

        Dim cn As New Data.SqlClient.SqlConnection()

        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            Dim PARS(13) As SqlClient.SqlParameter
            ' Radice and Azienda are sent upper-cased as three-character NChar values.
            PARS(0) = GestioneDB.GetPar__IN("@key", AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
            PARS(1) = GestioneDB.GetPar__IN("@keyaz", AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            ' Scope code 0 to 5, as assigned in _btnAggiorna_Click.
            PARS(2) = GestioneDB.GetPar__IN("@modalitaSelezione", modalitaSelezione, SqlDbType.TinyInt, 0)
            PARS(3) = GestioneDB.GetPar__IN("@confezioniCollegate", confezioniCollegate, SqlDbType.Bit, 0)
            PARS(4) = GestioneDB.GetPar__IN("@codiceSettore", codiceSettore, SqlDbType.NChar, 16)
            PARS(5) = GestioneDB.GetPar__IN("@codiceGruppo", codiceGruppo, SqlDbType.NChar, 16)
            PARS(6) = GestioneDB.GetPar__IN("@codiceCategoria", codiceCategoria, SqlDbType.NChar, 16)
            PARS(7) = GestioneDB.GetPar__IN("@codiceArticolo", codiceArticolo, SqlDbType.NChar, 16)
            PARS(8) = GestioneDB.GetPar__IN("@codiceConfezione", codiceConfezione, SqlDbType.NChar, 16)
            ' The list code is sent in a 16-character NChar parameter, although the codes built
            ' here are two characters, "L1" to "L5".
            PARS(9) = GestioneDB.GetPar__IN("@codiceListino", codiceListino, SqlDbType.NChar, 16)
            PARS(10) = GestioneDB.GetPar__IN("@modalitaVariazione", modalitaVariazione, SqlDbType.TinyInt, 0)
            ' The Decimal amount is sent as Float. It holds either an amount or a percentage,
            ' depending on modalitaVariazione.
            PARS(11) = GestioneDB.GetPar__IN("@valoreVariazione", valoreVariazione, SqlDbType.Float, 0)
            PARS(12) = GestioneDB.GetPar__IN("@arrotonda", arrotonda, SqlDbType.TinyInt, 0)
            ' The same global flag that picks two or four decimals in CaricaDatiProdotto is passed
            ' so the procedure can match it.
            PARS(13) = GestioneDB.GetPar__IN("@precisioneDecimali", _VG_PRECISIONEPREZZI_Attivo, SqlDbType.Bit, 0)
            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_LISTINI_MODIFICA_PREZZI", PARS, 0)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(cn)
        End Try

    End Sub

    ''' <summary>
    ''' Checks in a fixed order before writing anything. It first parses the amount, unless copying
    ''' or deleting, then checks that the chosen scope has a code. Then it maps the radios to
    ''' integers and asks for confirmation only when deleting. Example: decrease group prices on L3
    ''' by 10 percent gives scope 2, variation 4, value 10 and list "L3".
    ''' </summary>
    Private Sub _btnAggiorna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAggiorna.Click
        Try
            With Me
                ' Stays 0 for copy-from-current and delete, where no amount is read.
                Dim valoreVariazione As Decimal = 0

                If Not ._rdbCopiaDaCorrente.Checked And Not ._rdbEliminaPrezzo.Checked Then
                    ' se è premuto uno dei tre RDB del prezzo devo vedere che sia stato digitato un valore in txtVariazione.
                    If Not Decimal.TryParse(Replace(._txtVariazione.Text, ",", "."), System.Globalization.NumberStyles.Number, System.Globalization.CultureInfo.InvariantCulture, valoreVariazione) Then
                        ' Example: "12,5" becomes "12.5" and parses to 12.5, while "1,234.5"
                        ' becomes "1.234.5", which fails TryParse and stops here with an info
                        ' message.
                        Msg.Info(Localizzazione._DG(MSGPREFX & "0508"), True, 0)
                        Exit Sub
                    Else
                        ' Commas are turned into dots before the check and the parse. Both "2.5"
                        ' and "2,5" therefore reach Decimal.Parse as "2.5" and are read with the
                        ' invariant culture. The box takes at most 10 characters.
                        valoreVariazione = Decimal.Parse(Replace(._txtVariazione.Text, ",", "."), System.Globalization.NumberStyles.Number, System.Globalization.CultureInfo.InvariantCulture)
                    End If
                End If


                ' Scope codes: 0 all, 1 sector, 2 group, 3 category, 4 article, 5 package. Every
                ' scope other than "all" needs its stored code to be non-empty.
                Dim modalitaSelezione As Integer = 0
                If ._rdbTutti.Checked Then
                    modalitaSelezione = 0
                ElseIf ._rdbSettore.Checked Then
                    If ._codiceSettore = String.Empty Then
                        Msg.Info(Localizzazione._DG(MSGPREFX & "0509"), True, 0)
                        Exit Sub
                    Else
                        modalitaSelezione = 1
                    End If
                ElseIf ._rdbGruppo.Checked Then
                    If ._codiceGruppo = String.Empty Then
                        Msg.Info(Localizzazione._DG(MSGPREFX & "0510"), True, 0)
                        Exit Sub
                    Else
                        modalitaSelezione = 2
                    End If
                ElseIf ._rdbCategoria.Checked Then
                    If ._codiceCategoria = String.Empty Then
                        Msg.Info(Localizzazione._DG(MSGPREFX & "0511"), True, 0)
                        Exit Sub
                    Else
                        modalitaSelezione = 3
                    End If
                ElseIf ._rdbArticolo.Checked Then
                    If ._codiceArticolo = String.Empty Then
                        Msg.Info(Localizzazione._DG(MSGPREFX & "0512"), True, 0)
                        Exit Sub
                    Else
                        modalitaSelezione = 4
                    End If
                ElseIf ._rdbConfezione.Checked Then
                    If ._codiceConfezione = String.Empty Then
                        Msg.Info(Localizzazione._DG(MSGPREFX & "0513"), True, 0)
                        Exit Sub
                    Else
                        modalitaSelezione = 5
                    End If
                End If

                ' Stays empty only if none of the five list radios is checked.
                Dim codiceListino As String = ""
                If ._rdbListino1.Checked Then
                    codiceListino = "L1"
                ElseIf ._rdbListino2.Checked Then
                    codiceListino = "L2"
                ElseIf ._rdbListino3.Checked Then
                    codiceListino = "L3"
                ElseIf ._rdbListino4.Checked Then
                    codiceListino = "L4"
                ElseIf ._rdbListino5.Checked Then
                    codiceListino = "L5"
                End If

                ' Variation codes: 0 set, 1 and 2 increase by amount or percent, 3 and 4 decrease
                ' by amount or percent, 5 copy from the current list, 6 delete. Percent is chosen
                ' whenever the absolute radio is not checked.
                Dim modalitaVariazione As Integer = 0
                If _rdbImpostaPrezzo.Checked Then
                    modalitaVariazione = 0
                ElseIf _rdbIncrementaPrezzo.Checked Then
                    If _rdbValoreAssoluto.Checked Then
                        modalitaVariazione = 1
                    Else
                        modalitaVariazione = 2
                    End If
                ElseIf _rdbDecrementaPrezzo.Checked Then
                    If _rdbValoreAssoluto.Checked Then
                        modalitaVariazione = 3
                    Else
                        modalitaVariazione = 4
                    End If
                ElseIf _rdbCopiaDaCorrente.Checked Then
                    modalitaVariazione = 5
                ElseIf _rdbEliminaPrezzo.Checked Then
                    modalitaVariazione = 6
                End If

                ' Rounding step 5, 10, 50 or 100 comes from the matching rounding radio; with none
                ' of them checked, as after selecting no rounding, it stays 0. These are separate
                ' Ifs, so a later match overrides an earlier one.
                Dim arrotonda As Byte = 0
                If _rdbART_005CENT.Checked Then
                    arrotonda = 5
                End If
                If _rdbART_010CENT.Checked Then
                    arrotonda = 10
                End If
                If _rdbART_050CENT.Checked Then
                    arrotonda = 50
                End If
                If _rdbART_100CENT.Checked Then
                    arrotonda = 100
                End If

                ' Only delete asks for confirmation. If the user declines, nothing is written, but
                ' the price reload and value clearing below still run.
                If modalitaVariazione = 6 Then
                    If Msg.Question(Localizzazione._DG(MSGPREFX & "0514"), True, 0) Then
                        ModificaPrezziListino(modalitaSelezione, _
                                              ._chkConfezioniCollegate.Checked, _
                                              ._codiceSettore, _
                                              ._codiceGruppo, _
                                              ._codiceCategoria, _
                                              ._codiceArticolo, _
                                              ._codiceConfezione, _
                                              codiceListino, _
                                              modalitaVariazione, _
                                              valoreVariazione, _
                                              arrotonda)
                    End If
                Else
                    ModificaPrezziListino(modalitaSelezione, _
                                          ._chkConfezioniCollegate.Checked, _
                                           ._codiceSettore, _
                                           ._codiceGruppo, _
                                           ._codiceCategoria, _
                                           ._codiceArticolo, _
                                           ._codiceConfezione, _
                                           codiceListino, _
                                           modalitaVariazione, _
                                           valoreVariazione, _
                                           arrotonda)
                End If
                ' Re-reads the prices of the stored article or package so the product box shows
                ' the values after the update. In scopes 0 to 3 both codes were cleared when the
                ' scope was chosen, so nothing is reloaded.
                If ._codiceArticolo <> "" Then
                    .CaricaDatiProdotto(._codiceArticolo)
                End If
                If ._codiceConfezione <> "" Then
                    .CaricaDatiProdotto(._codiceConfezione)
                End If
                ' Clears the amount so the same change is not sent again by accident with a second
                ' click.
                ._txtVariazione.Text = String.Empty
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

End Class
