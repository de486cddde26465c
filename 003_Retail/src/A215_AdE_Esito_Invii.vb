''' <summary>
''' Shows the outcome messages stored for one record, identified by the key passed to the
''' constructor. On Load, listaMsg runs a stored procedure that returns the message table plus
''' output values, which fill the header text boxes and the suggestion label. Clicking a grid row
''' reads that row's type code and sends its XML payload to one of three parsers. Each parser
''' returns readable "Name: value" lines for the message text box. The key in _univocoRiga must be
''' set before Load, and _EDocumentoDOM holds a document only during a single parser call. A user
''' close is refused until the Esci button sets _chiudi.
''' </summary>
Public Class A215_AdE_Esito_Invii

#Region "Variabili"

    ''' <summary>
    ''' Built at the end of the constructor and disposed in FormClosed, so it lives exactly as long
    ''' as the form is open.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
    Const NOMEFORM As String = "A215_AdE_Esito_Invii"
    Const MSGPREFX As String = "XXXX"

    Private _contenitoreMDI As Windows.Forms.Form = Nothing
    Private _chiamante As Object = Nothing
    ''' <summary>
    ''' Assigning Nothing to a Decimal yields 0, so both offsets start at zero until the constructor
    ''' copies in the caller's values.
    ''' </summary>
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing
    ''' <summary>
    ''' Starts False, so closing by the title bar button or Alt+F4 is refused until the Esci handler
    ''' flips it.
    ''' </summary>
    Private _chiudi As Boolean = False
    Private _univocoRiga As String = String.Empty

    ''' <summary>
    ''' Each parser creates a fresh document here and sets the field back to Nothing in its Finally
    ''' block, so it never carries content from one call to the next.
    ''' </summary>
    Private _EDocumentoDOM As System.Xml.XmlDocument = Nothing

#End Region

#Region "Inizializzazione"

    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Windows.Forms.Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal univocoRiga As String)

        MyBase.New()

        Try

            InitializeComponent()

            ' Columns are created before any data is bound; Load later assigns the DataSource, and
            ' each column picks up its values by matching DataPropertyName to a column name in the
            ' returned table.
            formattagrigliaRighe()

            '****va prima Me.Width perchè in New() gli attributi prendono valori di default quindi altezza e larghezza sono non nulli
            '****al contrario in _Load la Me.Height è nuovamente nulla
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me
                ' The same 629 x 610 size is passed again to the rescaling helper below, so the
                ' two must be changed together.
                .Width = 629
                .Height = 610

                .Font = New System.Drawing.Font(.Font.FontFamily, CSng(8.25D), .Font.Style)

                ' Inside an MDI container the form is pinned to the container's origin; as a
                ' standalone window it opens at 150,55 on the screen.
                If IsNothing(_contenitoreMDI) = False Then
                    .Location = New System.Drawing.Point(0, 0)
                Else
                    .Location = New System.Drawing.Point(150, 55)
                End If

                ' Without a container the offsets are reset to 0. The helper then gets the bare
                ' global title and border values, e.g. a title height of
                ' _VG_SCALING_titoloHeightFTW + 0.
                If IsNothing(._contenitoreMDI) = False Then
                    .MdiParent = ._contenitoreMDI
                Else
                    '===for debug
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If

            End With

            ' Takes the global title, border, font and antisbordo settings, with the MDI offsets
            ' added to the title height and the border width, together with the form's own design
            ' size of 629 x 610.
            Me._CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 629, 610)

            Call CaricaImmagini()

            Call CaricaTesti()

            If _VG_errMode = 144 Then
                '==============DEBUG
            End If

            ' Stored last inside the Try; if any earlier step throws, the catch only reports it,
            ' and the key stays empty for the query run on Load.
            _univocoRiga = univocoRiga

        Catch ex As Exception

            ' Errors are reported and not rethrown, so the caller still receives a constructed
            ' form even if the setup stopped partway.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub

    Private Sub CaricaImmagini()

        Try


        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub

    Private Sub CaricaTesti()

        Try

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub

#Region "Buttons"

#End Region

#End Region

#Region "Attributi"

#End Region

#Region "Funzioni e Sub"

#End Region

#Region " Gestori Eventi "

    Private Sub A215_AdE_Esito_Invii_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' Any user close not started by the Esci button is cancelled here, because _bnEsci_Click is
        ' the only place in this class that sets _chiudi to True.
        If _chiudi = False AndAlso e.CloseReason = CloseReason.UserClosing Then
            ' Only UserClosing is filtered, so closes caused by the MDI parent closing, by
            ' application exit or by Windows shutdown go through even while _chiudi is False.
            e.Cancel = True
        End If

    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Try

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Try

            ' The helper is released here and not in Closing, because Closing can still be
            ' cancelled and the form would stay open without it.
            Me._CLSrescaleForm.Dispose()
            Me._CLSrescaleForm = Nothing

            ' A False result from Clean_GC is turned into an exception so that it goes through the
            ' same error report as every other failure.
            If F_Application.Clean_GC = False Then Throw New Exception("Error on cleaning GC.")

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub

#Region "Gestori Tasti"


    Private Sub _bnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnEsci.Click

        Try

            ' Must be set before Close, because FormClosing runs during the Close call and reads
            ' this flag to decide whether to cancel.
            _chiudi = True

            Me.Close()

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub

#End Region

#Region "Gestori Form"

    Private Sub A215_AdE_Esito_Invii_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        Try

            Dim TDT As DataTable = Nothing

            ' listaMsg returns an empty table both when the query finds nothing and when it fails,
            ' so in either case the grid stays unbound.
            TDT = listaMsg()

            If TDT.Rows.Count > 0 Then
                ' The bound table comes from a second listaMsg call, which queries the stored
                ' procedure again and refills the header text boxes from that result.
                Me._dgv_SdI_Msg.DataSource = listaMsg()
                ' Passing Nothing as the event arguments makes the handler take its null branch:
                ' it scrolls to the current cell, which after binding is the first row, and shows
                ' that row's message.
                Me._dgv_SdI_Msg_CellMouseUp(Me._dgv_SdI_Msg, Nothing)
            End If


        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try



    End Sub

    ''' <summary>
    ''' Builds six fixed text columns. Name is what the click handler uses for its lookups
    ''' ("SdI_TIPO", "SdI_MSG"), and DataPropertyName must match the column names returned by the
    ''' stored procedure.
    ''' </summary>
    Private Sub formattagrigliaRighe()

        Dim SdI_Msg As DataGridViewTextBoxColumn
        Dim SdI_Data As DataGridViewTextBoxColumn
        Dim SdI_Tipo As DataGridViewTextBoxColumn
        Dim SdI_Id As DataGridViewTextBoxColumn
        Dim SdI_Id_Msg As DataGridViewTextBoxColumn
        Dim SdI_Notifica As DataGridViewTextBoxColumn

        Try

            'Inizializziamo gli attributi della griglia
            With Me._dgv_SdI_Msg
                ' Clearing first means that a second call rebuilds the grid with no duplicate
                ' columns. AutoGenerateColumns keeps its default, so any unmatched column in a
                ' bound table is appended automatically.
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.DarkGray
                .DefaultCellStyle.ForeColor = Color.Black
                .RowHeadersVisible = False
            End With

            '    Visible, visibilità colonna
            '    HeaderText, descrizione della colonna mostrata all'utente
            '    DataProperty, nome della colonna da cui il DataGridView legge il valore da mostrare (nome della colonna nel datatable assegnato come source al DataGridView)
            '    Name, identificativo univoco della colonna, lo usiamo per accedere alla colonna tramite il nome( datagridview.item(nomecolonna,riga))
            '    Width, larghezza della colonna in caratteri
            '    HeaderCell.Style.Alignment, allineamento del testo della cella dell'intestazione(vedi valori di DataGridViewContentAlignment)
            '    CellTemplate.Style.Aligment, allineamentgo della cella all'interno della colonna(vedi valori di DataGridViewContentAlignment)
            '    CellTemplate.Style.Format, format del testo della cella
            '    ReadOnly, cella in sola lettura
            '    ValueType, tipo di dato contenuto nella cella

            SdI_Msg = New DataGridViewTextBoxColumn
            With SdI_Msg
                .Visible = True
                .HeaderText = "Messaggio"
                ' Holds the raw XML of the message; it is not shown in parsed form but read by the
                ' click handler and passed to a parser.
                .DataPropertyName = "SdI_MSG"
                .Name = "SdI_MSG"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
                .ValueType = GetType(System.String)
            End With

            SdI_Data = New DataGridViewTextBoxColumn
            With SdI_Data
                .Visible = True
                .HeaderText = "Data Messaggio"
                .DataPropertyName = "SdI_DATA"
                .Name = "SdI_DATA"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            SdI_Tipo = New DataGridViewTextBoxColumn
            With SdI_Tipo
                .Visible = True
                .HeaderText = "Tipologia"
                ' The code in this column ("RC", "NS" or "MC") chooses which parser reads the
                ' row's SdI_MSG value.
                .DataPropertyName = "SdI_TIPO"
                .Name = "SdI_TIPO"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            SdI_Id = New DataGridViewTextBoxColumn
            With SdI_Id
                .Visible = True
                .HeaderText = "identificativo SdI"
                .DataPropertyName = "SdI_ID"
                .Name = "SdI_ID"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            SdI_Id_Msg = New DataGridViewTextBoxColumn
            With SdI_Id_Msg
                .Visible = True
                .HeaderText = "Id Messaggio"
                .DataPropertyName = "SdI_ID_MSG"
                .Name = "SdI_ID_MSG"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            SdI_Notifica = New DataGridViewTextBoxColumn
            With SdI_Notifica
                .Visible = True
                .HeaderText = "Notifica"
                .DataPropertyName = "SdI_NOTIFICA"
                .Name = "SdI_NOTIFICA"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
                .ValueType = GetType(System.String)
            End With

            'Aggiungiamo le colonne alla griglia
            With Me._dgv_SdI_Msg
                .Columns.Add(SdI_Msg)
                .Columns.Add(SdI_Data)
                .Columns.Add(SdI_Tipo)
                .Columns.Add(SdI_Id)
                .Columns.Add(SdI_Id_Msg)
                .Columns.Add(SdI_Notifica)
            End With

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub


    Private Sub _dgv_SdI_Msg_CellMouseUp(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _dgv_SdI_Msg.CellMouseUp

        Dim dgv_Msg As DataGridView = Nothing

        Try

            dgv_Msg = New DataGridView
            dgv_Msg = CType(sender, DataGridView)

            ' A null e only comes from the direct call in Load; a real click on the header row
            ' reports RowIndex -1 and is ignored.
            If IsNothing(e) Then
                dgv_Msg.FirstDisplayedCell = dgv_Msg.CurrentCell
            Else
                If e.RowIndex = -1 Then Exit Sub
            End If

            Dim DataGridName As String = dgv_Msg.Name

            ' Checking the grid's Name lets this handler serve only _dgv_SdI_Msg, even if it is
            ' wired to other grids.
            Select Case DataGridName

                Case "_dgv_SdI_Msg"

                    ' The row is taken from CurrentCell, not from e, which is how the Load call
                    ' without arguments works. A type outside the three codes leaves the text box
                    ' unchanged, and a DBNull type cell fails in CStr and ends in the catch.
                    Select Case CStr(dgv_Msg.Item("SdI_TIPO", dgv_Msg.CurrentCell.RowIndex).Value)

                        Case "RC"
                            _txt_MsgSdI.Text = estraiInfoRC(dgv_Msg.Item("SdI_MSG", dgv_Msg.CurrentCell.RowIndex).Value)
                        Case "NS"
                            _txt_MsgSdI.Text = estraiInfoNS(dgv_Msg.Item("SdI_MSG", dgv_Msg.CurrentCell.RowIndex).Value)
                        Case "MC"
                            _txt_MsgSdI.Text = estraiInfoMC(dgv_Msg.Item("SdI_MSG", dgv_Msg.CurrentCell.RowIndex).Value)


                    End Select

            End Select

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        Finally

            If IsNothing(dgv_Msg) = False Then dgv_Msg = Nothing

        End Try

    End Sub

    Private Function listaMsg() As DataTable


        Dim TDT As New DataTable("T")

        Dim dbParam() As Data.SqlClient.SqlParameter

        Try

            ' ReDim with upper bound 4 creates five slots, 0 to 4: one input and four output
            ' parameters.
            ReDim dbParam(4)
            Using myConn As New SqlClient.SqlConnection(GestioneDB.CNS)

                myConn.Open()

                dbParam(0) = GestioneDB.GetPar__IN("@univoco", _univocoRiga, SqlDbType.NChar, 16)
                ' The -1 default acts as a "no id" marker; the text box code below turns it into
                ' an empty string.
                dbParam(1) = GestioneDB.GetPar_OUT("@hsIdOperazione", -1, SqlDbType.BigInt, 0)
                dbParam(2) = GestioneDB.GetPar_OUT("@hsIdOkFattura", -1, SqlDbType.BigInt, 0)
                dbParam(3) = GestioneDB.GetPar_OUT("@hsMsg", String.Empty, SqlDbType.NVarChar, -1)
                dbParam(4) = GestioneDB.GetPar_OUT("@suggerimento", String.Empty, SqlDbType.NVarChar, 400)

                ' Nothing is passed as the transaction, and the result rows are loaded into TDT.
                ' The output values can still be read after the Using block, because they stay on
                ' the parameter objects.
                Call GestioneDB.FillDataTableBySPInTransazione(myConn, Nothing, "SP_ADE_STORICO_SELECT_ESITO_HS", dbParam, TDT)

            End Using

            ' For example, a returned 12345 shows as "12345", while -1 shows as an empty box. A
            ' DBNull value fails the Long cast and goes to the catch.
            Me._txt_HS_IdOperazione.Text = IIf(CType(dbParam(1).Value, Long) = -1, String.Empty, CType(dbParam(1).Value, Long))

            Me._txt_HS_idMem.Text = IIf(CType(dbParam(2).Value, Long) = -1, String.Empty, CType(dbParam(2).Value, Long))

            Me._txt_HS_MsgErr.Text = dbParam(3).Value

            Me._lblSuggerimenti.Text = dbParam(4).Value

        Catch ex As Exception

            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

            ' On any failure the rows are dropped so that Load skips binding; text boxes already
            ' filled before the failure keep their values.
            TDT.Clear()

        End Try


        Return TDT

    End Function

    ''' <summary>
    ''' Builds one line per Codice, Descrizione or Suggerimento child of each Errore in every
    ''' ListaErrori, in document order. For example, Codice 123 followed by Descrizione abc gives
    ''' "Codice: 123", CRLF, "Descrizione: abc", CRLF.
    ''' </summary>
    Private Function estraiInfoNS(message As String) As String
        Dim info As String = String.Empty
        Try

            _EDocumentoDOM = New System.Xml.XmlDocument
            ' With no resolver, no external DTD or entity is fetched while the message loads.
            _EDocumentoDOM.XmlResolver = Nothing
            ' Invalid XML or an empty message throws here, and the catch turns the whole result
            ' into an empty string.
            _EDocumentoDOM.LoadXml(message)

            If Not IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//ListaErrori")) Then
                Dim listaErrori As System.Xml.XmlNodeList = _EDocumentoDOM.DocumentElement.SelectNodes("//ListaErrori")
                For Each lstErrore As System.Xml.XmlNode In listaErrori
                    If lstErrore.HasChildNodes Then
                        For Each errore As System.Xml.XmlNode In lstErrore.ChildNodes
                            If errore.Name = "Errore" Then
                                For Each campo As System.Xml.XmlNode In errore.ChildNodes
                                    ' Fields with no content, such as an empty Codice element, are
                                    ' skipped, so no empty "Codice: " line is produced.
                                    If campo.HasChildNodes Then
                                        If campo.Name = "Codice" Then
                                            info &= campo.Name & ": " & campo.InnerText & vbCrLf
                                        End If
                                        If campo.Name = "Descrizione" Then
                                            info &= campo.Name & ": " & campo.InnerText & vbCrLf
                                        End If
                                        If campo.Name = "Suggerimento" Then
                                            info &= campo.Name & ": " & campo.InnerText & vbCrLf
                                        End If
                                    End If
                                Next
                            End If
                        Next
                    End If
                Next
            End If

            ' Only the first Note found anywhere in the document is appended, after all the error
            ' lines.
            If Not IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//Note")) Then
                info &= "Note: " & _EDocumentoDOM.DocumentElement.SelectSingleNode("//Note").InnerText & vbCrLf
            End If

        Catch ex As Exception
            ' Any text collected before the failure is discarded, so the caller gets either the
            ' full result or an empty string.
            info = String.Empty
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            _EDocumentoDOM = Nothing
        End Try
        Return info
    End Function

    ''' <summary>
    ''' Appends up to four fixed fields in a fixed order, whatever their order in the document. Each
    ''' one is the first matching element anywhere in the tree, and a missing field adds no line.
    ''' </summary>
    Private Function estraiInfoMC(message As String) As String
        Dim info As String = String.Empty
        Try
            _EDocumentoDOM = New System.Xml.XmlDocument
            _EDocumentoDOM.XmlResolver = Nothing
            _EDocumentoDOM.LoadXml(message)
            If Not IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//DataOraRicezione")) Then
                info &= "DataOraRicezione: " & _EDocumentoDOM.DocumentElement.SelectSingleNode("//DataOraRicezione").InnerText & vbCrLf
            End If
            If Not IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//DataMessaADisposizione")) Then
                info &= "DataMessaADisposizione: " & _EDocumentoDOM.DocumentElement.SelectSingleNode("//DataMessaADisposizione").InnerText & vbCrLf
            End If
            If Not IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//Descrizione")) Then
                info &= "Descrizione: " & _EDocumentoDOM.DocumentElement.SelectSingleNode("//Descrizione").InnerText & vbCrLf
            End If
            If Not IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//Note")) Then
                info &= "Note: " & _EDocumentoDOM.DocumentElement.SelectSingleNode("//Note").InnerText & vbCrLf
            End If
        Catch ex As Exception
            info = String.Empty
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            _EDocumentoDOM = Nothing
        End Try
        Return info
    End Function

    ''' <summary>
    ''' Lists the reception and delivery times, then the Codice and Descrizione children of every
    ''' Destinatario, then the first Note.
    ''' </summary>
    Private Function estraiInfoRC(message As String) As String
        Dim info As String = String.Empty
        Try
            _EDocumentoDOM = New System.Xml.XmlDocument
            _EDocumentoDOM.XmlResolver = Nothing
            _EDocumentoDOM.LoadXml(message)
            If Not IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//DataOraRicezione")) Then
                info &= "DataOraRicezione: " & _EDocumentoDOM.DocumentElement.SelectSingleNode("//DataOraRicezione").InnerText & vbCrLf
            End If
            If Not IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//DataOraConsegna")) Then
                info &= "DataOraConsegna: " & _EDocumentoDOM.DocumentElement.SelectSingleNode("//DataOraConsegna").InnerText & vbCrLf
            End If
            If Not IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//Destinatario")) Then
                Dim listaDestinatari As System.Xml.XmlNodeList = _EDocumentoDOM.DocumentElement.SelectNodes("//Destinatario")
                For Each destinatario As System.Xml.XmlNode In listaDestinatari
                    If destinatario.HasChildNodes Then
                        ' Unlike the NS parser, fields are not checked for content, so an empty
                        ' Codice element still adds a "Codice: " line.
                        For Each campo As System.Xml.XmlNode In destinatario.ChildNodes
                            If campo.Name = "Codice" Then
                                info &= campo.Name & ": " & campo.InnerText & vbCrLf
                            End If
                            If campo.Name = "Descrizione" Then
                                info &= campo.Name & ": " & campo.InnerText & vbCrLf
                            End If
                        Next
                    End If
                Next
            End If
            If Not IsNothing(_EDocumentoDOM.DocumentElement.SelectSingleNode("//Note")) Then
                info &= "Note: " & _EDocumentoDOM.DocumentElement.SelectSingleNode("//Note").InnerText & vbCrLf
            End If
        Catch ex As Exception
            ' Partial output is dropped on error, the same as in the other two parsers, so the
            ' text box shows nothing rather than half a message.
            info = String.Empty
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            _EDocumentoDOM = Nothing
        End Try
        Return info
    End Function
#End Region

#End Region

End Class
