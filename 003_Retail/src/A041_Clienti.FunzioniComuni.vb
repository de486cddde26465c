' Backs the customer form with helpers and event handlers. It loads a customer's treatment history
' from a stored procedure into a list view and prints that list as fixed-width lines on a chosen
' system printer. LostFocus handlers hooked recursively onto the form's controls record the last
' control left, so the keyboard button can edit that TextBox or ComboBox. Other handlers compute
' the age, look up the bank from the IBAN, pick or clear a promotion through a modal search form,
' fill the country and payment combos from a table and enum descriptions, toggle address and
' representative fields, and tint the VAT and tax code boxes when valid.
Imports System.Reflection
Imports System.ComponentModel
Imports Retail.AdE

Partial Public Class A041_Clienti
    Inherits System.Windows.Forms.Form

#Region "Common Funcions & Subs"
    'ATTENZIONE ! Le funzioni e subroutines comuni vanno inserite tassativamente in questa region

#Region "Cronologia trattamenti, e invio a stampante"
    ''' <summary>
    ''' Carica le righe di cronologia trattamenti del cliente relativo ad una lavorazione in particolare
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub AggiornaCronologiaTrattamenti(ByVal codiceCliente As String)

        ' The connection is declared outside the Try so the Finally block can still reach it when
        ' opening or reading fails.
        Dim cn As New SqlClient.SqlConnection
        Dim dr As SqlClient.SqlDataReader = Nothing

        ' The list is cleared before querying, so a failed query leaves it empty rather than
        ' showing the previous customer's rows.
        _lswCronologiaTrattamenti.Items.Clear()

        Try
            cn.ConnectionString = GestioneDB.CNS
            cn.Open()

            Dim SQLparams(0) As SqlClient.SqlParameter
            ' The single input parameter is sent as a fixed-length NChar of 16 characters.
            SQLparams(0) = GestioneDB.GetPar__IN("@codiceCliente", codiceCliente, SqlDbType.NChar, 16)

            GestioneDB.FillReaderBySPInTransazione(cn, Nothing, "SP_TRATTAMENTI_SELECT_CRONOLOGIA_BYCLIENTE", SQLparams, dr)

            Dim myItem As ListViewItem
            ' Reader fields are reordered for display: field 2 goes in the first column, then
            ' fields 0 and 1, then field 3 shown as a short date. Any exception, such as a field 3
            ' value that Date.Parse rejects, ends the loop, and rows already added stay in the
            ' list.
            While dr.Read

                myItem = New ListViewItem
                myItem.SubItems(0).Text = dr(2).ToString
                myItem.SubItems.Add(dr(0).ToString)
                myItem.SubItems.Add(dr(1).ToString)
                myItem.SubItems.Add(Date.Parse(dr(3)).ToShortDateString)
                _lswCronologiaTrattamenti.Items.Add(myItem)

            End While

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        Finally
            ' Runs on both success and failure, so the connection is released even when an error
            ' was shown.
            GestioneDB.KillConn(cn)
        End Try
    End Sub

    Private Sub _cmbStampantiDiSistema_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbStampantiDiSistema.DropDown
        Try
            ' The list is rebuilt on every drop-down, so printers installed while the form is open
            ' show up. This also clears the previous choice, and the blank first item lets the
            ' user choose no printer.
            _cmbStampantiDiSistema.Text = ""
            _cmbStampantiDiSistema.Items.Clear()
            'Recupera l'elenco delle stampanti attive...
            _cmbStampantiDiSistema.Items.Add("")
            For i As Integer = 0 To System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1 Step 1
                _cmbStampantiDiSistema.Items.Add(System.Drawing.Printing.PrinterSettings.InstalledPrinters(i).ToString)
            Next
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

    Private Sub _bnStampaCronologia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnStampaCronologia.Click
        Try
            'ATTENZIONE! _vtStampa è un vettore ad 1 colonna che contiene le linee da stampare (vedere StampanteSistema)
            Dim _vtStampa() As String = Nothing
            ' The array starts as Nothing. Each append adds one empty slot, and UBound then points
            ' at that new last element, so every line is an append followed by an assignment.
            Call GestioneMatrici.aggiungiElementoMatriceStringhe(_vtStampa)
            'Costruisco l'intestazione sulla stampante...
            _vtStampa(UBound(_vtStampa)) = GestioneStringhe.UniformaStringa("-------------------------------------------------------", 36, True)

            Call GestioneMatrici.aggiungiElementoMatriceStringhe(_vtStampa)
            _vtStampa(UBound(_vtStampa)) = GestioneStringhe.UniformaStringa(_txtDenominazione.Text, 36, True)

            Call GestioneMatrici.aggiungiElementoMatriceStringhe(_vtStampa)
            _vtStampa(UBound(_vtStampa)) = GestioneStringhe.UniformaStringa("-------------------------------------------------------", 36, True)

            For Each _cRIGA As ListViewItem In _lswCronologiaTrattamenti.Items
                Call GestioneMatrici.aggiungiElementoMatriceStringhe(_vtStampa)
                ' Each row's widths add up to the 36-character header width: 8 + 1 + 16 + 1 + 10 =
                ' 36. The first column holds "x" plus the list's first column, then SubItems(1),
                ' then the date from SubItems(3).
                _vtStampa(UBound(_vtStampa)) = GestioneStringhe.UniformaStringa("x" & _cRIGA.Text, 8, True) & "|" & GestioneStringhe.UniformaStringa(_cRIGA.SubItems(1).Text, 16, True) & "|" & GestioneStringhe.UniformaStringa(_cRIGA.SubItems(3).Text, 10, True)
                ' SubItems(2) goes on its own continuation line under an empty 8-wide first
                ' column, and only when it is non-empty: 8 + 1 + 26 = 35 characters.
                If _cRIGA.SubItems(2).Text <> String.Empty Then
                    Call GestioneMatrici.aggiungiElementoMatriceStringhe(_vtStampa)
                    _vtStampa(UBound(_vtStampa)) = GestioneStringhe.UniformaStringa("", 8, True) & "|" & GestioneStringhe.UniformaStringa(_cRIGA.SubItems(2).Text, 26, True)
                End If
            Next

            Call GestioneMatrici.aggiungiElementoMatriceStringhe(_vtStampa)
            _vtStampa(UBound(_vtStampa)) = GestioneStringhe.UniformaStringa("-------------------------------------------------------", 36, True)

            ' An empty printer name, including the blank first drop-down item, shows an info
            ' message and prints nothing.
            If _cmbStampantiDiSistema.Text <> String.Empty Then
                ' The Using block disposes the printer object right after Stampa, even if printing
                ' throws.
                Using _prnCASSA As New StampanteSistema(_cmbStampantiDiSistema.Text, "Courier New", 8, FontStyle.Regular, _vtStampa)
                    _prnCASSA.Stampa()
                End Using
            Else
                Msg.Info(_DG("00150625"), True, 0)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

#End Region

#Region "BLOCCO CONTROLLI DI SCROLLING"

    ''' <summary>
    ''' Hooks CommonLostFocus onto every child control, including the containers themselves. It
    ''' recurses only into controls whose exact type name is TabControl, Panel, GroupBox or TabPage,
    ''' so controls inside other containers are not tracked. Each call adds handlers again, so
    ''' calling it twice on the same parent makes CommonLostFocus run twice per event. Exceptions
    ''' are rethrown to the caller.
    ''' </summary>
    Private Sub AggancioEventiLostFocus(ByVal controlloPadre As Control)
        Try
            For Each _ctrl As Control In controlloPadre.Controls

                'Aggancio l'evento di LostFocus...
                AddHandler _ctrl.LostFocus, AddressOf CommonLostFocus

                'Controllo della sottoscrizione...
                Select Case _ctrl.[GetType]().Name
                    Case "TabControl",
                         "Panel",
                         "GroupBox",
                         "TabPage"
                        'In questi casi vado a pescare internamente i controlli validi
                        Call AggancioEventiLostFocus(_ctrl)
                End Select
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Si preoccupa di memorizzare (e aggiornare) la variabile che contiene il riferimento all'ULTIMO controllo attivo sul form...
    ''' Questa sub è comune a tutti i controlli ATTIVABILI sulla form.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>In caso di form multi tab, bisogna estendere questa funzione anche ai controlli di tipo TABPAGE</remarks>
    Private Sub CommonLostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Clicking the keyboard button takes focus away from the field being edited, so that
            ' field's LostFocus records it here before the button's Click handler reads it.
            _lastActiveCTRL = DirectCast(sender, Control)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

    Private Sub _btnKeyboard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnKeyboard.Click
        Try
            ' Nothing happens until some hooked control has lost focus at least once.
            If Not (IsNothing(_lastActiveCTRL)) Then
                ' Dispatch is by exact type name, so only plain TextBox and ComboBox controls get
                ' the keyboard. Derived types and disabled controls are ignored.
                Select Case _lastActiveCTRL.[GetType].Name
                    Case "TextBox"
                        If DirectCast(_lastActiveCTRL, TextBox).Enabled Then
                            ' The keyboard form gets the current text and the control itself.
                            Dim _frmSearch As New V014_CommonKeyboard(_chiamante, Nothing, 0, 0, DirectCast(_lastActiveCTRL, TextBox).Text, "", _lastActiveCTRL, 0)
                            With _frmSearch
                                .ShowDialog()
                                ' ShowDialog does not dispose a modal form when it closes, so it
                                ' is disposed explicitly. Focus is then returned to the edited
                                ' control.
                                .Dispose()
                            End With
                            _frmSearch = Nothing
                            _lastActiveCTRL.Focus()
                        End If
                    Case "ComboBox"
                        If DirectCast(_lastActiveCTRL, ComboBox).Enabled Then
                            Dim _frmSearch As New V014_CommonKeyboard(_chiamante, Nothing, 0, 0, DirectCast(_lastActiveCTRL, ComboBox).Text, "", _lastActiveCTRL, 0)
                            With _frmSearch
                                .ShowDialog()
                                .Dispose()
                            End With
                            _frmSearch = Nothing
                            _lastActiveCTRL.Focus()
                        End If
                End Select
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

#End Region

#Region "CALCOLO ETA'"

    ''' <summary>
    ''' Calcola l'eta in anni compiuti, a partire dalla data di nascita
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub _dtpDataDiNascita_ValueChanged(sender As System.Object, e As System.EventArgs)
        Try
            ' Shows the age in whole years, recomputed from the picker value on each change.
            _txt_eta.Text = calcolaEta()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

    Private Function calcolaEta() As String
        Dim eta As Int32 = 0
        Dim birthDate As Date = _dtpDataDiNascita.Value
        Dim startDate As Date = Date.Today()

        Try
            ' Worked example: born in June, today is March, and the year difference is 24. The
            ' birthday this year falls after today, so the age drops to 23. A birth date in the
            ' future gives a negative age.
            eta = startDate.Year - birthDate.Year
            ' AddYears maps 29 February to 28 February in non-leap years, so such a birthday
            ' counts as reached on 28 February.
            Dim lastBirthDate As Date = birthDate.AddYears(eta)

            If lastBirthDate > startDate Then
                eta -= 1
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try

        ' If an exception occurs, the value computed so far is still returned, starting from 0.
        Return eta.ToString

    End Function

#End Region

#Region "Calcolo automatico della BANCA in funzione di ABI e CAB sulla base dell'IBAN"

    Private Sub _txtIBan_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtIBan.KeyUp
        Try
            ' The trimmed IBAN length drives the action: 0 to 13 does nothing, 14 undoes the
            ' lookup on Backspace, and 15 or more triggers the lookup.
            Select Case _txtIBan.Text.Trim.Length
                Case 0 To 13
                Case 14
                    ' Deleting back from 15 to 14 characters removes the last code character, so
                    ' the bank filled in at 15 is cleared.
                    If e.KeyCode = Keys.Back Then
                        'Permetto all'utente di effettuare UNDO delle modifiche automatiche...
                        _txtBanca.Text = ""
                    End If
                Case Else
                    'Ricerco il record della BANCHE/AGENZIE sulla base del codice ABICAB presente nell'IBAN...
                    If _txtBanca.Text.Trim = "" Or e.KeyCode = Keys.Return Then
                        ' Mid is 1-based, so this passes characters 6 to 15. In the Italian IBAN
                        ' layout those are the 5-digit ABI and the 5-digit CAB, which follow the
                        ' country code, the check digits and the CIN.
                        _txtBanca.Text = DBG_COMMON.ARCHIVIO_BANCHE_AGENZIE_GetDescrizione_ByABICAB(Mid(_txtIBan.Text.Trim, 6, 10))
                    End If
            End Select
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

#End Region

#Region "Promozioni"

    ''' <summary>
    ''' Automatizza la selezione del campo NOMEBREVE sulla base della DENOMINAZIONE.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _txtDenominazione_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtDenominazione.KeyUp
        Try
            ' The short name is overwritten on every key release in the full name, so manual edits
            ' to the short name are lost as soon as the full name is typed again.
            _txtNomeBreve.Text = _txtDenominazione.Text
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Carica la form per la ricerca della promozione da apporre ad uno specifico codicecliente
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _lblPromozione_Click(sender As System.Object, e As System.EventArgs) Handles _lblPromozione.Click
        Try
            ' At most one search form exists at a time. _ricercaMODE is set before the form is
            ' shown so that valoreConfermato knows which fields to map.
            If IsNothing(_frmRicerca) Then
                _ricercaMODE = RicercaModeType.PROMOZIONI
                _frmRicerca = New X010_RicercaGeneralizzata(Me, Nothing, 0, 0, RicercaModeType.PROMOZIONI, 2, Nothing, Nothing, False, False)
                _frmRicerca.ShowDialog(Me)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

    Private Sub _frmRicerca_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles _frmRicerca.FormClosed
        Try
            ' Disposing and clearing the reference lets the promotion label open a new search form
            ' next time.
            _frmRicerca.Dispose()
            _frmRicerca = Nothing
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

    Private Sub _frmRicerca_valoreConfermato(valore As System.Data.DataRow) Handles _frmRicerca.valoreConfermato
        Try
            Select Case _ricercaMODE
                Case RicercaModeType.PROMOZIONI
                    ' A selected row with a null ID leaves the current promotion unchanged.
                    If IsDBNull(valore.Item("ID")) Then
                        Exit Sub
                    End If
                    'Mappatura campi
                    _IDPromozione = IIf(IsDBNull(valore.Item("ID")),
                                      "",
                                      valore.Item("ID"))
                    _DESCPromozione = IIf(IsDBNull(valore.Item("DENOMINAZIONE")),
                                       "",
                                       valore.Item("DENOMINAZIONE"))

                    _lblPromozione.Text = _DESCPromozione
            End Select
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try

    End Sub

    ''' <summary>
    ''' Rimuove l'associazione del cliente con questa promozione
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _btnRimuoviPromozione_Click(sender As System.Object, e As System.EventArgs) Handles _btnRimuoviPromozione.Click
        Try
            ' Empty strings stand for no promotion, and the cleared label reflects that.
            _IDPromozione = ""
            _DESCPromozione = ""

            _lblPromozione.Text = _DESCPromozione
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

#End Region

#Region "NAZIONI IN COMBOBOX"

    Private Sub caricaControlliNazione(ByRef comboBoxErs As V040_CTRL_ComboBoxErs, ByVal initialCode As String)
        Try
            With comboBoxErs
                ' The country table is queried only while the combo has no items table. The
                ' initial code is applied only on that first load, and later calls ignore it.
                ' Exceptions are rethrown.
                If IsNothing(.A_DT_Items) Then
                    Dim dt As New DataTable
                    Dim sql As String

                    sql = "SELECT CODICE, STATO AS DESCRIZIONE FROM Z0_ARCHIVIO_NAZIONI;"

                    GestioneDB.FillDTByCMD_FAST(sql, dt)

                    .A_DT_Items = dt
                    .A_CODICE = initialCode
                End If
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub caricaComboCondizionePagamento(initialValue As String)
        Try
            ' The combo gets a blank entry first, then the Description text of each
            ' CondizioniPagamentoType value.
            _NEWADD_cmbCondizione.Items.Clear()
            _NEWADD_cmbCondizione.Items.Add("")

            Dim vals As Object = [Enum].GetValues(GetType(AdE.CondizioniPagamentoType))
            Dim descrizione As String

            ' Each enum value is converted to a string and parsed back into the enum, so its
            ' Description attribute can be read.
            For Each item As String In vals
                descrizione = GetEnumDescriptionAttribute([Enum].Parse(GetType(AdE.CondizioniPagamentoType), item))
                _NEWADD_cmbCondizione.Items.Add(descrizione)
            Next

            ' The initial value is selected only if it exactly equals one of the listed
            ' descriptions. Otherwise no selection is made here.
            If _NEWADD_cmbCondizione.Items.Contains(initialValue) Then _NEWADD_cmbCondizione.Text = initialValue

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub caricaComboModalitaPagamento(initialValue As String)
        Try
            _NEWADD_cmbModalita.Items.Clear()
            ' Same scheme as the condition combo, over ModalitaPagamentoType: a blank entry, then
            ' one description per value.
            _NEWADD_cmbModalita.Items.Add("")

            Dim vals As Object = [Enum].GetValues(GetType(AdE.ModalitaPagamentoType))
            Dim descrizione As String

            For Each item As String In vals
                descrizione = GetEnumDescriptionAttribute([Enum].Parse(GetType(AdE.ModalitaPagamentoType), item))
                _NEWADD_cmbModalita.Items.Add(descrizione)
            Next

            If _NEWADD_cmbModalita.Items.Contains(initialValue) Then _NEWADD_cmbModalita.Text = initialValue
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the enum field with the constant's name and returns the first DescriptionAttribute
    ''' text, or the constant's name when there is none.
    ''' </summary>
    Public Function GetEnumDescriptionAttribute(EnumConstant As [Enum]) As String
        Dim retVal As String = String.Empty
        Try
            Dim fi As Reflection.FieldInfo = EnumConstant.[GetType]().GetField(EnumConstant.ToString())
            Dim aattr() As System.ComponentModel.DescriptionAttribute = DirectCast(fi.GetCustomAttributes(GetType(System.ComponentModel.DescriptionAttribute), False), System.ComponentModel.DescriptionAttribute())
            retVal = If((aattr.Length > 0), aattr(0).Description, EnumConstant.ToString())
        Catch ex As Exception
            Throw ex
        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' Retrieves the enum value with a given description attribute.
    ''' </summary>
    ''' <typeparam name="T">The type of the enum to be searched for the description.</typeparam>
    ''' <param name="description">The description which should be searched for.</param>
    ''' <returns>The first matching enum value.</returns>
    ''' <exception cref="InvalidOperationException">If no enum could be found.</exception>
    Public Function GetEnumFromDescriptionAttribute(Of T)(description As String) As T
        ' Throws for a non-enum T before any searching.
        Dim type = GetType(T)
        If Not type.IsEnum Then
            Throw New InvalidOperationException()
        End If

        ' A field that has a Description is matched only on that description, never on its name. A
        ' field without one is matched on its name. The first match wins.
        For Each item In type.GetFields()
            Dim descAttr =
                TryCast(Attribute.GetCustomAttribute(item,
                    GetType(DescriptionAttribute)), DescriptionAttribute)


            If descAttr IsNot Nothing Then
                If descAttr.Description <> description Then
                    Continue For
                End If

                ' The field's Object value is converted to T on return.
                Return item.GetValue(Nothing)
            End If

            If item.Name <> description Then
                Continue For
            End If

            Return item.GetValue(Nothing)
        Next

        ' With no match this returns Nothing, which for an enum T is its zero value rather than an
        ' exception.
        Return Nothing
    End Function

#End Region

#Region "OFFERTE"

    Private Sub _chkSTAORG_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _chkSTAORG.CheckedChanged
        Try
            ' The checkbox drives every STAORG label and input, showing them only while checked.
            _STAORG_lblNazione.Visible = _chkSTAORG.Checked
            _STAORG_lbl_comune.Visible = _chkSTAORG.Checked
            _STAORG_lblVia.Visible = _chkSTAORG.Checked
            _STAORG_lbl_cap.Visible = _chkSTAORG.Checked
            _STAORG_txt_cap.Visible = _chkSTAORG.Checked
            _STAORG_txt_comune.Visible = _chkSTAORG.Checked
            _STAORG_lbl_prov.Visible = _chkSTAORG.Checked
            _STAORG_txt_prov.Visible = _chkSTAORG.Checked
            _STAORG_lblN.Visible = _chkSTAORG.Checked
            _STAORG_txtN.Visible = _chkSTAORG.Checked
            _STAORG_cbeNazione.Visible = _chkSTAORG.Checked
            _STAORG_txtVia.Visible = _chkSTAORG.Checked
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

    Private Sub _chkRAPFIS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _chkRAPFIS.CheckedChanged
        Try
            ' Same pattern as STAORG: the RAPFIS labels and inputs are visible only while the
            ' checkbox is checked.
            _RAPFIS_lblPaeseAssegnante.Visible = _chkRAPFIS.Checked
            _RAPFIS_lblIdCodice.Visible = _chkRAPFIS.Checked
            _RAPFIS_txtIdCodice.Visible = _chkRAPFIS.Checked
            _RAPFIS_lblNome.Visible = _chkRAPFIS.Checked
            _RAPFIS_lblCognome.Visible = _chkRAPFIS.Checked
            _RAPFIS_lblDenominazione.Visible = _chkRAPFIS.Checked
            _RAPFIS_cbePaeseAssegnante.Visible = _chkRAPFIS.Checked
            _RAPFIS_txtNome.Visible = _chkRAPFIS.Checked
            _RAPFIS_txtCognome.Visible = _chkRAPFIS.Checked
            _RAPFIS_txtDenominazione.Visible = _chkRAPFIS.Checked
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

#End Region

#Region "Partita iva, codfiscale"

    Private Sub _txtIva_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtIva.TextChanged
        Try
            ' Runs on each text change. The box turns light green only when the text is non-empty
            ' and passes the VAT number check, and white otherwise.
            If _txtIva.Text <> "" Then
                If GestioneStringhe.ControlloPIVAValida(_txtIva.Text) Then
                    _txtIva.BackColor = Color.FromArgb(255, 192, 255, 192)
                Else
                    _txtIva.BackColor = Color.White
                End If
            Else
                _txtIva.BackColor = Color.White
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

    Private Sub _txtCodFiscale_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtCodFiscale.TextChanged
        Try
            ' Same rule for the tax code: light green when non-empty and valid, white when empty
            ' or invalid.
            If _txtCodFiscale.Text <> "" Then
                If GestioneStringhe.ControlloCFISValido(_txtCodFiscale.Text) Then
                    _txtCodFiscale.BackColor = Color.FromArgb(255, 192, 255, 192)
                Else
                    _txtCodFiscale.BackColor = Color.White
                End If
            Else
                _txtCodFiscale.BackColor = Color.White
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot,,, _VG_errMode))
        End Try
    End Sub

#End Region

#End Region

End Class
