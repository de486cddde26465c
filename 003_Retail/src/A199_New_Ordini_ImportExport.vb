' Moves one supplier order in and out of files through a Windows form. On load it reads the
' supplier's import and export settings from stored procedures. Export fetches the order rows
' through another procedure and writes them as a semicolon text file or an XML file, or, when the
' WSTGS flag is set, as AES-encrypted XML posted to a web endpoint. Import lists candidate files
' from the configured folders or from the web service, parses the clicked file into TABELLARIGHE
' for the detail grid, lets the user pick a client in a floating mini-grid, then writes all rows
' in one SQL transaction and offers to delete the source file. The _forMultiaz flag, fixed by the
' caller at construction, switches between the three-column client import and a full-row alignment
' import that carries every order field.
Imports System.IO
Imports ExcelEngine
Imports System.Xml.XPath
Imports System.ComponentModel
Imports System.Security.Cryptography
Imports System.Data.SqlClient
Imports System.Net
Imports System.Text


Public Class A199_New_Ordini_ImportExport
   Const NOMEFORM As String = "A199_New_Ordini_ImportExport"
   Const MSGPREFX As String = "XXXX"                               '** PREFISSO DEI MESSAGGI DI INFO/ERRORE/CONFERMA



#Region "DICHIARAZIONE DELLE VARIABILI"

   ''' <summary>
   ''' Rescaling helper created in the constructor; FormClosed disposes it and sets it to Nothing.
   ''' </summary>
   Dim _CLSrescaleForm As RidimensionamentoForm = Nothing

   Private _contenitoreMDI As Form = Nothing
   Private _chiamante As Form = Nothing
   Private _offsetMDIX As Decimal = Nothing
   Private _offsetMDIY As Decimal = Nothing
   ''' <summary>
   ''' FormClosing cancels every close request while this is False. _bn_esci_Click is the one place
   ''' that sets it, so the exit button, which exportOrdini also calls after a successful export, is
   ''' how the form actually closes.
   ''' </summary>
   Private _chiudi As Boolean = False
   ''' <summary>
   ''' Order identity received from the caller. It is sent as stored procedure parameters and also
   ''' appears in export file names, button captions and confirmation messages.
   ''' </summary>
   Private _codOrdine As String = ""
   Private _numOrdine As Integer = 0
   Private _codFornitore As String = ""
   Private _tipoOrdine As Byte = 0
   ''' <summary>
   ''' Replaced in Load by the stored procedure results. Each row is read for TIPOFILE (0 XML, 1
   ''' text), PERCORSO, NOME and the WSTGS flag.
   ''' </summary>
   Dim dtSettaggiImport As New DataTable("TAB")
   Dim dtSettaggiExport As New DataTable("TAB")
   ''' <summary>
   ''' Rows of importable files bound to _dgv_Lista. popolaGrigliaElencoFile builds a new instance
   ''' on every refresh and rebinds it, so the grid must not keep a reference to an older one.
   ''' </summary>
   Dim TABELLAELENCOFILES As New DataTable("ELENCOFILES")
   ''' <summary>
   ''' Rows parsed from the last clicked file. The list click handler replaces it, importOrdine and
   ''' importOrdineManuale read it, and eliminaFileImportato sets it to Nothing.
   ''' </summary>
   Dim TABELLARIGHE As New DataTable("ordine")
   ''' <summary>
   ''' These four values are passed unchanged to SP_NEW_ORDINI_IMPORT_INSERT_PRODOTTI_IN_ORDINE in
   ''' importOrdine.
   ''' </summary>
   Private _ggVenditaStatistica As Integer = 0
   Private _decimaliPrz As Integer = 0
   Private _tipoGgVenditaStatistica As Boolean = False
   Private _codiciTabacchiSoloNumerici As Boolean = False
   ''' <summary>
   ''' Full path built from the Cartella and File cells of the clicked row. It stays empty until a
   ''' file row is clicked, and _bn_Import_Click refuses to import while it is empty.
   ''' </summary>
   Private _fileSelezionato As String = String.Empty

#End Region

#Region "FUNZIONI PROPRIETARIE"
   ''' <summary>
   ''' Assigned at the end of the constructor. It chooses the detail grid layout, the import stored
   ''' procedure, the columns kept when parsing files, and whether a client must be picked.
   ''' </summary>
   Dim _forMultiaz As Boolean = False
   ''' <summary>
   ''' Encode and Decode use the UTF-8 bytes of _key and _iv as the AES key and IV. Because KeySize
   ''' and BlockSize are set to 128, each string must encode to exactly 16 bytes, or the assignment
   ''' throws inside those functions.
   ''' </summary>
   Dim _key As String = "YOUR_AES_KEY_16B"
   Dim _iv As String = "YOUR_AES_IV_16BY"


   ''' <summary>
   ''' Costruttore della form
   ''' </summary>
   Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, codOrdine As String, ByVal numeroOrdine As Integer, ByVal codFornitore As String, ByVal tipoOrdine As Byte, ByVal dtClienti As DataTable, ByVal ggVenditaStatistica As Integer, ByVal decimaliPrz As Integer, ByVal tipoGgVenditaStatistica As Boolean, ByVal codiciTabacchiSoloNumerici As Boolean, Optional ByVal forMultiaz As Boolean = False)
      'Inizializzo i componenti della form
      Try
         InitializeComponent()

         ' The grids are formatted before any DataSource is set, so the bound tables land in
         ' columns already defined by DataPropertyName.
         formattaGrigliaLista()

         ' Uses the parameter rather than the field, which is not assigned until the end of the
         ' constructor. The manual layout has 13 columns, 10 of them hidden; the normal layout
         ' shows 3.
         If forMultiaz Then
            formattaGrigliaDettaglioManuale()
         Else
            formattaGrigliaDettaglio()
         End If

         formattagrigliaClienti()

         'Setto le mie proprietà
         Me._chiamante = chiamante
         Me._contenitoreMDI = contenitoreMDI
         Me._offsetMDIX = offsetMDIX
         Me._offsetMDIY = offsetMDIY

         'Setto dimensioni e font della form
         With Me
            .Width = 561
            .Height = 704
            .Font = New Font(.Font.FontFamily, System.Convert.ToSingle(8.25D), .Font.Style)
            .Location = New System.Drawing.Point(200, 40)

            'setto il padre per l'MDI
            If Not IsNothing(._contenitoreMDI) Then
               .MdiParent = ._contenitoreMDI
            Else
               ' With no MDI container the offsets are zeroed, so the rescale helper adds only the
               ' global title and border sizes.
               ._offsetMDIX = 0
               ._offsetMDIY = 0
            End If
         End With

         'Inizializzo il ridimensionamento automatico della form
         _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 561, 704)

         'Carico le immagini nei controlli
         CaricaImmagini()

         'Carico i testi nei controlli
         CaricaTesti()

         If _VG_errMode = enErrorMode.eM_Debug Then
         End If
         ' formattagrigliaClienti expects the caller's table to have CODICE and CLIENTE columns.
         _dgv_clienti.DataSource = dtClienti
         ' Binds the still empty file list. Load replaces it through popolaGrigliaElencoFile when
         ' import settings exist.
         _dgv_Lista.DataSource = TABELLAELENCOFILES

         Me._numOrdine = numeroOrdine
         Me._codOrdine = codOrdine
         Me._codFornitore = codFornitore
         Me._tipoOrdine = tipoOrdine
         Me._ggVenditaStatistica = ggVenditaStatistica
         Me._decimaliPrz = decimaliPrz
         Me._tipoGgVenditaStatistica = tipoGgVenditaStatistica
         Me._codiciTabacchiSoloNumerici = codiciTabacchiSoloNumerici
         ' This must be assigned before Load runs, because getSettaggiForImport sends it as
         ' @importManuale.
         Me._forMultiaz = forMultiaz
      Catch ex As Exception
         ' Errors here are shown and not rethrown, so the caller still receives the form even if
         ' setup stopped partway.
         Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
      End Try
   End Sub

   ''' <summary>
   ''' Seleziono le immagini da caricare nei controlli
   ''' </summary>
   Private Sub CaricaImmagini()
      Try
         With Me


         End With
      Catch ex As Exception
         Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
      End Try
   End Sub

   ''' <summary>
   ''' Seleziono i testi da caricare nelle varie Label e Button
   ''' </summary>
   Private Sub CaricaTesti()
   End Sub

   ''' <summary>
   ''' Verifica se chiudere o meno la form
   ''' </summary>
   Private Sub A199_New_Ordini_ImportExport_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
      ' Blocks the title-bar close button and any other close request that does not come through
      ' _bn_esci_Click.
      If _chiudi = False Then
         e.Cancel = True
      End If
   End Sub

   ''' <summary>
   ''' Evento scatenato in chiusura della form
   ''' </summary>
   Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
      Try

      Catch ex As Exception
         Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
      End Try
   End Sub

   ''' <summary>
   ''' Avvengono tutte le operazioni collegate all'effettiva chiusura della form chiamante
   ''' </summary>
   Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
      Try
         ' Releases the rescale helper, then runs the application's GC cleanup. A False result is
         ' turned into an exception only so that it is reported through Msg.Err.
         _CLSrescaleForm.Dispose()
         _CLSrescaleForm = Nothing

         If Not F_Application.Clean_GC() Then
            Throw New Exception("Error on cleaning GC.")
         End If

      Catch ex As Exception
         Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
      End Try
   End Sub

   ''' <summary>
   ''' Evento scatenato in chiusura della form
   ''' </summary>
   Private Sub _bn_esci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn_esci.Click
      Try
         'Chiudo la form
         _chiudi = True
         ' _chiudi is set just before Close, so FormClosing lets this request through.
         Me.Close()

      Catch ex As Exception
         Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
      End Try
   End Sub

   ''' <summary>
   ''' ritorna true se l'oggetto passato è nulla è vuoto - è compatto settato a DBNull
   ''' </summary>
   Private Function IsNothingOrIsDBNull(ByVal obj As Object) As Boolean
      '***************************************************
      '* ritorna true se l'oggetto passato è nulla è vuoto
      '* è compatto settato a DBNull
      '* 
      '* Parametri: 
      '*  obj = oggetto da verificare
      '* 
      '* Ritorna: TRUE se l'oggetto era nulla o vuoto
      '*          FALSE altrimenti
      '* 
      '***************************************************
      Dim bRet As Boolean = False

      Try

         ' Or evaluates both tests. A Nothing reference or a DBNull value each give True.
         bRet = IsNothing(obj) Or IsDBNull(obj)

      Catch ex As Exception
         Throw ex
      End Try

      Return bRet
   End Function

   ''' <summary>
   ''' Measurement units offered in _cmbUnita. gestioneComboUnita shows the text
   ''' descrizioneEnumerazione returns for each value, while the member name, upper-cased, becomes
   ''' the UDM text (for example pezzi becomes PEZZI and KG stays KG).
   ''' </summary>
   Private Enum Unita As Integer
      <Description("CHILOGRAMMI")>
      KG = 0

      <Description("LITRI")>
      LT = 1

      <Description("PEZZI")>
      pezzi = 2

      <Description("CONFEZIONI")>
      CONF = 3

      <Description("QUINTALI")>
      Q = 4

      <Description("GRAMMI")>
      GR = 5


      <Description("CENTILITRI")>
      CL = 6


      <Description("ETTOGRAMMI")>
      HG = 7


      <Description("DECILITRI")>
      DL = 8


      <Description("ETTOLITRI")>
      HL = 9


      <Description("MILLILITRI")>
      ML = 10
   End Enum
#End Region

   Private Sub A199_New_Ordini_ImportExport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
      Try
         'Recupero la lista dei possibili settaggi per import
         dtSettaggiImport = getSettaggiForImport()
         ' getSettaggiForImport also returns an empty table after an error, so a failed query
         ' disables the import group just as missing settings do.
         If dtSettaggiImport.Rows.Count = 0 Then
            _gb_Importazione.Enabled = False
         Else
            popolaGrigliaElencoFile()
         End If


         'Recupero la lista dei possibili settaggi per export
         dtSettaggiExport = getSettaggiForExport()
         If dtSettaggiExport.Rows.Count = 0 Then
            _gb_Esportazione.Enabled = False
         Else
            ' The caption shows the order number, for example ESPORTA ORDINE N° 15 for order 15.
            _bn_Export.Text = "ESPORTA ORDINE N° " & _numOrdine
            ' With two settings rows both radio buttons are shown and neither is checked, so the
            ' user must choose. With one row only the matching button is shown and pre-checked
            ' (TIPOFILE 0 XML, 1 text). Any other count changes neither button.
            Select Case dtSettaggiExport.Rows.Count
               Case 2
                  _rbTxt.Visible = True
                  _rbXml.Visible = True
               Case 1
                  Dim rigaSelezionata() As DataRow = dtSettaggiExport.Select
                  Select Case CInt(rigaSelezionata(0)("TIPOFILE"))
                     Case 0
                        _rbXml.Visible = True
                        _rbXml.Checked = True
                     Case 1
                        _rbTxt.Visible = True
                        _rbTxt.Checked = True
                  End Select
            End Select
         End If

         ' The combo is filled and set to KG before the handler is attached, so binding and the
         ' initial selection do not rewrite the UDM column of the detail rows.
         gestioneComboUnita(Unita.KG)
         AddHandler _cmbUnita.SelectedValueChanged, AddressOf _cmbUnita_SelectedValueChanged

      Catch ex As Exception
         Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
      End Try
   End Sub

   Private Sub _bn_Export_Click(sender As Object, e As EventArgs) Handles _bn_Export.Click
      Try
         ' Declining the question ends the handler before any database call.
         If Not Msg.Question("Esportare L'ordine n° " & _numOrdine & " ?", True, 0) Then
            Exit Sub
         End If
         exportOrdini()
      Catch ex As Exception
         Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

      End Try
   End Sub

   ''' <summary>
   ''' Loads the order rows, picks the settings row that matches the checked radio button, writes or
   ''' uploads the file, reports the result and closes the form. An empty row set ends silently.
   ''' </summary>
   Private Sub exportOrdini()
      Try
         Dim denFornitore As String = String.Empty
         ' denFornitore is filled ByRef from the procedure's output parameter and becomes the last
         ' part of the file name.
         Dim dtOrdine As Object = getDatiOrdineExport(denFornitore)
         If dtOrdine.Rows.Count > 0 Then
            Dim Tipologia As String = String.Empty
            If _rbXml.Checked Then
               Tipologia = "TIPOFILE = 0"
            ElseIf _rbTxt.Checked Then
               Tipologia = "TIPOFILE = 1"
            Else
               Msg.Info("Selezionare la tipologia di esportazione!", True, 0)
               Exit Sub
            End If

            ' Selects the settings row for the chosen type. The WSTGS flag reaches CreaFileXML
            ' only, so a text export is written to disk whatever that flag says.
            Dim parametriExport() As DataRow = dtSettaggiExport.Select(Tipologia)
            Select Case CInt(parametriExport(0)("TIPOFILE"))
               Case 0
                  CreaFileXML(dtOrdine, denFornitore, CStr(parametriExport(0)("PERCORSO")), CStr(parametriExport(0)("NOME")), ".xml", CBool(parametriExport(0)("WSTGS")))
               Case 1
                  CreateFileTxt(dtOrdine, denFornitore, CStr(parametriExport(0)("PERCORSO")), CStr(parametriExport(0)("NOME")), ".txt")
            End Select
            ' The message mirrors the XML branch: a web upload has no folder to report, so only
            ' the disk case shows PERCORSO.
            If CBool(parametriExport(0)("WSTGS")) Then
               Msg.Info("Ordine Esportato con Successo", True, 0)
            Else
               Msg.Info("Ordine Esportato con Successo in: " & CStr(parametriExport(0)("PERCORSO")), True, 0)
            End If
            ' Closing goes through the exit handler so that _chiudi is set and FormClosing allows
            ' it.
            _bn_esci_Click(Nothing, Nothing)
         End If
      Catch ex As Exception
         ' Failures from the data query, the file write or the upload all arrive here, so the user
         ' sees the error and then the not-exported notice.
         Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
         Msg.Info("Ordine NON Esportato!", True, 0)
      End Try
   End Sub


#Region "GESTIONE TABELLA PARAMETRI_IMPORT_EXPORT_ORDINI"
   Private Function getSettaggiForExport() As DataTable
      Dim dt As New DataTable("TABELLA")
      Dim conn As New SqlConnection

      Try
         conn.ConnectionString = GestioneDB.CNS(0)
         conn.Open()
         Dim params() As SqlParameter
         ReDim params(2)
         params(0) = GestioneDB.GetPar__IN("@codFornitore", _codFornitore, SqlDbType.NChar, 16)
         params(1) = GestioneDB.GetPar__IN("@codazienda", AppParameters.Azienda, SqlDbType.NChar, 3)
         params(2) = GestioneDB.GetPar__IN("@azione", 0, SqlDbType.Int, 0)

         GestioneDB.FillDataTableBySPInTransazione(conn, Nothing, "SP_NEW_ORDINI_GET_DATI_FOR_EXPORT", params, dt)
      Catch ex As Exception
         Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
      Finally
         GestioneDB.KillConn(conn)
      End Try
      Return dt
   End Function

   Private Function getSettaggiForImport() As DataTable
      Dim dt As New DataTable("TABELLA")
      Dim conn As New SqlConnection

      Try
         conn.ConnectionString = GestioneDB.CNS(0)
         conn.Open()
         Dim params() As SqlParameter
         ReDim params(2)
         params(0) = GestioneDB.GetPar__IN("@codFornitore", _codFornitore, SqlDbType.NChar, 16)
         params(1) = GestioneDB.GetPar__IN("@codazienda", AppParameters.Azienda, SqlDbType.NChar, 3)
         params(2) = GestioneDB.GetPar__IN("@importManuale", _forMultiaz, SqlDbType.Bit, 0)

         GestioneDB.FillDataTableBySPInTransazione(conn, Nothing, "SP_NEW_ORDINI_GET_DATI_FOR_IMPORT", params, dt)
      Catch ex As Exception
         Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
      Finally
         GestioneDB.KillConn(conn)
      End Try
      Return dt
   End Function
#End Region

#Region "GESTIONE TABELLA NEW_ORDINI_RIGHE"
   ''' <summary>
   ''' Returns the order rows to export and passes the supplier name out through denFornitore.
   ''' Unlike the settings loaders it rethrows, leaving exportOrdini to report the failure.
   ''' </summary>
   Private Function getDatiOrdineExport(ByRef denFornitore As String) As DataTable
      Dim dt As New DataTable("ordine")
      Dim conn As New SqlConnection

      Try
         conn.ConnectionString = GestioneDB.CNS(0)
         conn.Open()
         Dim params() As SqlParameter
         ReDim params(3)
         params(0) = GestioneDB.GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
         params(1) = GestioneDB.GetPar__IN("@tipoOrdine", _tipoOrdine, SqlDbType.TinyInt, 0)
         params(2) = GestioneDB.GetPar__IN("@codFornitore", _codFornitore, SqlDbType.NChar, 16)
         params(3) = GestioneDB.GetPar_OUT("@denFornitore", "", SqlDbType.VarChar, 200)

         GestioneDB.FillDataTableBySPInTransazione(conn, Nothing, "SP_NEW_ORDINI_SELECT_RIGHE_ORDINE_FOR_EXPORT", params, dt)

         ' The output parameter is read only after the procedure has finished filling the table.
         denFornitore = CStr(params(3).Value)

      Catch ex As Exception
         Throw ex
      Finally
         GestioneDB.KillConn(conn)
      End Try

      Return dt
   End Function


   ''' <summary>
   ''' Writes one text line per order row into a file named percorso +
   ''' nome_numero_ddMMyyyy-HHmmss_denFornitore + ext. The folder is created if it is missing, and a
   ''' file with the same name is overwritten.
   ''' </summary>
   Private Sub CreateFileTxt(dtordine As DataTable, denFornitore As String, percorso As String, nome As String, ext As String)
      Try
         ' percorso is concatenated directly, so it must end with a path separator. The timestamp
         ' to the second keeps repeated exports of the same order from colliding.
         Dim ordine As String = percorso & nome & "_" & _numOrdine & "_" & Format(Now, "ddMMyyyy-HHmmss") & "_" & denFornitore & ext

         If Not System.IO.Directory.Exists(percorso) Then
            System.IO.Directory.CreateDirectory(percorso)
         End If
         ' StreamWriter with Encoding.UTF8 writes a byte-order mark; the import reads with the
         ' same encoding.
         Using stream As StreamWriter = New StreamWriter(ordine, False, System.Text.Encoding.UTF8)

            ' Each line holds 13 trimmed fields joined by ';' and ends with ';#'. The text import
            ' keeps only lines ending in '#' and reads CODICE from index 11, QTARICHIESTA from 7
            ' and UDM from 12, so this order must not change.
            For Each drRighe As DataRow In dtordine.Rows
               'get dr righe valori
               stream.WriteLine(Trim(drRighe("CODORDINE")) & ";" & Trim(drRighe("NUMEROORDINE")) & ";" & Trim(drRighe("AZIENDA")) & ";" & Trim(drRighe("DATACREAZIONE")) & ";" & Trim(drRighe("DATASPEDIZIONE")) & ";" & Trim(drRighe("CODPRODOTTO")) & ";" & Trim(drRighe("QTADAEVADERE")) & ";" & Trim(drRighe("QTARICHIESTA")) & ";" & Trim(drRighe("CODUNITA")) & ";" & Trim(drRighe("UNIVOCO")) & ";" & Trim(drRighe("CODCLIENTE")) & ";" & Trim(drRighe("CODICE")) & ";" & Trim(drRighe("UDM")) & ";#")
            Next
         End Using
      Catch ex As Exception
         Throw
      End Try
   End Sub

   ''' <summary>
   ''' Serialises the order table as XML with an inline schema. It either encrypts the XML and posts
   ''' it, when tramiteBELNEZA is set, or writes it as a local file with the same name pattern as
   ''' the text export.
   ''' </summary>
   Private Sub CreaFileXML(dtordine As DataTable, denFornitore As String, percorso As String, nome As String, ext As String, tramiteBELNEZA As Boolean)
      Try
         If tramiteBELNEZA Then
            Dim Stream2 As New System.IO.StringWriter()
            ' The schema travels with the data, so the reader's ReadXml rebuilds the table named
            ' ordine with its column types.
            dtordine.WriteXml(Stream2, XmlWriteMode.WriteSchema)
            Dim xmlMessage As String = Stream2.ToString()
            ' Encode returns base64 text, which is what gets posted.
            xmlMessage = Encode(xmlMessage)
            ' In this branch the PERCORSO setting is used as the upload URL, and the fixed word
            ' ordine replaces the NOME setting in the file name.
            sendOnWebBELNEZA(xmlMessage, percorso, "ordine", denFornitore, ext)
         Else
            dtordine.WriteXml(percorso & nome & "_" & _numOrdine & "_" & Format(Now, "ddMMyyyy-HHmmss") & "_" & denFornitore & ext, XmlWriteMode.WriteSchema)
         End If
      Catch ex As Exception
         Throw
      End Try
   End Sub

   ''' <summary>
   ''' Posts ord as a single multipart/form-data file field named userfile, then requires the server
   ''' to reply ok. Any other reply or network error reaches exportOrdini as an exception.
   ''' </summary>
   Private Sub sendOnWebBELNEZA(ord As String, url As String, nome As String, denFornitore As String, ext As String)
      Try
         Dim data() As Byte = Encoding.UTF8.GetBytes(ord)
         ' GetRandomFileName supplies a short random string used as the multipart boundary.
         Dim boundary As String = System.IO.Path.GetRandomFileName()
         Dim header As New System.Text.StringBuilder()
         Dim nomefile As String = ""

         ' The uploaded name is ProprietarioPIVA_ordine_numero_ddMMyyyy-HHmmss_denFornitore plus
         ' the extension.
         nomefile = AppParameters.ProprietarioPIVA & "_" & nome & "_" & _numOrdine & "_" & Format(Now, "ddMMyyyy-HHmmss") & "_" & denFornitore & ext

         ' Part header: opening boundary, Content-Disposition with the field and file name,
         ' content type, then a blank line that separates headers from the body.
         header.AppendLine("--" & boundary)
         header.Append("Content-Disposition: form-data; name=" & Chr(34) & "userfile" & Chr(34) & ";")
         'filename="nome_file.pdf"
         header.AppendFormat("filename=" & Chr(34) & "{0}" & Chr(34), nomefile)
         header.AppendLine()
         header.AppendLine("Content-Type: application/octet-stream")
         header.AppendLine()

         Dim headerData() As Byte = Encoding.UTF8.GetBytes(header.ToString())
         ' The closing delimiter is the boundary followed by '--' and a line break.
         Dim footerData() As Byte = Encoding.ASCII.GetBytes(vbCrLf & "--" & boundary & "--" & vbCrLf)

         Dim request As HttpWebRequest = DirectCast(WebRequest.Create(url), HttpWebRequest)
         request.ContentType = "multipart/form-data; boundary=" & boundary
         ' ContentLength must equal exactly the bytes of header, body and footer written below, or
         ' the request stream rejects the write.
         request.ContentLength = headerData.Length + data.Length + footerData.Length
         request.Method = "POST"
         ' The timeout is in milliseconds, so 30000 is 30 seconds.
         request.Timeout = 30000 '30 sec
         Using reqStream As Stream = request.GetRequestStream()
            reqStream.Write(headerData, 0, headerData.Length)
            reqStream.Write(data, 0, data.Length)
            reqStream.Write(footerData, 0, footerData.Length)
         End Using
         Dim risposta As String = ""
         Dim reader As New StreamReader(request.GetResponse().GetResponseStream())
         Using reader
            risposta = reader.ReadToEnd()
         End Using
         ' Trailing whitespace in the reply is ignored, so "ok" followed by a line break still
         ' counts as success.
         If RTrim(risposta) <> "ok" Then
            Throw New Exception("Send ko file: " & nomefile)
         End If
      Catch ex As Exception
         Throw
      End Try
   End Sub

   ''' <summary>
   ''' Encrypts the UTF-8 bytes of S with RijndaelManaged at 128-bit block and key size, which is
   ''' AES, using the library defaults of CBC mode and PKCS7 padding, and returns base64. Any
   ''' exception yields an empty string.
   ''' </summary>
   Private Function Encode(S As String) As String
      Dim ret As String = ""
      Try

         Dim rij As RijndaelManaged = New RijndaelManaged()
         rij.KeySize = 128
         rij.BlockSize = 128
         rij.Key = System.Text.Encoding.UTF8.GetBytes(_key)
         rij.IV = System.Text.Encoding.UTF8.GetBytes(_iv)
         Dim s2 As Byte() = System.Text.Encoding.UTF8.GetBytes(S)
         Dim encsb As Byte() = rij.CreateEncryptor().TransformFinalBlock(s2, 0, s2.Length)
         ret = Convert.ToBase64String(encsb)
      Catch ex As Exception
         ret = ""
      End Try
      Return ret
   End Function

   ''' <summary>
   ''' Reverses Encode: base64 to bytes, decrypt with the same key and IV, UTF-8 to text. OutByte
   ''' receives the raw decrypted bytes; any failure returns "-1", which the list click handler
   ''' treats as a read error.
   ''' </summary>
   Private Function Decode(S As String, Optional ByRef OutByte() As Byte = Nothing) As String
      Dim ret As String = ""
      Try

         Dim rij As RijndaelManaged = New RijndaelManaged()
         rij.KeySize = 128
         rij.BlockSize = 128
         rij.Key = System.Text.Encoding.UTF8.GetBytes(_key)
         rij.IV = System.Text.Encoding.UTF8.GetBytes(_iv)
         Dim s2 As Byte() = Convert.FromBase64String(S)
         Dim decsb As Byte() = rij.CreateDecryptor().TransformFinalBlock(s2, 0, s2.Length)
         OutByte = decsb
         ret = System.Text.Encoding.UTF8.GetString(decsb)
      Catch ex As Exception
         ret = "-1"

      End Try
      Return ret
   End Function

#End Region

#Region "GESTIONE GRIGLIA ELENCO FILES"
   ''' <summary>
   ''' Defines the six file-list columns. Their DataPropertyName values must match the column names
   ''' built in popolaGrigliaElencoFile, and the three hidden ones carry state the click handlers
   ''' read back by name.
   ''' </summary>
   Private Sub formattaGrigliaLista()
      Try
         'Ripulisco e formatto la griglia dei file
         With _dgv_Lista
            .Columns.Clear()
            .DefaultCellStyle.BackColor = Color.White
            .DefaultCellStyle.ForeColor = Color.Black
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.CellSelect
         End With

         'Creo le colonne del dgv (Griglia)
         Dim DG_TXT_FILE As New System.Windows.Forms.DataGridViewTextBoxColumn
         With DG_TXT_FILE
            .Visible = True
            .HeaderText = "File"
            .DataPropertyName = "File"
            .Name = "File"
            .Width = 350
            .HeaderCell.Style.ForeColor = Color.SteelBlue
            .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .ReadOnly = True
            .ValueType = GetType(String)
         End With
         Dim DG_TXT_CLIENTI As New System.Windows.Forms.DataGridViewTextBoxColumn
         With DG_TXT_CLIENTI
            .Visible = True
            .HeaderText = "Cliente"
            .DataPropertyName = "Cliente"
            .Name = "Cliente"
            .Width = 150
            .HeaderCell.Style.ForeColor = Color.SteelBlue
            .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .CellTemplate.Style.Format = ""
            .ReadOnly = True
            .ValueType = GetType(String)
         End With

         Dim DG_CARTELLA As New System.Windows.Forms.DataGridViewTextBoxColumn
         With DG_CARTELLA
            .Visible = True
            .HeaderText = "Cartella"
            .DataPropertyName = "Cartella"
            .Name = "Cartella"
            .Width = 200
            .HeaderCell.Style.ForeColor = Color.SteelBlue
            .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .CellTemplate.Style.Format = ""
            .ReadOnly = True
            .ValueType = GetType(String)
         End With

         ' Holds the WSTGS flag as the text True or False; the handlers turn it back with CBool to
         ' choose between web and disk.
         Dim DG_Belneza As New System.Windows.Forms.DataGridViewTextBoxColumn
         With DG_Belneza
            .Visible = False
            .HeaderText = "Belneza"
            .DataPropertyName = "Belneza"
            .Name = "Belneza"
            .Width = .MinimumWidth
            .HeaderCell.Style.ForeColor = Color.SteelBlue
            .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .CellTemplate.Style.Format = ""
            .ReadOnly = True
            .ValueType = GetType(String)
         End With

         Dim DG_TIPO_FILE As New System.Windows.Forms.DataGridViewTextBoxColumn
         With DG_TIPO_FILE
            .Visible = False
            .HeaderText = "TipoFile"
            .DataPropertyName = "TipoFile"
            .Name = "TipoFile"
            .Width = .MinimumWidth
            .HeaderCell.Style.ForeColor = Color.SteelBlue
            .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .CellTemplate.Style.Format = ""
            .ReadOnly = True
            .ValueType = GetType(Integer)
         End With
         ' Filled with the client code chosen in the mini-grid. An empty string means no client
         ' yet and blocks the normal import.
         Dim DG_CODCLIENTE As New System.Windows.Forms.DataGridViewTextBoxColumn
         With DG_CODCLIENTE
            .Visible = False
            .HeaderText = ""
            .DataPropertyName = "codCliente"
            .Name = "codCliente"
            .Width = .MinimumWidth
            .HeaderCell.Style.ForeColor = Color.SteelBlue
            .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .CellTemplate.Style.Format = ""
            .ReadOnly = True
            .ValueType = GetType(String)
         End With

         _dgv_Lista.Columns.Add(DG_TXT_FILE)
         _dgv_Lista.Columns.Add(DG_TXT_CLIENTI)
         _dgv_Lista.Columns.Add(DG_CARTELLA)
         _dgv_Lista.Columns.Add(DG_Belneza)
         _dgv_Lista.Columns.Add(DG_TIPO_FILE)
         _dgv_Lista.Columns.Add(DG_CODCLIENTE)

         'Imposto il comportamento dell'ordinamento, che di default sto scegliendo a livello globale tramite questa istruzione
         'ma poi lo potrò comunque modificare colonna per colonna
         For Each colonna As DataGridViewColumn In _dgv_Lista.Columns
            ' Sorting is switched off, so the order on screen is the File ascending order set in
            ' popolaGrigliaElencoFile.
            colonna.SortMode = DataGridViewColumnSortMode.NotSortable
         Next

      Catch ex As Exception
         Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
      End Try
   End Sub

   ''' <summary>
   ''' Three-column detail layout used by the normal import, matching the CODICE, QTARICHIESTA and
   ''' UDM columns that the file parsers keep when _forMultiaz is False.
   ''' </summary>
   Private Sub formattaGrigliaDettaglio()
      Try
         'Ripulisco e formatto la griglia di dettaglio
         With _dgv_Dettaglio
            .Columns.Clear()
            .DefaultCellStyle.BackColor = Color.White
            .DefaultCellStyle.ForeColor = Color.Black
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.CellSelect
         End With

         'Creo le colonne del dgv (Griglia)

         Dim DG_CODICE As New System.Windows.Forms.DataGridViewTextBoxColumn
         With DG_CODICE
            .Visible = True
            .HeaderText = "Codice"
            .DataPropertyName = "CODICE"
            .Name = "CODICE"
            .Width = 100
            .HeaderCell.Style.ForeColor = Color.SteelBlue
            .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .ReadOnly = True
            .ValueType = GetType(String)
         End With

         Dim DG_QTARICHIESTA As New System.Windows.Forms.DataGridViewTextBoxColumn
         With DG_QTARICHIESTA
            .Visible = True
            .HeaderText = "Qta"
            .DataPropertyName = "QTARICHIESTA"
            .Name = "QTARICHIESTA"
            .Width = 100
            .HeaderCell.Style.ForeColor = Color.SteelBlue
            .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .ReadOnly = True
            .ValueType = GetType(Decimal)
            ' Shows up to nine decimals and drops trailing zeros, so 1.500000000 displays as 1.5
            ' and 2 as 2.
            .DefaultCellStyle.Format = "0.#########"
         End With

         Dim DG_UDM As New System.Windows.Forms.DataGridViewTextBoxColumn
         With DG_UDM
            .Visible = True
            .HeaderText = "Udm"
            .DataPropertyName = "UDM"
            .Name = "UDM"
            .Width = 50
            .HeaderCell.Style.ForeColor = Color.SteelBlue
            .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .CellTemplate.Style.Format = ""
            .ReadOnly = True
            .ValueType = GetType(String)
         End With
         Dim DG_udmCode As New System.Windows.Forms.DataGridViewTextBoxColumn
         With DG_udmCode
            .Visible = False
            .HeaderText = "udmCode"
            .DataPropertyName = "udmCode"
            .Name = "udmCode"
            .Width = .MinimumWidth
            .HeaderCell.Style.ForeColor = Color.SteelBlue
            .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .CellTemplate.Style.Format = ""
            .ReadOnly = True
            .ValueType = GetType(Byte)
         End With

         _dgv_Dettaglio.Columns.Add(DG_CODICE)
         _dgv_Dettaglio.Columns.Add(DG_QTARICHIESTA)
         _dgv_Dettaglio.Columns.Add(DG_UDM)

         'Imposto il comportamento dell'ordinamento, che di default sto scegliendo a livello globale tramite questa istruzione
         'ma poi lo potrò comunque modificare colonna per colonna
         For Each colonna As DataGridViewColumn In _dgv_Dettaglio.Columns
            colonna.SortMode = DataGridViewColumnSortMode.NotSortable
         Next

      Catch ex As Exception
         Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
      End Try
   End Sub

   ''' <summary>
   ''' Detail layout for the manual import. The three visible columns match the normal layout, and
   ''' ten hidden columns carry every field importOrdineManuale sends to the database.
   ''' </summary>
   Private Sub formattaGrigliaDettaglioManuale()
      Try
         'Ripulisco e formatto la griglia di dettaglio
         With _dgv_Dettaglio
            .Columns.Clear()
            .DefaultCellStyle.BackColor = Color.White
            .DefaultCellStyle.ForeColor = Color.Black
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.CellSelect
         End With

         'Creo le colonne del dgv (Griglia)

         Dim DG_CODICE As New System.Windows.Forms.DataGridViewTextBoxColumn
         With DG_CODICE
            .Visible = True
            .HeaderText = "Codice"
            .DataPropertyName = "CODICE"
            .Name = "CODICE"
            .Width = 100
            .HeaderCell.Style.ForeColor = Color.SteelBlue
            .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .ReadOnly = True
            .ValueType = GetType(String)
         End With

         Dim DG_QTARICHIESTA As New System.Windows.Forms.DataGridViewTextBoxColumn
         With DG_QTARICHIESTA
            .Visible = True
            .HeaderText = "Qta"
            .DataPropertyName = "QTARICHIESTA"
            .Name = "QTARICHIESTA"
            .Width = 100
            .HeaderCell.Style.ForeColor = Color.SteelBlue
            .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .ReadOnly = True
            .ValueType = GetType(Decimal)
            .DefaultCellStyle.Format = "0.#########"
         End With

         Dim DG_UDM As New System.Windows.Forms.DataGridViewTextBoxColumn
         With DG_UDM
            .Visible = True
            .HeaderText = "Udm"
            .DataPropertyName = "UDM"
            .Name = "UDM"
            .Width = 50
            .HeaderCell.Style.ForeColor = Color.SteelBlue
            .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .CellTemplate.Style.Format = ""
            .ReadOnly = True
            .ValueType = GetType(String)
         End With

         Dim DG_NUMEROORDINE As New System.Windows.Forms.DataGridViewTextBoxColumn
         With DG_NUMEROORDINE
            .Visible = False
            .HeaderText = "Numero"
            .DataPropertyName = "NUMEROORDINE"
            .Name = "NUMEROORDINE"
            .Width = 100
            .HeaderCell.Style.ForeColor = Color.SteelBlue
            .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .ReadOnly = True
            .ValueType = GetType(Integer)
         End With
         Dim DG_CODORDINE As New System.Windows.Forms.DataGridViewTextBoxColumn
         With DG_CODORDINE
            .Visible = False
            .HeaderText = "CODORDINE"
            .DataPropertyName = "CODORDINE"
            .Name = "CODORDINE"
            .Width = 100
            .HeaderCell.Style.ForeColor = Color.SteelBlue
            .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .ReadOnly = True
            .ValueType = GetType(String)
         End With
         Dim DG_AZIENDA As New System.Windows.Forms.DataGridViewTextBoxColumn
         With DG_AZIENDA
            .Visible = False
            .HeaderText = "AZIENDA"
            .DataPropertyName = "AZIENDA"
            .Name = "AZIENDA"
            .Width = 50
            .HeaderCell.Style.ForeColor = Color.SteelBlue
            .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .CellTemplate.Style.Format = ""
            .ReadOnly = True
            .ValueType = GetType(String)
         End With
         Dim DG_DATACREAZIONE As New System.Windows.Forms.DataGridViewTextBoxColumn
         With DG_DATACREAZIONE
            .Visible = False
            .HeaderText = "DATACREAZIONE"
            .DataPropertyName = "DATACREAZIONE"
            .Name = "DATACREAZIONE"
            .Width = 50
            .HeaderCell.Style.ForeColor = Color.SteelBlue
            .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .CellTemplate.Style.Format = ""
            .ReadOnly = True
            .ValueType = GetType(DateTime)
         End With
         Dim DG_DATASPEDIZIONE As New System.Windows.Forms.DataGridViewTextBoxColumn
         With DG_DATASPEDIZIONE
            .Visible = False
            .HeaderText = "DATASPEDIZIONE"
            .DataPropertyName = "DATASPEDIZIONE"
            .Name = "DATASPEDIZIONE"
            .Width = 50
            .HeaderCell.Style.ForeColor = Color.SteelBlue
            .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .CellTemplate.Style.Format = ""
            .ReadOnly = True
            .ValueType = GetType(DateTime)
         End With
         Dim DG_CODPRODOTTO As New System.Windows.Forms.DataGridViewTextBoxColumn
         With DG_CODPRODOTTO
            .Visible = False
            .HeaderText = "CODPRODOTTO"
            .DataPropertyName = "CODPRODOTTO"
            .Name = "CODPRODOTTO"
            .Width = 50
            .HeaderCell.Style.ForeColor = Color.SteelBlue
            .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .CellTemplate.Style.Format = ""
            .ReadOnly = True
            .ValueType = GetType(String)
         End With
         Dim DG_QTADAEVADERE As New System.Windows.Forms.DataGridViewTextBoxColumn
         With DG_QTADAEVADERE
            .Visible = False
            .HeaderText = "Qta"
            .DataPropertyName = "QTADAEVADERE"
            .Name = "QTADAEVADERE"
            .Width = 100
            .HeaderCell.Style.ForeColor = Color.SteelBlue
            .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .ReadOnly = True
            .ValueType = GetType(Decimal)
            .DefaultCellStyle.Format = "0.#########"
         End With

         Dim DG_codUnita As New System.Windows.Forms.DataGridViewTextBoxColumn
         With DG_codUnita
            .Visible = False
            .HeaderText = "CodUnita"
            .DataPropertyName = "CODUNITA"
            .Name = "CODUNITA"
            .Width = 100
            .HeaderCell.Style.ForeColor = Color.SteelBlue
            .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .ReadOnly = True

         End With
         Dim DG_UNIVOCO As New System.Windows.Forms.DataGridViewTextBoxColumn
         With DG_UNIVOCO
            .Visible = False
            .HeaderText = "UNIVOCO"
            .DataPropertyName = "UNIVOCO"
            .Name = "UNIVOCO"
            .Width = 100
            .HeaderCell.Style.ForeColor = Color.SteelBlue
            .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .ReadOnly = True
         End With

         Dim DG_codcliente As New System.Windows.Forms.DataGridViewTextBoxColumn
         With DG_codcliente
            .Visible = False
            .HeaderText = "CODCLIENTE"
            .DataPropertyName = "CODCLIENTE"
            .Name = "CODCLIENTE"
            .Width = 100
            .HeaderCell.Style.ForeColor = Color.SteelBlue
            .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .ReadOnly = True
         End With

         _dgv_Dettaglio.Columns.Add(DG_CODICE)
         _dgv_Dettaglio.Columns.Add(DG_QTARICHIESTA)
         _dgv_Dettaglio.Columns.Add(DG_UDM)
         _dgv_Dettaglio.Columns.Add(DG_NUMEROORDINE)
         _dgv_Dettaglio.Columns.Add(DG_CODORDINE)
         _dgv_Dettaglio.Columns.Add(DG_AZIENDA)
         _dgv_Dettaglio.Columns.Add(DG_DATACREAZIONE)
         _dgv_Dettaglio.Columns.Add(DG_DATASPEDIZIONE)
         _dgv_Dettaglio.Columns.Add(DG_CODPRODOTTO)
         _dgv_Dettaglio.Columns.Add(DG_QTADAEVADERE)
         _dgv_Dettaglio.Columns.Add(DG_codUnita)
         _dgv_Dettaglio.Columns.Add(DG_UNIVOCO)
         _dgv_Dettaglio.Columns.Add(DG_codcliente)
         'Imposto il comportamento dell'ordinamento, che di default sto scegliendo a livello globale tramite questa istruzione
         'ma poi lo potrò comunque modificare colonna per colonna
         For Each colonna As DataGridViewColumn In _dgv_Dettaglio.Columns
            colonna.SortMode = DataGridViewColumnSortMode.NotSortable
         Next

      Catch ex As Exception
         Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
      End Try
   End Sub

   ''' <summary>
   ''' Floating client picker. Headers are hidden and whole rows are selected, so a click anywhere
   ''' in a row picks that client, and the hidden CODICE column supplies the code written back to
   ''' the list.
   ''' </summary>
   Private Sub formattagrigliaClienti()
      Try
         ' pulisco griglia clienti 
         With _dgv_clienti
            .RowHeadersVisible = False
            .ColumnHeadersVisible = False
            .Columns.Clear()
            .DefaultCellStyle.BackColor = Color.White
            .DefaultCellStyle.ForeColor = Color.Black
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect

         End With

         Dim DG_CODICE As New System.Windows.Forms.DataGridViewTextBoxColumn
         With DG_CODICE
            .Visible = False
            .HeaderText = ""
            .DataPropertyName = "CODICE"
            .Name = "CODICE"
            .Width = .MinimumWidth
            .HeaderCell.Style.ForeColor = Color.SteelBlue
            .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .CellTemplate.Style.Format = ""
            .ReadOnly = True
            .ValueType = GetType(String)
         End With

         Dim DG_CLIENTE As New System.Windows.Forms.DataGridViewTextBoxColumn
         With DG_CLIENTE
            .Visible = True
            .HeaderText = "CLIENTE"
            .DataPropertyName = "CLIENTE"
            .Name = "CLIENTE"
            .Width = 150
            .HeaderCell.Style.ForeColor = Color.SteelBlue
            .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .CellTemplate.Style.Format = ""
            .ReadOnly = True
            .ValueType = GetType(String)
         End With

         _dgv_clienti.Columns.Add(DG_CODICE)
         _dgv_clienti.Columns.Add(DG_CLIENTE)
         'Imposto il comportamento dell'ordinamento, che di default sto scegliendo a livello globale tramite questa istruzione
         'ma poi lo potrò comunque modificare colonna per colonna
         For Each colonna As DataGridViewColumn In _dgv_clienti.Columns
            colonna.SortMode = DataGridViewColumnSortMode.NotSortable
         Next
      Catch ex As Exception
         Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
      End Try

   End Sub

   ''' <summary>
   ''' Requires a clicked file with at least one parsed row. For the normal import it also needs a
   ''' client on the current list row and a confirmation, then it runs the matching import and
   ''' offers to delete the source file.
   ''' </summary>
   Private Sub _bn_Import_Click(sender As Object, e As EventArgs) Handles _bn_Import.Click
      Try
         If _fileSelezionato = String.Empty Then
            Msg.Info("Selezionare Il file da Importare!", True, 0)
            Exit Sub
         End If
         If TABELLARIGHE.Rows.Count > 0 Then

            ' The manual import skips both checks because every row carries its own CODCLIENTE.
            If Not _forMultiaz Then
               'Controllo che sia stato selezionato un cliente
               If _dgv_Lista("codCliente", _dgv_Lista.CurrentCell.RowIndex).Value = String.Empty Then
                  Msg.Info("Selezionare un Cliente per il File!", True, 0)
                  Exit Sub
               End If
               If Not Msg.Question("Importare il contenuto del File Nell'Ordine Selezionato?" & vbNewLine & "Operazione Irreversibile, CONTINUARE?", True, 0) Then
                  Exit Sub
               End If
            End If

            If _forMultiaz Then
               importOrdineManuale()
            Else
               importOrdine()
            End If
            ' The deletion offer is reached only when the import returned normally; an exception
            ' jumps to the catch and the file is kept.
            If Msg.Question("Eliminare Definitivamente il File Importato?", True, 0) Then
               eliminaFileImportato()
            End If
         End If
      Catch ex As Exception
         Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

      End Try
   End Sub

   ''' <summary>
   ''' Stages every parsed row through one procedure and then moves the staged products into the
   ''' order through a second one, all in one transaction.
   ''' </summary>
   Private Sub importOrdine()
      Dim myConn As New SqlConnection
      Dim myTrans As SqlTransaction = Nothing

      Try
         myConn.ConnectionString = GestioneDB.CNS(0)
         myConn.Open()
         ' Both procedures share this transaction; nothing is committed until the final insert
         ' succeeds.
         myTrans = myConn.BeginTransaction(IsolationLevel.ReadUncommitted)

         Dim params() As SqlParameter
         ReDim params(6)

         ' Every row gets the same client code, read from the list row current at click time, and
         ' the same order and workstation codes.
         For Each riga As DataRow In TABELLARIGHE.Rows
            params(0) = GestioneDB.GetPar__IN("@codArtFornitore", CStr(riga("CODICE")), SqlDbType.NChar, 16)
            params(1) = GestioneDB.GetParDecimal__IN("@qta", CDec(riga("QTARICHIESTA")), 18, 9, 0)
            params(2) = GestioneDB.GetPar__IN("@udmR", CStr(riga("UDM")), SqlDbType.NVarChar, 5)
            params(3) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
            params(4) = GestioneDB.GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
            params(5) = GestioneDB.GetPar__IN("@codCliente", CStr(_dgv_Lista("codCliente", _dgv_Lista.CurrentCell.RowIndex).Value), SqlDbType.NChar, 16)
            ' Always sent as False from this path.
            params(6) = GestioneDB.GetPar__IN("@codArtFornitoreConformeBELNEZA", False, SqlDbType.Bit, 0)

            GestioneDB.EseguiSPInTransazione(myConn, myTrans, "SP_NEW_ORDINI_POPOLA_TABELLA_FOR_IMPORT", params, 0)
         Next
         ' ReDim without Preserve discards the staging parameters before the ten parameters of the
         ' final insert are built.
         ReDim params(9)
         params(0) = GestioneDB.GetPar__IN("@keyaz", AppParameters.Azienda, SqlDbType.NChar, 3)
         params(1) = GestioneDB.GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
         params(2) = GestioneDB.GetPar__IN("@codfornitore", _codFornitore, SqlDbType.NChar, 16)
         params(3) = GestioneDB.GetPar__IN("@codOperatore", Operatore._codice, SqlDbType.NChar, 16)
         params(4) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
         params(5) = GestioneDB.GetPar__IN("@ggStatistica", _ggVenditaStatistica, SqlDbType.Int, 0)
         params(6) = GestioneDB.GetPar__IN("@decimali", _decimaliPrz, SqlDbType.Int, 0)
         params(7) = GestioneDB.GetPar__IN("@tipoGgStatistica", _tipoGgVenditaStatistica, SqlDbType.Bit, 0)
         params(8) = GestioneDB.GetPar__IN("@controlloCodiceFornitoreNumerico", _codiciTabacchiSoloNumerici, SqlDbType.Bit, 0)
         params(9) = GestioneDB.GetPar__IN("@tipoOrdine", _tipoOrdine, SqlDbType.TinyInt, 0)
         GestioneDB.EseguiSPInTransazione(myConn, myTrans, "SP_NEW_ORDINI_IMPORT_INSERT_PRODOTTI_IN_ORDINE", params, 0)

         ' A failure in any row or in the final insert rolls back all of them, so the order never
         ' holds a partial import.
         myTrans.Commit()

      Catch ex As Exception
         If Not IsNothing(myTrans) Then
            myTrans.Rollback()
         End If
         ' Rethrown so that _bn_Import_Click shows the error and skips the deletion offer.
         Throw ex
      Finally
         myTrans = Nothing
         GestioneDB.KillConn(myConn)
      End Try
   End Sub

   ''' <summary>
   ''' Sends each parsed row as a complete order line, with its own order code, company, dates,
   ''' quantities and client, to the alignment procedure, all inside one transaction.
   ''' </summary>
   Private Sub importOrdineManuale()
      Dim myConn As New SqlConnection
      Dim myTrans As SqlTransaction = Nothing

      Try
         myConn.ConnectionString = GestioneDB.CNS(0)
         myConn.Open()
         myTrans = myConn.BeginTransaction(IsolationLevel.ReadUncommitted)

         For Each riga As DataRow In TABELLARIGHE.Rows
            ' A new parameter array per row. In-progress and total delivered quantities start at
            ' 0, and the modified and deleted flags at 0.
            Dim params(14) As SqlParameter
            params(0) = GestioneDB.GetPar__IN("@codordine", riga("CODORDINE"), SqlDbType.NChar, 16)
            params(1) = GestioneDB.GetPar__IN("@numeroordine", riga("NUMEROORDINE"), SqlDbType.Int, 0)
            params(2) = GestioneDB.GetPar__IN("@codazienda", riga("AZIENDA"), SqlDbType.NChar, 16)
            params(3) = GestioneDB.GetPar__IN("@datacreazione", riga("DATACREAZIONE"), SqlDbType.SmallDateTime, 0)
            params(4) = GestioneDB.GetPar__IN("@dataspedizione", riga("DATASPEDIZIONE"), SqlDbType.SmallDateTime, 0)
            params(5) = GestioneDB.GetPar__IN("@codprodotto", riga("CODPRODOTTO"), SqlDbType.NChar, 16)
            params(6) = GestioneDB.GetParDecimal__IN("@qtarichiesta", CDec(riga("QTARICHIESTA")), 18, 9, 0)
            params(7) = GestioneDB.GetPar__IN("@codunita", riga("CODUNITA"), SqlDbType.TinyInt, 0)
            params(8) = GestioneDB.GetParDecimal__IN("@qtaInEvasione", 0D, 18, 9, 0)
            params(9) = GestioneDB.GetParDecimal__IN("@qtadaEvadere", CDec(riga("QTADAEVADERE")), 18, 9, 0)
            params(10) = GestioneDB.GetParDecimal__IN("@totQtaEvasa", 0D, 18, 9, 0)
            params(11) = GestioneDB.GetPar__IN("@modificato", 0, SqlDbType.Bit, 0)
            params(12) = GestioneDB.GetPar__IN("@eliminato", 0, SqlDbType.Bit, 0)
            params(13) = GestioneDB.GetPar__IN("@UNIVOCO", riga("UNIVOCO"), SqlDbType.NChar, 16)
            params(14) = GestioneDB.GetPar__IN("@CLIENTE", riga("CODCLIENTE"), SqlDbType.NChar, 16)

            GestioneDB.EseguiSPInTransazione(myConn, myTrans, "SP_MULTIAZ_INSERT_ORDINI_SPEDITI_FOR_ALIGNMENT", params, 0)
         Next

         myTrans.Commit()

      Catch ex As Exception
         If Not IsNothing(myTrans) Then
            myTrans.Rollback()
         End If
         Throw ex
      Finally
         myTrans = Nothing
         GestioneDB.KillConn(myConn)
      End Try
   End Sub

   Private Sub popolaGrigliaElencoFile()
      Try
         ' A new table rather than cleared rows, so the grid is rebound below to the fresh
         ' instance.
         TABELLAELENCOFILES = New DataTable("ELENCOFILES")
         Dim dtstat1 As New DataTable("ELENCOFILES")
         ' Columns.Add with only a name creates String columns, so TipoFile and Belneza are stored
         ' as text here.
         dtstat1.Columns.Add("File")
         dtstat1.Columns.Add("Cliente")
         dtstat1.Columns.Add("Cartella")
         dtstat1.Columns.Add("Belneza")
         dtstat1.Columns.Add("TipoFile")
         dtstat1.Columns.Add("codCliente")


         For Each riga As DataRow In dtSettaggiImport.Rows
            ' A settings row with WSTGS set asks the web service for its file list instead of
            ' scanning a folder.
            If CBool(riga("WSTGS")) Then
               Dim jsonOrdini As String = getListaFileWsBELNEZA()
               ' "errore" is the sentinel getListaFileWsBELNEZA returns on failure; that settings
               ' row is skipped and the others still load.
               If jsonOrdini = "errore" Then
                  Msg.Err("Errore nel reperimento della lista File in WSTGS!", True, 0)
                  Continue For
               End If
               Dim dtordini As DataTable
               ' The reply is parsed as XML; the rows of its table named data give the file names
               ' from their first column. A Nothing result adds no rows.
               dtordini = GetDataTableByXmlString(jsonOrdini, "data")
               If Not IsNothing(dtordini) Then
                  For Each rigaOrd As DataRow In dtordini.Rows
                     ' Cartella gets a fixed label in place of a folder, and Belneza gets the text
                     ' True, which later routes reading and deleting to the web service.
                     dtstat1.Rows.Add(CStr(rigaOrd(0)), "Imposta Cliente", "Web BELNEZA", CStr(riga("WSTGS")), CInt(riga("TIPOFILE")), String.Empty)
                  Next
               End If
            Else
               ' TIPOFILE 0 scans for .xml files; TIPOFILE 1 scans for .txt and then .csv files. A
               ' missing folder makes GetFiles throw, which stops the whole refresh at the outer
               ' catch.
               Select Case CInt(riga("TIPOFILE"))
                  Case 0
                     Dim ArrayFile() As String = Directory.GetFiles(CStr(riga("PERCORSO")), "*.xml")
                     For Each nomeFile As String In ArrayFile
                        dtstat1.Rows.Add(Path.GetFileName(nomeFile), "Imposta Cliente", CStr(riga("PERCORSO")), CStr(riga("WSTGS")), CInt(riga("TIPOFILE")), String.Empty)
                     Next
                  Case 1
                     Dim ArrayFile() As String = Directory.GetFiles(CStr(riga("PERCORSO")), "*.txt")
                     For Each nomeFile As String In ArrayFile
                        dtstat1.Rows.Add(Path.GetFileName(nomeFile), "Imposta Cliente", CStr(riga("PERCORSO")), CStr(riga("WSTGS")), CInt(riga("TIPOFILE")), String.Empty)
                     Next
                     ArrayFile = Directory.GetFiles(CStr(riga("PERCORSO")), "*.csv")
                     For Each nomeFile As String In ArrayFile
                        dtstat1.Rows.Add(Path.GetFileName(nomeFile), "Imposta Cliente", CStr(riga("PERCORSO")), CStr(riga("WSTGS")), CInt(riga("TIPOFILE")), String.Empty)
                     Next
               End Select
            End If
         Next

         TABELLAELENCOFILES.Columns.Add("File")
         TABELLAELENCOFILES.Columns.Add("Cliente")
         TABELLAELENCOFILES.Columns.Add("Cartella")
         TABELLAELENCOFILES.Columns.Add("Belneza")
         TABELLAELENCOFILES.Columns.Add("TipoFile")
         TABELLAELENCOFILES.Columns.Add("codCliente")
         Dim query() As DataRow
         ' An empty filter with the sort File asc returns every collected row ordered by file
         ' name; ImportRow copies each into the bound table in that order.
         query = dtstat1.Select("", "File asc")
         For Each riga2 As DataRow In query
            TABELLAELENCOFILES.ImportRow(riga2)
         Next

         _dgv_Lista.DataSource = TABELLAELENCOFILES
         ' Clears the default selection so no file appears chosen until the user clicks one.
         _dgv_Lista.ClearSelection()
      Catch ex As Exception
         Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
      End Try
   End Sub

   ''' <summary>
   ''' A click on the Cliente column opens the client picker. A click on any other column selects
   ''' that row's file, parses it into TABELLARIGHE and shows it in the detail grid.
   ''' </summary>
   Private Sub _dgv_Lista_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles _dgv_Lista.CellMouseUp
      Try
         ' Header clicks have index -1 and are ignored.
         If e.RowIndex = -1 OrElse e.ColumnIndex = -1 OrElse TypeOf _dgv_Lista.Columns(e.ColumnIndex) Is DataGridViewButtonColumn Then
            Exit Sub
         End If

         ' The column is taken from CurrentCell, which the grid has already moved to the clicked
         ' cell by mouse-up.
         Dim columnProperty As String = _dgv_Lista.Columns(_dgv_Lista.CurrentCell.ColumnIndex).DataPropertyName

         Select Case columnProperty
            'Caso Cliente
            Case "Cliente"
               'Richiamo la funzione che mi gestisce la mini griglia
               gestioneMiniGriglie(_dgv_Lista, _dgv_clienti)
            Case Else

               _dgv_clienti.Visible = False
               'Quando fa il click seleziono l'ordine e riempio la griglia di destra dove mostro prodotti, quantita e udm della riga selezionata
               _fileSelezionato = _dgv_Lista("Cartella", _dgv_Lista.CurrentCell.RowIndex).Value & _dgv_Lista("File", _dgv_Lista.CurrentCell.RowIndex).Value
               TABELLARIGHE = New DataTable("ordine")
               ' Shows the 1-based position of the row, so the first row reads IMPORTA FILE N° 1.
               _bn_Import.Text = "IMPORTA FILE N° " & _dgv_Lista.CurrentRow.Index + 1
               If CBool(_dgv_Lista("Belneza", _dgv_Lista.CurrentCell.RowIndex).Value) Then
                  ' "errore" means the download failed and "-1" means decryption failed.
                  Dim Ordine As String = readFile(_dgv_Lista("File", _dgv_Lista.CurrentCell.RowIndex).Value)
                  If Ordine = "errore" OrElse Ordine = "-1" Then
                     Msg.Err("Errore nel reperimento del contenuto del File in WSTGS!", True, 0)
                     Exit Sub
                  End If

                  ' The decrypted XML is read with its own schema; these rows get no quantity
                  ' scaling or date conversion.
                  TABELLARIGHE.ReadXml(New System.IO.StringReader(Ordine))
               Else

                  Select Case CInt(_dgv_Lista("TipoFile", _dgv_Lista.CurrentCell.RowIndex).Value)
                     Case 0
                        Dim tabellaLetta As New DataTable("ordine")
                        ' Local XML is read into a scratch table first so its column types can be
                        ' changed on an empty copy.
                        tabellaLetta.ReadXml(_fileSelezionato)
                        ' Clone copies only the structure, and DataType can be changed only while
                        ' a column has no rows.
                        TABELLARIGHE = tabellaLetta.Clone
                        With TABELLARIGHE
                           .Columns("QTARICHIESTA").DataType = GetType(Decimal)
                           .Columns("NUMEROORDINE").DataType = GetType(Integer)
                           .Columns("DATACREAZIONE").DataType = GetType(DateTime)
                           .Columns("DATASPEDIZIONE").DataType = GetType(DateTime)
                           .Columns("QTADAEVADERE").DataType = GetType(Decimal)
                           .Columns("CODUNITA").DataType = GetType(Byte)
                        End With
                        Dim newriga As DataRow
                        Dim dataConv As DateTime
                        Dim dataConvSped As DateTime
                        For Each riga As DataRow In tabellaLetta.Rows
                           newriga = TABELLARIGHE.NewRow()
                           newriga("CODICE") = riga("CODICE")
                           ' File quantities are integers scaled by 10^9, so 1500000000 becomes
                           ' 1.5.
                           newriga("QTARICHIESTA") = CDec(riga("QTARICHIESTA")) / 1000000000
                           newriga("UDM") = riga("UDM")

                           newriga("NUMEROORDINE") = CInt(riga("NUMEROORDINE"))
                           newriga("CODORDINE") = riga("CODORDINE")
                           newriga("AZIENDA") = riga("AZIENDA")
                           ' Fourteen zeros mean no date and become DBNull.
                           If riga("DATACREAZIONE") = "00000000000000" Then
                              newriga("DATACREAZIONE") = DBNull.Value
                           Else

                              ' The text is ddMMyyyyHHmmss: characters 0-1 day, 2-3 month, 4-7
                              ' year, 8-9 hour, 10-11 minute, 12-13 second.
                              Dim annoDataCreazione As Integer = CInt(riga("DATACREAZIONE").Substring(4, 4))
                              Dim meseDataCreazione As Integer = CInt(riga("DATACREAZIONE").Substring(2, 2))
                              Dim giornoDataCreazione As Integer = CInt(riga("DATACREAZIONE").Substring(0, 2))

                              Dim oraData As Integer = CInt(riga("DATACREAZIONE").Substring(8, 2))
                              Dim minutiData As Integer = CInt(riga("DATACREAZIONE").Substring(10, 2))

                              Dim secondiData As Integer = CInt(riga("DATACREAZIONE").Substring(12, 2))
                              dataConv = New DateTime(annoDataCreazione, meseDataCreazione, giornoDataCreazione, oraData, minutiData, secondiData)
                              newriga("DATACREAZIONE") = dataConv
                           End If
                           If riga("DATASPEDIZIONE") = "00000000000000" Then
                              newriga("DATASPEDIZIONE") = DBNull.Value
                           Else

                              Dim annoDataConSped As Integer = CInt(riga("DATASPEDIZIONE").Substring(4, 4))
                              Dim meseDataConSped As Integer = CInt(riga("DATASPEDIZIONE").Substring(2, 2))
                              Dim giornoDataConSped As Integer = CInt(riga("DATASPEDIZIONE").Substring(0, 2))

                              Dim oraDataSped As Integer = CInt(riga("DATASPEDIZIONE").Substring(8, 2))
                              Dim minutiDataSped As Integer = CInt(riga("DATASPEDIZIONE").Substring(10, 2))

                              Dim secondiDataSped As Integer = CInt(riga("DATASPEDIZIONE").Substring(12, 2))
                              dataConvSped = New DateTime(annoDataConSped, meseDataConSped, giornoDataConSped, oraDataSped, minutiDataSped, secondiDataSped)
                              newriga("DATASPEDIZIONE") = dataConvSped
                           End If
                           ' For the manual import a missing date is copied from the other one; if
                           ' both were zero, both stay DBNull.
                           If riga("DATACREAZIONE") = "00000000000000" AndAlso _forMultiaz Then
                              newriga("DATACREAZIONE") = newriga("DATASPEDIZIONE")
                           End If
                           If riga("DATASPEDIZIONE") = "00000000000000" AndAlso _forMultiaz Then
                              newriga("DATASPEDIZIONE") = newriga("DATACREAZIONE")
                           End If
                           newriga("CODPRODOTTO") = riga("CODPRODOTTO")

                           newriga("QTADAEVADERE") = CDec(riga("QTADAEVADERE")) / 1000000000

                           newriga("CODUNITA") = CByte(riga("CODUNITA"))
                           newriga("UNIVOCO") = riga("UNIVOCO")
                           newriga("CODCLIENTE") = riga("CODCLIENTE")
                           newriga("CODICE") = riga("CODICE")
                           TABELLARIGHE.Rows.Add(newriga)
                        Next
                        ' The normal import keeps only CODICE, QTARICHIESTA and UDM, in that
                        ' order, to match its three-column grid and the fields importOrdine reads.
                        If _forMultiaz = False Then
                           With TABELLARIGHE
                              .Columns.Remove("NUMEROORDINE")
                              .Columns.Remove("CODORDINE")
                              .Columns.Remove("AZIENDA")
                              .Columns.Remove("DATACREAZIONE")
                              .Columns.Remove("DATASPEDIZIONE")
                              .Columns.Remove("CODPRODOTTO")
                              .Columns.Remove("QTADAEVADERE")
                              .Columns.Remove("CODUNITA")
                              .Columns.Remove("UNIVOCO")
                              .Columns.Remove("CODCLIENTE")
                              .Columns("CODICE").SetOrdinal(0)
                              .Columns("QTARICHIESTA").SetOrdinal(1)
                              .Columns("UDM").SetOrdinal(2)
                           End With
                        End If

                     Case 1
                        ' Text files follow the layout written by CreateFileTxt; the extension
                        ' picks between that parser and the CSV one.
                        If Path.GetExtension(_fileSelezionato) = ".txt" Then
                           If _forMultiaz = True Then
                              With TABELLARIGHE
                                 .Columns.Add("CODICE", GetType(String))
                                 .Columns.Add("QTARICHIESTA", GetType(Decimal))
                                 .Columns.Add("UDM", GetType(String))
                                 .Columns.Add("NUMEROORDINE", GetType(Integer))
                                 .Columns.Add("CODORDINE", GetType(String))
                                 .Columns.Add("AZIENDA", GetType(String))
                                 .Columns.Add("DATACREAZIONE", GetType(DateTime))
                                 .Columns.Add("DATASPEDIZIONE", GetType(DateTime))
                                 .Columns.Add("CODPRODOTTO", GetType(String))
                                 .Columns.Add("QTADAEVADERE", GetType(Decimal))
                                 .Columns.Add("CODUNITA", GetType(Byte))
                                 .Columns.Add("UNIVOCO", GetType(String))
                                 .Columns.Add("CODCLIENTE", GetType(String))
                              End With
                           Else
                              TABELLARIGHE.Columns.Add("CODICE", GetType(String))
                              TABELLARIGHE.Columns.Add("QTARICHIESTA", GetType(Decimal))
                              TABELLARIGHE.Columns.Add("UDM", GetType(String))
                           End If
                           Using sr As New System.IO.StreamReader(_fileSelezionato, System.Text.Encoding.UTF8)
                              Dim line As String = String.Empty
                              If Not sr Is Nothing Then
                                 Do
                                    line = sr.ReadLine()
                                    If Not line Is Nothing Then
                                       ' Lines not ending with '#' are skipped. Splitting on ';'
                                       ' also gives a final '#' element, which is never read.
                                       If line.EndsWith("#") Then
                                          Dim splitted() As String = Split(line, ";")

                                          If _forMultiaz Then
                                             Dim dataCreazione As DateTime
                                             Dim dataSpedizione As DateTime
                                             ' A zero date leaves the variable at its default
                                             ' DateTime value.
                                             If splitted(3) <> "00000000000000" Then
                                                dataCreazione = New DateTime(CInt(splitted(3).Substring(4, 4)), CInt(splitted(3).Substring(2, 2)), CInt(splitted(3).Substring(0, 2)), CInt(splitted(3).Substring(8, 2)), CInt(splitted(3).Substring(10, 2)), CInt(splitted(3).Substring(12, 2)))
                                             End If
                                             If splitted(4) <> "00000000000000" Then
                                                dataSpedizione = New DateTime(CInt(splitted(4).Substring(4, 4)), CInt(splitted(4).Substring(2, 2)), CInt(splitted(4).Substring(0, 2)), CInt(splitted(4).Substring(8, 2)), CInt(splitted(4).Substring(10, 2)), CInt(splitted(4).Substring(12, 2)))
                                             End If
                                             ' Maps the CreateFileTxt field order into the 13
                                             ' columns. IIf swaps in the other date when one is
                                             ' zero, so if both are zero both columns get the
                                             ' default DateTime.
                                             TABELLARIGHE.Rows.Add(splitted(11), Format((CDec(splitted(7)) / 1000000000), "0.#########"), splitted(12), CInt(splitted(1)), splitted(0), splitted(2), IIf(splitted(3) = "00000000000000" AndAlso _forMultiaz, dataSpedizione, dataCreazione), IIf(splitted(4) = "00000000000000" AndAlso _forMultiaz, dataCreazione, dataSpedizione), splitted(5), Format((CDec(splitted(6)) / 1000000000), "0.#########"), CByte(splitted(8)), splitted(9), splitted(10))
                                          Else
                                             ' The normal import reads only the article code
                                             ' (index 11), the scaled requested quantity (index 7)
                                             ' and the unit (index 12).
                                             TABELLARIGHE.Rows.Add(splitted(11), Format((CDec(splitted(7)) / 1000000000), "0.#########"), splitted(12))
                                          End If
                                       End If
                                    End If

                                 Loop While Not line Is Nothing
                              End If
                           End Using
                        ElseIf Path.GetExtension(_fileSelezionato) = ".csv" Then
                           TABELLARIGHE.Columns.Add("CODICE", GetType(String))
                           TABELLARIGHE.Columns.Add("QTARICHIESTA", GetType(Decimal))
                           TABELLARIGHE.Columns.Add("UDM", GetType(String))
                           Using sr As New System.IO.StreamReader(_fileSelezionato, System.Text.Encoding.UTF8)
                              Dim line As String = String.Empty
                              If Not sr Is Nothing Then
                                 Do
                                    line = sr.ReadLine()
                                    If Not line Is Nothing Then
                                       ' The header line is skipped. CSV quantities are taken as
                                       ' written, with no 10^9 scaling, and every row gets the
                                       ' unit currently chosen in _cmbUnita.
                                       If line = "CODARTFOR;QTAKG" Then Continue Do
                                       Dim splitted() As String = Split(line, ";")
                                       TABELLARIGHE.Rows.Add(splitted(0), Format(CDec(splitted(1)), "0.#########"), _cmbUnita.SelectedValue.ToString.ToUpper)
                                    End If

                                 Loop While Not line Is Nothing
                              End If
                           End Using
                        End If

                  End Select
               End If
               ' Binds the parsed rows; columns whose names match the formatted layout use its
               ' widths and formats.
               _dgv_Dettaglio.DataSource = TABELLARIGHE
               _dgv_Dettaglio.ClearSelection()
         End Select
      Catch ex As Exception
         Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
      End Try
   End Sub

   ''' <summary>
   ''' Downloads the web service's file list for the emitter's VAT number held in
   ''' _VG_NEW_ORDINI_IE_PIVA_EMITTENTE. The reply text is returned as-is, or "errore" after showing
   ''' the exception.
   ''' </summary>
   Private Function getListaFileWsBELNEZA() As String
      Dim json As String = String.Empty
      Try
         Dim url As String = String.Format("http://ordini-web.example/lab/ordini/?action=list-file&piva=" & _VG_NEW_ORDINI_IE_PIVA_EMITTENTE)
         Dim request As HttpWebRequest = WebRequest.Create(url)
         request.Timeout = 30000 '30 sec
         Using reader As New StreamReader(request.GetResponse().GetResponseStream())
            json = reader.ReadToEnd()
         End Using
      Catch ex As Exception
         Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
         json = "errore"
      End Try

      Return json
   End Function

   ''' <summary>
   ''' Downloads one file by name and decrypts it with Decode. It returns "errore" after a network
   ''' failure or "-1" after a decryption failure.
   ''' </summary>
   Private Function readFile(nomeFile As String) As String
      Dim json As String = String.Empty
      Try
         ' The file name is appended to the query string without encoding.
         Dim url As String = String.Format("http://ordini-web.example/lab/ordini/?action=read-file&file=" & nomeFile)
         Dim request As HttpWebRequest = WebRequest.Create(url)
         request.Timeout = 30000 '30 sec
         Using reader As New StreamReader(request.GetResponse().GetResponseStream())
            json = reader.ReadToEnd()
         End Using
         json = Decode(json)
      Catch ex As Exception
         MessageBox.Show(ex.ToString)
         json = "errore"
      End Try

      Return json
   End Function

   ''' <summary>
   ''' Asks the web service to delete one file. Any reply other than ok, ignoring trailing
   ''' whitespace, and any exception both return "errore".
   ''' </summary>
   Private Function deleteFile(nomeFile As String) As String
      Dim json As String = String.Empty
      Try
         Dim url As String = String.Format("http://ordini-web.example/lab/ordini/?action=delete-file&file=" & nomeFile)
         Dim request As HttpWebRequest = WebRequest.Create(url)
         request.Timeout = 30000 '30 sec
         Using reader As New StreamReader(request.GetResponse().GetResponseStream())
            json = reader.ReadToEnd()
         End Using
         If RTrim(json) <> "ok" Then
            json = "errore"
         End If
      Catch ex As Exception
         MessageBox.Show(ex.ToString)
         json = "errore"
      End Try

      Return json
   End Function


   ''' <summary>
   ''' Reads XML text into a DataSet with constraint checking off and returns the named table. It
   ''' returns Nothing when that table is absent or the XML cannot be parsed.
   ''' </summary>
   Private Function GetDataTableByXmlString(ByVal stringaXML As String, ByVal tabella As String) As DataTable
      Dim dt As DataTable = Nothing
      Try
         Dim dsstat1 As New DataSet

         dsstat1.EnforceConstraints = False
         dsstat1.ReadXml(New System.IO.StringReader(stringaXML))
         dt = dsstat1.Tables(tabella)
      Catch ex As Exception
         MessageBox.Show(ex.ToString)
         dt = Nothing
      End Try
      Return dt
   End Function

   ''' <summary>
   ''' Shows grigliaContenuta as a child of grigliaContenitore, placed at the current cell so the
   ''' picker appears over the clicked Cliente cell.
   ''' </summary>
   Private Sub gestioneMiniGriglie(grigliaContenitore As DataGridView, grigliaContenuta As DataGridView)
      Dim rettangoloCella As New Drawing.Rectangle
      Try

         rettangoloCella = New Drawing.Rectangle
         grigliaContenitore.Controls.Add(grigliaContenuta)
         rettangoloCella = grigliaContenitore.GetCellDisplayRectangle(grigliaContenitore.CurrentCell.ColumnIndex, grigliaContenitore.CurrentRow.Index, True)

         ' With more than three rows, a click on one of the last two rows moves the picker 87
         ' pixels up so it stays inside the list. And and Or both evaluate every operand here.
         If grigliaContenitore.Rows.Count > 3 And (grigliaContenitore.Rows.Count - 1 = grigliaContenitore.CurrentRow.Index Or grigliaContenitore.Rows.Count - 2 = grigliaContenitore.CurrentRow.Index) Then
            grigliaContenuta.Location = New Point(rettangoloCella.X, rettangoloCella.Y - 87)
         Else
            grigliaContenuta.Location = New Point(rettangoloCella.X, rettangoloCella.Y)
         End If

         grigliaContenuta.Visible = True

      Catch ex As Exception
         Throw ex
      Finally
         ' Runs even on error, so the picker never opens with a client already selected.
         grigliaContenuta.ClearSelection()
         rettangoloCella = Nothing
      End Try


   End Sub

   ''' <summary>
   ''' Writes the clicked client into the current list row: the trimmed name into the visible
   ''' Cliente cell and the code into the hidden codCliente cell that importOrdine later reads.
   ''' </summary>
   Private Sub _dgv_clienti_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles _dgv_clienti.CellMouseClick
      If e.RowIndex = -1 Then Exit Sub
      Try
         ' The current list cell must still be on the Cliente column; otherwise nothing is
         ' written.
         If _dgv_Lista.Columns(_dgv_Lista.CurrentCell.ColumnIndex).DataPropertyName <> "Cliente" Then
            Msg.Info("Selezionare il campo Cliente!", True, 0)
            Exit Sub
         End If

         _dgv_Lista.CurrentCell.Value = CStr(_dgv_clienti("CLIENTE", _dgv_clienti.CurrentCell.RowIndex).Value.trim)
         _dgv_Lista("codCliente", _dgv_Lista.CurrentCell.RowIndex).Value = CStr(_dgv_clienti("CODICE", _dgv_clienti.CurrentCell.RowIndex).Value)

      Catch ex As Exception
         Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
      Finally
         ' The picker is hidden after every click, whether or not a client was written.
         _dgv_clienti.Visible = False
      End Try

   End Sub

   ''' <summary>
   ''' Deletes the imported file from the web service or from disk according to the Belneza flag of
   ''' the current list row, then rebuilds the list and clears the parsed rows and the detail grid.
   ''' </summary>
   Private Sub eliminaFileImportato()
      Try
         If CBool(_dgv_Lista("Belneza", _dgv_Lista.CurrentCell.RowIndex).Value) Then
            Dim result As String = deleteFile(_dgv_Lista("File", _dgv_Lista.CurrentCell.RowIndex).Value)
            If result = "errore" Then
               Msg.Err("Errore nell Eliminazione del File in WSTGS!", True, 0)
            End If
         Else
            ' A missing local file is skipped without error.
            If File.Exists(_fileSelezionato) Then
               File.Delete(_fileSelezionato)
            End If
         End If
         ' The list is rebuilt so the deleted file disappears, and the parsed rows are dropped so
         ' they cannot be imported twice.
         popolaGrigliaElencoFile()
         TABELLARIGHE = Nothing
         _dgv_Dettaglio.DataSource = Nothing
      Catch ex As Exception
         Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
      End Try
   End Sub


   ''' <summary>
   ''' Fills _cmbUnita with every Unita value and the description text for each, then selects
   ''' selectedValue.
   ''' </summary>
   Private Sub gestioneComboUnita(selectedValue As Unita)
      Try
         Dim values As New Dictionary(Of Unita, String)()
         For Each valoreUnita As Unita In [Enum].GetValues(GetType(Unita))
            values.Add(valoreUnita, eDocumentoLoader.descrizioneEnumerazione(valoreUnita))
         Next

         With _cmbUnita
            .DisplayMember = "Value"
            .ValueMember = "Key"
            ' A BindingSource over the dictionary yields KeyValuePair items, so ValueMember Key
            ' gives the enum value and DisplayMember Value gives the description.
            .DataSource = New BindingSource(values, Nothing)
            .SelectedValue = selectedValue
         End With
      Catch ex As Exception
         Throw ex
      End Try
   End Sub

   ''' <summary>
   ''' Rewrites the UDM cell of every detail row with the chosen unit name in upper case; for
   ''' example, picking LT sets LT on each row before import.
   ''' </summary>
   Private Sub _cmbUnita_SelectedValueChanged(sender As Object, e As EventArgs)
      Try
         For Each row As DataGridViewRow In _dgv_Dettaglio.Rows
            _dgv_Dettaglio("UDM", row.Index).Value = _cmbUnita.SelectedValue.ToString.ToUpper
         Next
      Catch ex As Exception
         Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
      End Try
   End Sub
#End Region

End Class
