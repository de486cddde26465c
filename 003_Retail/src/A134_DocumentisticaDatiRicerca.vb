' Shows a small search-criteria form that collects a company, or all companies, plus a start and
' end date, and hands them to the Z010_RicercaGeneralizzata instance given to the constructor. The
' company list is loaded from the database each time the combo opens. When the form closes, the
' chosen company name is turned into a company code by a stored procedure, and the results are
' written into the search form. The checkbox and the combo keep each other consistent, and the
' start date sets the lowest allowed end date.
Imports System.ComponentModel
Imports System.Data.SqlClient

Public Class A134_DocumentisticaDatiRicerca

#Region "Dichiarazioni"

    Dim _CLSrescaleForm As RidimensionamentoForm = Nothing
    Const NOMEFORM As String = "A134_DocumentisticaDatiRicerca"


    Const MSGPREFX As String = "0055"

    Dim _contenitoreMDI As Form = Nothing
    Dim _chiamante As Object = Nothing
    ''' <summary>
    ''' Decimal assigned Nothing starts at 0; the constructor overwrites both offsets.
    ''' </summary>
    Dim _offsetMDIX As Decimal = Nothing
    Dim _offsetMDIY As Decimal = Nothing

    ''' <summary>
    ''' Receives the selected company code and dates in Me_Closing; it is the only output channel of
    ''' this form.
    ''' </summary>
    Dim _formRicerca As Z010_RicercaGeneralizzata

#End Region

#Region "Init"
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, _
                   ByVal formRicerca As Z010_RicercaGeneralizzata)

        Try

            InitializeComponent()

            _chiamante = chiamante

            _contenitoreMDI = contenitoreMDI

            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY


            ' These 330x253 values match the base size passed to RidimensionamentoForm below, so
            ' rescaling starts from the designed size.
            Me.Width = 330
            Me.Height = 253

            Me.Font = New System.Drawing.Font(Me.Font.FontFamily, System.Convert.ToSingle(8.25D), Me.Font.Style)
            Me.Location = New System.Drawing.Point(345 + 2, 233 + 9)

            If Not IsNothing(_contenitoreMDI) Then
                Me.MdiParent = _contenitoreMDI
            Else
                _offsetMDIX = 0
                _offsetMDIY = 0
            End If

            ' The rescaler scales from a 1024x768 reference. The MDI offsets are added to the
            ' title height and border width, so they are zeroed above when there is no MDI
            ' container.
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 330, 253)

            '   Carica immagini
            CaricaImmagini()

            '   Carica le stringhe sul Form
            CaricaTesti()

            If (_VG_errMode = 144) Then
                '   nothing
            End If

            ' Kept in a field so that Me_Closing can write the chosen criteria back to the
            ' caller's search form.
            _formRicerca = formRicerca

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try

    End Sub

    ''' <summary>
    ''' 	Carica immagini sul form.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CaricaImmagini()

        Try

            With Me

            End With

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' 	Ricarica i testi sul form
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CaricaTesti()

        Try

            With Me

                .Text = "   " + _DG("00550001")

                '---Label e TextBox    
                ._lblAzienda.Text = _DG("00550002")
                ._chkTutteAziende.Text = _DG("00550003")
                ._lblDataInizio.Text = _DG("00550004")
                ._lblDataFine.Text = _DG("00550005")

                '---Button
                ._bnConfirm.Text = _DG("00550006") '"Conferma"

            End With

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try

    End Sub

#End Region

#Region "Eventi"

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            Dim errCode As Int16 = 0

            ' Criteria are written back only if "all companies" is ticked or an item is selected,
            ' so closing with neither leaves the search form unchanged. With the box ticked, the
            ' combo text is "" and the procedure receives an empty name.
            If (_chkTutteAziende.Checked) Or Not (_cmbAzienda.SelectedIndex = -1) Then
                ' On failure errCode becomes -1 and Azienda gets the empty default, while the
                ' dates are still copied before the error message.
                _formRicerca.Azienda = GetCodAziendaByDenominazione(errCode)
                _formRicerca.DataInizio = _dtpDataInizio.Value
                _formRicerca.DataFine = _dtpDataFine.Value
                If errCode <> 0 Then
                    Msg.Err(_DG("88880505"))
                End If
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Pulisce la memoria.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Try

            ' FormClosed follows Closing, so the rescaler is released only after the criteria have
            ' been handed over.
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            '   Rilascia le risorse sull'hdw.
            If Not Clean_GC() Then
                ' A failed cleanup is routed into the Catch below and reported like any other
                ' error.
                Throw New Exception("Error on cleaning GC.")
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' The confirm button only closes the form; the data transfer happens in Me_Closing.
    ''' </summary>
    Private Sub bnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnConfirm.Click
        Try

            Me.Close()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Inserimento dati nella combobox delle aziende.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _cmbAzienda_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbAzienda.DropDown
        Dim cn As New SqlConnection
        Dim cmd As SqlCommand
        Dim rd As SqlDataReader
        Try

            If IsNothing(cn) Then cn = New SqlConnection()
            cn.ConnectionString = GestioneDB.CNS
            cn.Open()
            cmd = cn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_DENOMINAZIONE_AZIENDE"
                .CommandType = CommandType.Text
                rd = .ExecuteReader
            End With

            With _cmbAzienda
                ' Clearing first stops the list from growing each time the drop-down reopens,
                ' because it is reloaded from the database every time.
                .Items.Clear()
                ' The blank first entry lets the user return to "all companies" through
                ' SelectedIndexChanged.
                .Items.Add("")
                With rd
                    While .Read
                        If Not (IsNothing(rd(0))) Then
                            _cmbAzienda.Items.Add(rd(0))
                        End If
                    End While
                    .Close()
                End With


            End With

        Catch ex As Exception
            ' Errors here are only traced, not shown, so a failed load leaves just the blank
            ' entry.
            TraceErr(ex, _VG_errRoot, , , _VG_errMode)
        Finally
            ' Runs on success and failure alike, so the connection is released even if the query
            ' throws.
            KillConn(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Gestione dell'evento al click del checkbox tutte. 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _chkTutteAziende_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _chkTutteAziende.Click
        If _chkTutteAziende.Checked = True Then
            ' Disabling and blanking the combo makes the empty name the one sent to the code
            ' lookup.
            _cmbAzienda.Enabled = False
            _cmbAzienda.Text = ""
        Else
            _cmbAzienda.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Setta il datapicker DataFin in modo che sia minimo pari al datapicker DataInizio.
    ''' Questo evento avviene in tutte le situazioni in cui 
    ''' la proprietà Value del datapicker DataInizio viene modificata.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _dtpDataInizio_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _dtpDataInizio.ValueChanged
        ' Keeps the end date from being earlier than the start. If the end value is below the new
        ' minimum, the DateTimePicker raises it to that minimum.
        _dtpDataFine.MinDate = _dtpDataInizio.Value
    End Sub

    Private Sub _cmbAzienda_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmbAzienda.SelectedIndexChanged
        If _cmbAzienda.Text.Equals("") Then
            ' Setting Checked in code does not raise Click, so choosing the blank item ticks the
            ' box but leaves the combo enabled.
            _chkTutteAziende.Checked = True
        Else
            _chkTutteAziende.Checked = False
        End If
    End Sub
#End Region

#Region "Routine Private"

    ''' <summary>
    '''    Restituisce il codice dell'azienda in corrispondenza della denominazione specificata
    ''' </summary>
    ''' <param name="errCode"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetCodAziendaByDenominazione(ByRef errCode As Int16) As String
        ' Empty result is what callers get when the lookup fails or finds nothing.
        GetCodAziendaByDenominazione = ""
        Dim cmd As SqlCommand = Nothing
        Dim prmReturn As SqlParameter
        Dim cn As New SqlConnection
        Try
            If IsNothing(cn) Then cn = New SqlConnection()
            cn.ConnectionString = GestioneDB.CNS
            cn.Open()
            cmd = cn.CreateCommand
            With cmd
                .CommandText = "SP_GET_CODAZIENDA_BY_DENOMINAZIONE"
                .CommandType = CommandType.StoredProcedure
                ' Sends the company name shown in the combo, up to 100 characters, as the lookup
                ' key.
                AddParameter(cmd, "@denominazione", ParameterDirection.Input, _cmbAzienda.Text, SqlDbType.VarChar, 100)
                ' Output parameter of 16 NChar; being fixed-width, a shorter code may come back
                ' padded with trailing spaces.
                prmReturn = AddParameter(cmd, "@codazienda", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                .ExecuteNonQuery()
                ' valore di ritorno'
                If Not prmReturn.GetType().ToString().Equals("System.DBNull") Then
                    GetCodAziendaByDenominazione = prmReturn.Value.ToString()
                End If
            End With

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            ' Signals failure to Me_Closing through the ByRef argument, which then shows the
            ' message for code 88880505.
            errCode = -1
        Finally
            KillConn(cn)
        End Try
    End Function
#End Region

    
End Class
