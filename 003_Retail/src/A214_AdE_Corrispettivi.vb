' Lets the user pick a merchant and a date range, preview per-day sales totals read through stored
' procedures, then export them as an XML file for manual upload. Load makes sure at least one
' visible merchant exists, either by offering to insert one or by closing the form, then fills the
' merchant combo. The preview fills _listaCorrispettivi with one table per day and shows all rows
' in the grid. The export hands the selected merchant and that dictionary to eCorrispettivo, which
' runs its generation steps in a fixed order. Any change to either date discards the preview and
' disables export, so the user must preview again before exporting.
Imports Retail.AdECorr

Public Class A214_AdE_Corrispettivi
    ''' <summary>
    ''' Created in the constructor against a 1024x768 reference size and disposed in Me_FormClosed.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm
    Private Const NOMEFORM As String = "A214_AdE_Corrispettivi"
    Private Const MSGPREFX As String = "XXXX"

    'form
    Private _contenitoreMDI As Form
    Private _chiamante As Object
    Private _offsetMDIX As Decimal
    Private _offsetMDIY As Decimal
    Private _chiudi As Boolean

    ''' <summary>
    ''' Set from the default merchant in Load and afterwards by the combo handler; it is passed as
    ''' _Cedente_ to the export. It stays Nothing when no merchant is marked as default, until the
    ''' user picks one in the combo.
    ''' </summary>
    Private _Esercente As Esercente

    ''' <summary>
    ''' Keys are the DATAINIZIO days returned by the day list, and values are that day's summary
    ''' table; SortedDictionary keeps the days in ascending order. It is Nothing until the first
    ''' preview and is emptied by any date change.
    ''' </summary>
    Private _listaCorrispettivi As SortedDictionary(Of Date, DataTable)


    Public Sub New(chiamante As Object, contenitoreMDI As Form, offsetMDIX As Decimal, offsetMDIY As Decimal)
        Try
            ' Chiamata necessaria alla finestra di progettazione.
            InitializeComponent()
            ' Aggiungere le eventuali istruzioni successive alla chiamata InitializeComponent().

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            'form
            With Me
                .Width = 534
                .Height = 570
                .Font = New Font(Me.Font.FontFamily, CType(8.25, Decimal), Me.Font.Style)

                ' With an MDI container the form sits at the container's origin and becomes a
                ' child; without one it gets a fixed position and both offsets are zeroed.
                If Not IsNothing(_contenitoreMDI) Then
                    .Location = New System.Drawing.Point(0, 0)
                Else

                    .Location = New System.Drawing.Point(88, 55)
                End If

                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' The offsets are zeroed before RidimensionamentoForm is built below, so a
                    ' stand-alone form adds nothing to the title and border sizes.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            If True Then
                'ridimensionamento
                Me._CLSrescaleForm = New RidimensionamentoForm( _
                                        Me, New Decimal(1024), New Decimal(768), _
                                        Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + _offsetMDIY, _
                                        Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + _offsetMDIX, Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, _
                                        Libreria_Impostazioni._VG_SCALING_offsetFonts, Libreria_Impostazioni._VG_SCALING_antisbordo, _
                                        534, 570 _
                                        )
            End If

            CaricaImmagini()
            CaricaTesti()

            ' impostazione dati


            Dim oggi_iniz_mese As New DateTime(Now.Year, Now.Month, Now.Day, 0, 0, 0)
            _dtp_DataDocDALLA.Value = oggi_iniz_mese.AddMonths(-1).Date
            'Aggiungi l'handler per la selezione data 
            AddHandler _dtp_DataDocALLA.ValueChanged, AddressOf _dtp_DataDoc
            AddHandler _dtp_DataDocDALLA.ValueChanged, AddressOf _dtp_DataDoc
        Catch ex As Exception
            ' As in every method here, errors are reported through Msg.Err and swallowed, not
            ' rethrown.
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub CaricaImmagini()
        Try


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub A214_AdE_Corrispettivi_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The form closes only when _chiudi is set, which happens in _bnEsci_Click. Any other
        ' user close request is cancelled.
        If _chiudi = False AndAlso e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
        End If
    End Sub
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Try
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Try
            'Rilascia il form di ridimensionamento
            Me._CLSrescaleForm.Dispose()
            Me._CLSrescaleForm = Nothing

            'Pulisci GC
            If (Not F_Application.Clean_GC()) Then
                Throw New Exception("Error on cleaning GC.")
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _bnEsci_Click(sender As System.Object, e As System.EventArgs) Handles _bnEsci.Click
        Try
            ' The flag must be set before Close, or FormClosing cancels the request; Load also
            ' calls this handler with Nothing arguments to close the form.
            _chiudi = True
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub FE_pathDocumento_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles FE_pathDocumento.MouseClick
        Try
            If FolderBrowserDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then

                ' A trailing backslash is appended; this text later becomes the output folder for
                ' generaFileXml and the folder opened after export. Cancelling the dialog leaves
                ' the text unchanged.
                FE_pathDocumento.Text = FolderBrowserDialog.SelectedPath + "\"

            End If
        Catch ex As Exception
            ' Clearing the path on failure makes the check in _bnGeneraXML_Click refuse to export.
            FE_pathDocumento.Text = String.Empty
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _bnAnteprima_Click(sender As System.Object, e As System.EventArgs) Handles _bnAnteprima.Click
        Try
            Msg.Info("Questo file dovrà essere caricato manualmente sul portale dell'Agenzia delle Entrate. Controlla attentamente gli importi dei corrispettivi generati!", True, 0)
            ' generaListaCorrispettivi binds the grid itself and returns an empty dictionary on
            ' any failure, so a failed load also takes the empty branch below.
            _listaCorrispettivi = generaListaCorrispettivi()

            ' An empty range empties the grid and disables the folder box and export.
            If _listaCorrispettivi.Count = 0 Then
                _bnGeneraXML.Enabled = False
                FE_pathDocumento.Enabled = False
                Me._dgv_righe.DataSource = Nothing
                Exit Sub
            End If

            _bnGeneraXML.Enabled = True
            FE_pathDocumento.Enabled = True

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub


    ''' <summary>
    ''' Works in two stages. The first procedure lists the days in the selected range. Then, for
    ''' each day, a second procedure is called on its own connection, with both start and end set to
    ''' that day's DATAINIZIO, so each call covers one day. Per-day tables are kept separately in
    ''' the result and also merged into one table for the grid. For example, three day rows give
    ''' three dictionary entries, and the grid shows the rows of all three tables.
    ''' </summary>
    Private Function generaListaCorrispettivi() As SortedDictionary(Of Date, DataTable)
        Dim ret As New SortedDictionary(Of Date, DataTable)

        Try
            Dim dtVisibile As New DataTable("VISIBILI")
            Dim day_list As New DataTable("GIORNI")

            ' Inizializzo date iniziali e finali
            Using CNT As New SqlClient.SqlConnection(CNS(0))
                CNT.Open()
                Dim _p(1) As SqlClient.SqlParameter
                _p(0) = GetPar__IN("@STARTDATE", CType(_dtp_DataDocDALLA.Value, Date), SqlDbType.SmallDateTime, 0)
                _p(1) = GetPar__IN("@ENDDATE", CType(_dtp_DataDocALLA.Value, Date), SqlDbType.SmallDateTime, 0)
                FillDataTableBySPInTransazione(CNT, Nothing, "SP_DOCUMENTI_VENDITA_CORRISPETTIVI_LIST", _p, day_list)
            End Using

            For Each day_row As DataRow In day_list.Rows
                Dim day_corr As New DataTable("CORR")
                Using CNT As New SqlClient.SqlConnection(CNS(0))
                    CNT.Open()
                    Dim _p(1) As SqlClient.SqlParameter
                    _p(0) = GetPar__IN("@DATAINIZIO", CType(day_row("DATAINIZIO"), Date), SqlDbType.SmallDateTime, 0)
                    _p(1) = GetPar__IN("@DATAFINE", CType(day_row("DATAINIZIO"), Date), SqlDbType.SmallDateTime, 0)
                    FillDataTableBySPInTransazione(CNT, Nothing, "SP_DOCUMENTI_VENDITA_CORRISPETTIVI_DATI_RIEPILOGO_FROM_STORICO", _p, day_corr)
                End Using
                ' A repeated DATAINIZIO makes Add throw; the catch then empties the result.
                ret.Add(CType(day_row("DATAINIZIO"), Date), day_corr)
                ' Merge appends each day's rows into dtVisibile and takes on the columns of the
                ' first table merged.
                dtVisibile.Merge(day_corr)
            Next

            ' The grid is rebound only on success; after a failure it keeps whatever it showed
            ' before.
            Me._dgv_righe.DataSource = dtVisibile
        Catch ex As Exception
            ' Partial results are discarded so the caller sees an empty dictionary.
            ret.Clear()
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try

        Return ret
    End Function
    Private Sub _bnGeneraXML_Click(sender As System.Object, e As System.EventArgs) Handles _bnGeneraXML.Click
        Try


            Dim msgDocumento As String

            ' Only the folder is checked here, because the button is enabled only after a preview
            ' that found data.
            If FE_pathDocumento.Text.Trim = String.Empty Then
                Msg.Info("Selezionare una cartella di salvataggio del file XML.", True, 0)
                Exit Sub
            End If

            Msg.Info("Saranno inclusi nel file di esportazione tutti gli articoli venduti nel seguente intervallo di tempo che soddisfano le seguenti condizioni:" & vbCrLf & _
            "- Tutte le vendite eseguite con scotrino/Corrisp. Non Riscossi (Sono esclusi tutti gli altri documenti)." & vbCrLf & _
           "- Tutti gli articoli appartenenti a CATEGORIE con REPARTO diverso da 0.", True, 0)

            msgDocumento = String.Empty
            ' The generation calls run in this order: file name, header with the merchant as
            ' _Cedente_, then document type and day list, DTE, XML text, file. A failed step
            ' throws with msgDocumento when it is filled in, otherwise with a generic message. The
            ' catch reports it, and Using still disposes lClass.
            Using lClass As New eCorrispettivo()
                With lClass
                    ._Cedente_ = Me._Esercente


                    If (Not .GeneraNomeFile(msgDocumento)) Then

                        If (msgDocumento <> String.Empty) Then
                            Throw New Exception(msgDocumento)
                        Else
                            Throw New Exception("Errore Corrispettivo Elettronico, Contattare Assistenza")
                        End If

                    End If
                    If (Not .GeneraIntestazione(msgDocumento)) Then

                        If (msgDocumento <> String.Empty) Then
                            Throw New Exception(msgDocumento)
                        Else
                            Throw New Exception("Errore Corrispettivo Elettronico, Contattare Assistenza")
                        End If

                    End If
                    ._tipoDocumento_ = TipoDocumentoType.TD12
                    ' The form's dictionary is handed over as is, not copied.
                    ._listaCorrispettivi_ = Me._listaCorrispettivi

                    If (Not .GeneraDTE(msgDocumento)) Then

                        If (msgDocumento <> String.Empty) Then
                            Throw New Exception(msgDocumento)
                        Else
                            Throw New Exception("Errore Corrispettivo Elettronico, Contattare Assistenza")
                        End If
                    End If

                    Dim sXmlDocument As String
                    sXmlDocument = String.Empty

                    If (Not .generaDocXml(sXmlDocument)) Then

                        Throw New Exception("Errore salvataggio Corrispettivo Elettronico, Contattare Assistenza")
                    End If


                    If (Not .generaFileXml(sXmlDocument, Me.FE_pathDocumento.Text)) Then

                        Throw New Exception("Errore Generazione File Corrispettivo Elettronico, Contattare Assistenza")

                    End If
                End With
            End Using

            ' apro Explorer
            Process.Start(Me.FE_pathDocumento.Text)


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)

        End Try
    End Sub

    Private Sub A214_AdE_Corrispettivi_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Try
            ' The merchant list is loaded into the shared setting. If no merchant is visible, the
            ' user may insert one and the list is reloaded. When the user declines, or none is
            ' visible after inserting, the form closes through the exit handler.
            Using t = New listOfEsercenti
                Libreria_Impostazioni._VG_Esercenti_LISTA = t._lista_
                If Libreria_Impostazioni._VG_Esercenti_LISTA.FindAll(New Predicate(Of Esercente)(AddressOf listOfEsercenti.esercenteVisible)).Count = 0 Then
                    If Msg.Question("Nuove funzioni di Fatturazione Elettronica:" & vbCrLf & _
                            "Dati necessari mancanti." & vbCrLf & vbCrLf & _
                            "Inserirli ora?", True, 0) Then
                        t.InserisciEsercente()
                        Libreria_Impostazioni._VG_Esercenti_LISTA = t._lista_

                        If Libreria_Impostazioni._VG_Esercenti_LISTA.FindAll(New Predicate(Of Esercente)(AddressOf listOfEsercenti.esercenteVisible)).Count = 0 Then
                            Me._bnEsci_Click(Nothing, Nothing)
                            Exit Sub
                        End If
                    Else
                        Me._bnEsci_Click(Nothing, Nothing)
                        Exit Sub

                    End If
                End If

            End Using


            ' Find returns Nothing when no merchant is marked as default, and the combo then shows
            ' its placeholder.
            Me._Esercente = Libreria_Impostazioni._VG_Esercenti_LISTA.Find(New Predicate(Of Esercente)(AddressOf listOfEsercenti.esercenteDefault))

            'carica combo lista esercenti
            gestioneComboListaEsercenti(Me._Esercente)
            ' Attached only after the combo is bound, so the binding itself does not overwrite
            ' _Esercente.
            AddHandler Me._cmbListaEsercenti.SelectedValueChanged, AddressOf _cmbListaEsercenti_SelectedValueChanged

            Me.FE_pathDocumento.Focus()

            Msg.Info("Questa funzionalità permette l'esportazione di un file XML da utilizzare per la comunicazione dei corrispettivi telematici durante il regime transitorio. Il caricamenteo sul portale dell'Agenzia delle Entrate è a carico del amministratore o dell'intermediario incaricato.", True, 0)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)

        End Try
    End Sub
    ''' <summary>
    ''' With no selection, a blank Esercente with a prompt text is added first and selected. Each
    ''' visible merchant is shown by its trimmed denominazione, or by cognome and nome joined with a
    ''' space when denominazione is blank, e.g. cognome "A" and nome "B" give "A B". A key that is
    ''' already present makes Add throw, and the combo is then left unbound.
    ''' </summary>
    Private Sub gestioneComboListaEsercenti(Optional selectedValue As Esercente = Nothing)
        Try
            Dim _comboList As New Dictionary(Of Esercente, String)
            If IsNothing(selectedValue) Then
                Dim es As New Esercente
                _comboList.Add(es, "....Selezionare l'esercente dalla lista....")
                selectedValue = es
            End If

            For Each esercenteVisibile As Esercente In Libreria_Impostazioni._VG_Esercenti_LISTA.FindAll(New Predicate(Of Esercente)(AddressOf listOfEsercenti.esercenteVisible))
                _comboList.Add(esercenteVisibile, IIf(esercenteVisibile._DA_denominazione.Trim = String.Empty, _
                                              esercenteVisibile._DA_cognome.Trim & " " & esercenteVisibile._DA_nome.Trim, _
                                              esercenteVisibile._DA_denominazione.Trim))
            Next

            With Me._cmbListaEsercenti
                .DisplayMember = "Value"
                .ValueMember = "Key"
                ' A BindingSource over the dictionary exposes KeyValuePair items, which is why the
                ' members are "Key" and "Value".
                .DataSource = New BindingSource(_comboList, Nothing)
                .SelectedValue = selectedValue
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try

    End Sub
    Private Sub _cmbListaEsercenti_SelectedValueChanged(sender As System.Object, e As System.EventArgs)
        Try
            ' Choosing the placeholder stores the blank Esercente instance rather than Nothing.
            Me._Esercente = CType(CType(sender, ComboBox).SelectedValue, Esercente)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Any change to either date invalidates the preview: the dictionary is emptied, the folder is
    ''' cleared, and the folder box and export are disabled until a new preview finds data.
    ''' </summary>
    Private Sub _dtp_DataDoc(sender As System.Object, e As System.EventArgs)
        Try
            If Not IsNothing(Me._listaCorrispettivi) Then
                Me._listaCorrispettivi.Clear()
            End If
            Me._bnGeneraXML.Enabled = False
            Me.FE_pathDocumento.Text = String.Empty
            Me.FE_pathDocumento.Enabled = False
            Me._dgv_righe.DataSource = Nothing
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)

        End Try
    End Sub
End Class
