''' <summary>
''' Read-only window that lists a product's alternative suppliers, with each supplier's article
''' code, description and price. The constructor styles the grid, sizes the window, optionally
''' attaches it to an MDI parent, builds the rescale helper and stores the product code. At Load,
''' QueryOnLoad runs a stored procedure with that code, fills the ARTICOLIFORNITORI table in the
''' DataSet and binds it to the grid. If the code is empty, or no rows come back, the user gets a
''' message and the form closes itself. Clicks on a row only repeat that the grid is read-only, and
''' closing disposes the rescale helper and checks a GC cleanup.
''' </summary>
Public Class A039_ArticoliRicercaArticoliFornitori

    '**********************************************
    '*** Form Ricerca Articoli Tutti A039
    '***
    '**********************************************
#Region "Attributi"
    ''' <summary>
    ''' Rescale helper built at the end of the constructor's sizing block and disposed in
    ''' Me_FormClosed, which also sets it back to Nothing.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing

    ''' <summary>
    ''' Costante di inizializzazione del Nome Form per scritture su db
    ''' </summary>
    ''' <remarks></remarks>
    Private Const NOMEFORM As String = "A039_ArticoliRicercaArticoliFornitori"

    ''' <summary>
    ''' Costante di inizializzazione della Posizione del Messaggio del Form
    ''' </summary>
    ''' <remarks></remarks>
    Private Const MSGPREFX As String = "0053"

    ''' <summary>
    ''' Contenitore per instanziare da programma,
    ''' se su form MDI.
    ''' </summary>
    ''' <remarks></remarks>
    Private _contenitoreMDI As Form = Nothing

    ''' <summary>
    ''' Contenitore per passare dei parametri
    ''' alla maschera chiamata
    ''' </summary>
    ''' <remarks></remarks>
    Private _chiamante As Object = Nothing

    ''' <summary>
    ''' Offset X e Y nel caso di form su Mdi
    ''' </summary>
    ''' <remarks></remarks>
    Private _offsetMDIX As Decimal = 0
    ''' <summary>
    ''' Offsets count only when an MDI container is passed; otherwise the constructor resets both to
    ''' 0 before they are added to the title height and border width given to RidimensionamentoForm.
    ''' </summary>
    Private _offsetMDIY As Decimal = 0

    Private _codArticolo As String   ' Codice Articolo da utilizzare

    '-----------------------------------
    ' Variabili Interne al Form
    Private _conn As SqlClient.SqlConnection
    ''' <summary>
    ''' _ds is created in the constructor and its single table is rebuilt on each QueryOnLoad; _conn
    ''' is created once, then reopened and released by KillConn on every query.
    ''' </summary>
    Private _ds As DataSet
    Private _da As SqlClient.SqlDataAdapter

#End Region

#Region "Metodi Generali"
    ''' <summary>
    ''' Costruttore
    ''' </summary>
    ''' <param name="chiamante"></param>
    ''' <param name="codArt"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal chiamante As Object, _
                   ByVal contenitoreMDI As Windows.Forms.Form, _
                   ByVal offsetMDIX As Decimal, _
                   ByVal offsetMDIY As Decimal, _
                   ByVal codArt As String)
        Dim fsize As Decimal
        Dim errMSG As String

        ' Any failure here is traced and shown but not thrown, so the caller still gets a form,
        ' possibly with later steps skipped (for example _ds left as Nothing).
        Try
            ' This call is required by the Windows Form Designer.
            InitializeComponent()

            ' Add any initialization after the InitializeComponent() call.
            Me.FormattaGriglia()

            ' Inizializzazione Parametri
            Me._chiamante = chiamante
            Me._contenitoreMDI = contenitoreMDI
            Me._offsetMDIX = offsetMDIX
            Me._offsetMDIY = offsetMDIY

            '---------------------------------------------------------------
            ' *** RIDIMENSIONAMENTO FORM ***
            '---------------------------------------------------------------
            Me.Width = 500
            ' 500×390 is the same design size passed as the last two arguments to
            ' RidimensionamentoForm, against a 1024×768 reference screen.
            Me.Height = 390
            fsize = 8.25
            Me.Font = New System.Drawing.Font(Me.Font.FontFamily, System.Convert.ToSingle(fsize), Me.Font.Style)
            ' Setto la Posizione Form
            Me.Location = New Point(301, 174)
            ' Setto il contenitore se presente
            If Not (IsNothing(Me._contenitoreMDI)) Then
                ' Only an MDI child keeps the offsets; for a standalone window the scaling uses
                ' only the library's title and border values.
                Me.MdiParent = Me._contenitoreMDI
            Else
                Me._offsetMDIX = 0
                Me._offsetMDIY = 0
            End If
            ' For example, with offsetMDIY = 20 the title-height argument becomes
            ' _VG_SCALING_titoloHeightFTW + 20, and offsetMDIX is added to the border width in the
            ' same way.
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + Me._offsetMDIY, _
                                                        Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + Me._offsetMDIX, _
                                                        Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, _
                                                        Libreria_Impostazioni._VG_SCALING_offsetFonts, _
                                                        Libreria_Impostazioni._VG_SCALING_antisbordo, 500, 390)
            '---------------------------------------------------------------

            Me.CaricaImmagini()
            Me.CaricaTesti()

            If Libreria_Impostazioni._VG_errMode = enErrorMode.eM_Debug Then
            End If

            ' Caricamento Parametri
            Me._codArticolo = codArt

            ' Oggetti Interni al Form
            Me._ds = New DataSet

        Catch ex As Exception
            errMSG = GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode)
            Call Msg.Err(errMSG, True)
        End Try

    End Sub

    ''' <summary>
    ''' Formattazione Griglia
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FormattaGriglia()
        Dim TextTBColumn As DataGridTextBoxColumn

        Try
            Dim tabella As New DataGridTableStyle
            With tabella
                ' Must match the name of the DataTable that QueryOnLoad creates and binds, or the
                ' grid ignores this style and shows default columns.
                .MappingName = "ARTICOLIFORNITORI"
            End With
            Call GestioneColoriApplicativo.StileGrigliaGeneralizzato(tabella)

            TextTBColumn = New DataGridTextBoxColumn
            With TextTBColumn
                ' Each MappingName must equal a column returned by SP_SELECT_ARTICOLI_FORNITORI;
                ' result columns without a style here are not displayed, and headers come from _DG
                ' keys beginning with the form's 0053 prefix.
                .MappingName = "CODARTFORNITORE"
                .HeaderText = _DG("00530503")
                .Width = 120
                .ReadOnly = True
            End With
            tabella.GridColumnStyles.Add(TextTBColumn)

            TextTBColumn = New DataGridTextBoxColumn
            With TextTBColumn
                .MappingName = "DESCRIZIONE"
                .HeaderText = _DG("00530504")
                .Width = 118
                .ReadOnly = True
            End With
            tabella.GridColumnStyles.Add(TextTBColumn)

            TextTBColumn = New DataGridTextBoxColumn
            With TextTBColumn
                .MappingName = "PREZZO"
                .HeaderText = _DG("00530506")
                .Width = 70
                .ReadOnly = True
            End With
            tabella.GridColumnStyles.Add(TextTBColumn)

            ' A DataGrid refuses two table styles with the same mapping name, so the collection is
            ' cleared before the single style is added.
            Me._gridDati.TableStyles.Clear()
            Me._gridDati.TableStyles.Add(tabella)

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub


    ''' <summary>
    ''' Inizializzazione delle Immagini del Form
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Inizializzazione Testi del Form
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CaricaTesti()
        Try
            With Me
                .Text = "   Lista Fornitori Alternativi"
            End With
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub


    ''' <summary>
    ''' Gestore Eventi Chiusura Form
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub


    ''' <summary>
    ''' Gestore Eventi Chiusura form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' DISTRUZIONE DEL CLS DI RESCALE
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            If Not (F_Application.Clean_GC) Then
                Throw New Exception("Error on cleaning GC.")
            End If
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
#End Region

#Region "Events Click"
    ''' <summary>
    ''' Chiude il Form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub bnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Close()
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Query di Interrogazione su Load Form
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub QueryOnLoad()
        Dim cmd As SqlClient.SqlCommand = Nothing
        Try
            ' Recreating the named table each time means repeated calls never stack results, and
            ' the table exists even when Fill is never reached.
            Me._ds.Tables.Clear()
            Me._ds.Tables.Add(New DataTable("ARTICOLIFORNITORI"))

            ' The connection object is reused across calls; its connection string is reassigned
            ' before each Open.
            If IsNothing(Me._conn) Then Me._conn = New SqlClient.SqlConnection
            Me._conn.ConnectionString = GestioneDB.CNS
            Me._conn.Open()

            cmd = Me._conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_ARTICOLI_FORNITORI"
                .CommandType = CommandType.StoredProcedure
                ' An empty code shows a message, closes the form and leaves; the Finally block
                ' still releases the connection.
                If Me._codArticolo <> "" Then
                    ' The code is sent as an NVarChar input of length 16; Fill then writes the
                    ' procedure's rows into the ARTICOLIFORNITORI table.
                    OLD_FUNCTION.AddParameter(cmd, "@code", ParameterDirection.Input, Me._codArticolo, SqlDbType.NVarChar, 16)
                    Me._da = New SqlClient.SqlDataAdapter(cmd)
                    Me._da.Fill(Me._ds, "ARTICOLIFORNITORI")
                Else
                    Msg.Info(_DG("88880550"), True)
                    Me.Close()
                    Exit Sub
                End If
            End With
            ' Close is called here without leaving the method, so the empty table is still bound
            ' to the grid before the method ends.
            If Me._ds.Tables("ARTICOLIFORNITORI").Rows.Count = 0 Then
                Msg.Info("NOn esistono Fornitori Alternativi per questo Prodotto.", True)
                Me.Close()
            End If
            Me._gridDati.DataSource = Me._ds.Tables("ARTICOLIFORNITORI")
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        Finally
            ' Runs on every path, including the early exit and any exception, so the connection
            ' opened above is always handed to KillConn.
            KillConn(Me._conn)
        End Try
    End Sub

    ''' <summary>
    ''' Gestore Evento Click Sulla Griglia
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _gridDati_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _gridDati.MouseDown
        Dim HTI As DataGrid.HitTestInfo
        Dim posizioneInGriglia As Integer
        Dim itemOK As Boolean
        Dim tab As DataTable
        Dim elementi As Integer

        ' Se Formato Table
        Try
            ' HitTest returns Column = -1 for points outside data cells (headers, empty
            ' background), and those clicks are ignored.
            HTI = Me._gridDati.HitTest(e.X, e.Y)
            If HTI.Column = -1 Then
                Exit Sub
            Else
                posizioneInGriglia = HTI.Row
            End If

            ' The source type is checked by its full name, so only a bound DataTable is handled
            ' and any other source is ignored.
            If Me._gridDati.DataSource.GetType.ToString = "System.Data.DataTable" Then
                ' Prendo la Tabella
                tab = CType(Me._gridDati.DataSource, DataTable)
                ' Faccio il Conteggio delle Righe Totali
                elementi = tab.Rows.Count
                ' Decido se l'elemento e' selezionato in griglia
                itemOK = posizioneInGriglia > -1 And posizioneInGriglia < elementi
                ' Valid rows are 0 to Count - 1; with 3 rows, row 3 (an empty new-row line) or -1
                ' is rejected.
                If itemOK Then

                    ' A left click only shows the read-only notice; a right click does nothing.
                    Select Case e.Button
                        Case MouseButtons.Left
                            ' CLICK NORMALE
                            Msg.Info("Griglia in sola lettura, per modificare i dati utilizzare l'apposita maschera Multifornitori", True)
                        Case MouseButtons.Right

                    End Select
                End If
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

#End Region

    Private Sub A039_ArticoliRicercaArticoliFornitori_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' The query runs at Load, after the constructor has stored the product code, so a
            ' Close issued inside QueryOnLoad ends the form while it is opening.
            Call Me.QueryOnLoad()
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
End Class
