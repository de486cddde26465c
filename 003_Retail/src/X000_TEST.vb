''' <summary>
''' A test form for one-off data loads and service calls, sized for a 1024x768 layout and shown
''' either inside an MDI container or centred on screen. Two buttons read text files and rebuild the
''' municipality archive and the bank-branch archive: each run deletes rows marked '##STATICO',
''' bulk-inserts freshly parsed rows and, for branches, fills in location data from the municipality
''' archive by postcode. Other buttons call I_Lybro methods and show what they return. The main test
''' button loads a table from a stored procedure, flattens it with GetCSV and posts it with
''' CallPostMethod. Every handler catches its own exceptions and passes them to Msg.Err through
''' TraceErr, so failures are reported and never reach the caller.
''' </summary>
Public Class X000_TEST

    '***** VARIABILI DI CLASSE ******
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "X000_TEST"
    Private Const MSGPREFX As String = "????"

    'GESTIONE MDI
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Object = Nothing
    ''' <summary>
    ''' Extra horizontal and vertical offsets added to the border and title sizes passed to
    ''' RidimensionamentoForm; they are forced to zero when there is no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0D
    Private _offsetMDIY As Decimal = 0D

    'COSTRUTTORE
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        Try
            'INIZIALIZZAZIONI
            InitializeComponent()

            'Inizializzo i parametri di chiamata
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            'Inizializzazione delle variabili grafiche
            Dim divisore As Decimal
            ' FW and FH are the form's design size on the 1024x768 reference screen; ML and MT
            ' centre it there: (1024-874)/2 = 75 and (768-550)/2 = 109.
            Dim FW, FH, ML, MT As Int32

            'Ridimensiono tutti i controlli nella form
            FW = 874
            FH = 550
            ML = (1024 - FW) / 2
            MT = (768 - FH) / 2
            With Me
                .Width = FW
                .Height = FH
                divisore = 8.25D
                ' The font is rebuilt at 8.25 points, keeping its family and style, before
                ' RidimensionamentoForm is created with this form.
                .Font = New System.Drawing.Font(.Font.FontFamily, Convert.ToSingle(divisore), .Font.Style)
                ' Inside an MDI container the form sits at the container's origin; standalone, it
                ' uses the centred position computed above.
                If Not IsNothing(_contenitoreMDI) Then
                    .Location = New Point(0, 0)
                Else
                    .Location = New Point(ML, MT)
                End If
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' Zeroing the offsets must happen before RidimensionamentoForm is created,
                    ' because the offsets are added to the title and border sizes passed to it.
                    ._offsetMDIX = 0D
                    ._offsetMDIY = 0D
                End If
            End With

            'Ridimensiono tutti i controlli nella form
            Me._CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, FW, FH)

            'Carico le immagini dei pulsanti
            CaricaImmagini()

            'Carico i testi
            CaricaTesti()

            If _VG_errMode = enErrorMode.eM_Debug Then
            End If

        Catch ex As Exception
            ' Exceptions here are reported, not rethrown, so the caller still gets the form even
            ' if initialisation stopped partway.
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    'CARICA IMMAGINI
    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception : Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    'CARICA TESTI
    Private Sub CaricaTesti()
        Try
            With Me
            End With
        Catch ex As Exception : Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub


    'EVENTI DELLA FINESTRA
    Private Sub _btnChiudi_Click(sender As System.Object, e As System.EventArgs) Handles _btnChiudi.Click
        Try
            Me.Close()
        Catch ex As Exception : Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    'Eventi del form: Activate, Deactivate, Closing, ecc...
    Private Sub Me_Deactivate(sender As Object, e As System.EventArgs) Handles Me.Deactivate
        Try

        Catch ex As Exception : Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception : Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Releases the resizing helper after the form has closed and then calls
    ''' F_Application.Clean_GC; a False result becomes an exception that is reported through the
    ''' same catch as any other error.
    ''' </summary>
    Private Sub Me_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            'Libero la memoria occupata dalla form
            Me._CLSrescaleForm.Dispose()
            Me._CLSrescaleForm = Nothing

            If Not F_Application.Clean_GC() Then
                Throw New Exception("Error on cleaning GC.")
            End If

        Catch ex As Exception : Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub


    'TEST -> IMPORTO IL FILE DEI COMUNI
    Private Sub _btnTest_001_Click(sender As System.Object, e As System.EventArgs) Handles _btnTest_001.Click
        Try
            ' Each element is one line of the semicolon-separated municipality file; the loop
            ' below starts at index 1, so the first line is never imported.
            Dim COMUNI_VET() As String = F_Files.LeggiMatrice(Me._txtPathComuni.Text)

            'Creo datatable vuoto
            Dim DT_TO_CARICARE As New DataTable
            ' Twelve unnamed columns; their order must match the twelve values in each Rows.Add
            ' call and the column count of 12 passed to INSERT_BULK.
            For i As Int32 = 1 To 12
                DT_TO_CARICARE.Columns.Add(New DataColumn)
            Next i

            'Carico il database e vado elemento per elemento
            Dim CAP As String = ""
            Dim COMUNE As String = ""
            Dim PROVINCIA_PUNTA As String = ""
            Dim PR As String = ""
            Dim REGIONE As String = ""
            Dim SIGLA As String = ""

            Dim CODICE_ISTAT_PROVINCIA As String = ""
            Dim DENOMINAZIONE_PROVINCIA As String = ""

            Dim dr As DataRow = Nothing

            ' If the file read returns Nothing, no rows are built, but the DELETE and bulk insert
            ' below still run, so the static rows are cleared and none are put back.
            If Not IsNothing(COMUNI_VET) Then
                'Ora che ho il vettore carico tutto il database
                For i As Int32 = 1 To UBound(COMUNI_VET)
                    'Leggo provincia
                    PROVINCIA_PUNTA = COMUNI_VET(i).Split(";")(1)

                    'Leggo il comune
                    COMUNE = ""
                    ' Field 2 holds a two-letter province plate code mapped to its full name; an
                    ' unknown code shows an info message, leaves COMUNE empty and still adds the
                    ' row.
                    Select Case COMUNI_VET(i).Split(";")(2)
                        Case "CA"
                            COMUNE = "Cagliari"

                        Case "BT"
                            COMUNE = "Barletta-Andria-Trani"

                        Case "VS"
                            COMUNE = "Medio Campidano"

                        Case "PZ"
                            COMUNE = "Potenza"

                        Case "AO"
                            COMUNE = "Aosta"

                        Case "MI"
                            COMUNE = "Milano"

                        Case "NO"
                            COMUNE = "Novara"

                        Case "VC"
                            COMUNE = "Vercelli"

                        Case "RM"
                            COMUNE = "Roma"

                        Case "VT"
                            COMUNE = "Viterbo"

                        Case "SR"
                            COMUNE = "Siracusa"

                        Case "BA"
                            COMUNE = "Bari"

                        Case "OR"
                            COMUNE = "Oristano"

                        Case "LI"
                            COMUNE = "Livorno"

                        Case "OG"
                            COMUNE = "Ogliastra"

                        Case "TN"
                            COMUNE = "Trento"

                        Case "TA"
                            COMUNE = "Taranto"

                        Case "LE"
                            COMUNE = "Lecce"

                        Case "CT"
                            COMUNE = "Catania"

                        Case "CI"
                            COMUNE = "Carbonia-Iglesias"

                        Case "PV"
                            COMUNE = "Pavia"

                        Case "BL"
                            COMUNE = "Belluno"

                        Case "FE"
                            COMUNE = "Ferrara"

                        Case "PU"
                            COMUNE = "Pesaro-Urbino"

                        Case "PE"
                            COMUNE = "Pescara"

                        Case "PG"
                            COMUNE = "Perugia"

                        Case "AN"
                            COMUNE = "Ancona"

                        Case "BS"
                            COMUNE = "Brescia"

                        Case "RN"
                            COMUNE = "Rimini"

                        Case "AG"
                            COMUNE = "Agrigento"

                        Case "MS"
                            COMUNE = "Massa-Carrara"

                        Case "SA"
                            COMUNE = "Salerno"

                        Case "FI"
                            COMUNE = "Firenze"

                        Case "CL"
                            COMUNE = "Caltanissetta"

                        Case "PA"
                            COMUNE = "Palermo"

                        Case "AP"
                            COMUNE = "Ascoli Piceno"

                        Case "VR"
                            COMUNE = "Verona"

                        Case "LC"
                            COMUNE = "Lecco"

                        Case "RE"
                            COMUNE = "Reggio Emilia"

                        Case "SI"
                            COMUNE = "Siena"

                        Case "UD"
                            COMUNE = "Udine"

                        Case "VB"
                            COMUNE = "Verbania"

                        Case "PI"
                            COMUNE = "Pisa"

                        Case "FG"
                            COMUNE = "Foggia"

                        Case "VV"
                            COMUNE = "Vibo Valentia"

                        Case "SV"
                            COMUNE = "Savona"

                        Case "PT"
                            COMUNE = "Pistoia"

                        Case "TV"
                            COMUNE = "Treviso"

                        Case "RA"
                            COMUNE = "Ravenna"

                        Case "ME"
                            COMUNE = "Messina"

                        Case "BI"
                            COMUNE = "Biella"

                        Case "KR"
                            COMUNE = "Crotone"

                        Case "AR"
                            COMUNE = "Arezzo"

                        Case "PN"
                            COMUNE = "Pordenone"

                        Case "RO"
                            COMUNE = "Rovigo"

                        Case "CB"
                            COMUNE = "Campobasso"

                        Case "TO"
                            COMUNE = "Torino"

                        Case "CS"
                            COMUNE = "Cosenza"

                        Case "AT"
                            COMUNE = "Asti"

                        Case "MB"
                            COMUNE = "Monza-Brianza"

                        Case "VA"
                            COMUNE = "Varese"

                        Case "BG"
                            COMUNE = "Bergamo"

                        Case "VE"
                            COMUNE = "Venezia"

                        Case "CH"
                            COMUNE = "Chieti"

                        Case "RC"
                            COMUNE = "Reggio Calabria"

                        Case "VI"
                            COMUNE = "Vicenza"

                        Case "MN"
                            COMUNE = "Mantova"

                        Case "LT"
                            COMUNE = "Latina"

                        Case "PO"
                            COMUNE = "Prato"

                        Case "CZ"
                            COMUNE = "Catanzara"

                        Case "AV"
                            COMUNE = "Avellino"

                        Case "OT"
                            COMUNE = "Olbia-Tempio"

                        Case "SP"
                            COMUNE = "La Spezia"

                        Case "EN"
                            COMUNE = "Enna"

                        Case "PR"
                            COMUNE = "Parma"

                        Case "FR"
                            COMUNE = "Frosinone"

                        Case "GO"
                            COMUNE = "Gorizia"

                        Case "PC"
                            COMUNE = "Piacenza"

                        Case "MT"
                            COMUNE = "Matera"

                        Case "BZ"
                            COMUNE = "Bolzano"

                        Case "TR"
                            COMUNE = "Terni"

                        Case "LO"
                            COMUNE = "Lodi"

                        Case "TE"
                            COMUNE = "Teramo"

                        Case "GR"
                            COMUNE = "Grosseto"

                        Case "RI"
                            COMUNE = "Rieti"

                        Case "MC"
                            COMUNE = "Macerata"

                        Case "CN"
                            COMUNE = "Cuneo"

                        Case "CR"
                            COMUNE = "Cremona"

                        Case "AQ"
                            COMUNE = "L'Aquila"

                        Case "GE"
                            COMUNE = "Genova"

                        Case "NA"
                            COMUNE = "Napoli"

                        Case "RG"
                            COMUNE = "Ragusa"

                        Case "TP"
                            COMUNE = "Trapani"

                        Case "IM"
                            COMUNE = "Imperia"

                        Case "BO"
                            COMUNE = "Bologna"

                        Case "TS"
                            COMUNE = "Trieste"

                        Case "BN"
                            COMUNE = "Benevento"

                        Case "AL"
                            COMUNE = "Alessandria"

                        Case "PD"
                            COMUNE = "Padova"

                        Case "LU"
                            COMUNE = "Lucca"

                        Case "FM"
                            COMUNE = "Fermo"

                        Case "MO"
                            COMUNE = "Modena"

                        Case "CO"
                            COMUNE = "Como"

                        Case "SS"
                            COMUNE = "Sassari"

                        Case "NU"
                            COMUNE = "Nuoro"

                        Case "CE"
                            COMUNE = "Caserta"

                        Case "FC"
                            COMUNE = "Forlì-Cesena"

                        Case "BR"
                            COMUNE = "Brindisi"

                        Case "SO"
                            COMUNE = "Sondrio"

                        Case "IS"
                            COMUNE = "Isernia"

                        Case Else
                            ' Only informs; the import goes on, and the row is stored with an
                            ' empty name.
                            Msg.Info("Impossibile decodificare regione " + COMUNI_VET(i).Split(";")(2), True)
                    End Select

                    'Leggo la targa della provincia
                    PR = COMUNI_VET(i).Split(";")(2)

                    'Leggo la regione
                    REGIONE = ""
                    ' Field 3 is a three-letter region code; an unknown code is reported and
                    ' REGIONE stays empty for this row.
                    Select Case COMUNI_VET(i).Split(";")(3)
                        Case "CAM"
                            REGIONE = "Campania"

                        Case "UMB"
                            REGIONE = "Umbria"

                        Case "LOM"
                            REGIONE = "Lombardia"

                        Case "PUG"
                            REGIONE = "Puglia"

                        Case "LAZ"
                            REGIONE = "Lazio"

                        Case "FVG"
                            REGIONE = "Friuli Venezia Giulia"

                        Case "VEN"
                            REGIONE = "Veneto"

                        Case "ABR"
                            REGIONE = "Abruzzo"

                        Case "VDA"
                            REGIONE = "Valle d'Aosta"

                        Case "TAA"
                            REGIONE = "Trentino Alto Adige"

                        Case "MOL"
                            REGIONE = "Molise"

                        Case "LIG"
                            REGIONE = "Liguria"

                        Case "SAR"
                            REGIONE = "Sardegna"

                        Case "MAR"
                            REGIONE = "Marche"

                        Case "BAS"
                            REGIONE = "Basilicata"

                        Case "EMR"
                            REGIONE = "Emilia Romagna"

                        Case "TOS"
                            REGIONE = "Toscana"

                        Case "SIC"
                            REGIONE = "Sicilia"

                        Case "CAL"
                            REGIONE = "Calabria"

                        Case "PIE"
                            REGIONE = "Piemonte"

                        Case Else
                            ' As with the province code, the row is still added with an empty
                            ' region.
                            Msg.Info("Impossibile decodificare regione " + COMUNI_VET(i).Split(";")(3), True)
                    End Select

                    'Prendo sigla
                    SIGLA = COMUNI_VET(i).Split(";")(4)

                    'Prendo la denominazione della provincia
                    DENOMINAZIONE_PROVINCIA = COMUNI_VET(i).Split(";")(5)

                    'Leggo codice istat
                    CODICE_ISTAT_PROVINCIA = COMUNI_VET(i).Split(";")(0)

                    'Leggo il cap
                    CAP = COMUNI_VET(i).Split(";")(6)

                    'Carico tutto sul DT
                    dr = DT_TO_CARICARE.NewRow
                    ' Values go in by position: field 1, plate-derived name, plate code, region,
                    ' fields 4 and 5, field 0, postcode field 6, an empty string, the '##STATICO'
                    ' marker, the current time and False. A line with fewer than seven fields
                    ' throws before the database step, so nothing is written.
                    DT_TO_CARICARE.Rows.Add(PROVINCIA_PUNTA, COMUNE, PR, REGIONE, SIGLA, DENOMINAZIONE_PROVINCIA, CODICE_ISTAT_PROVINCIA, CAP, "", "##STATICO", Now, False)
                Next i
            End If


            'Azzero tutto sul database
            Using conn As New SqlClient.SqlConnection(GestioneDB.CNS)
                conn.Open()
                ' '##STATICO' is the same marker written into every new row, so deleting before
                ' the insert makes a rerun replace the earlier static rows instead of adding
                ' duplicates.
                GestioneDB.ExecCMD(conn, Nothing, "DELETE Z0_ARCHIVIO_COMUNI WHERE UTENTE = '##STATICO';", 0)
                ' The 12 here must equal the column count of DT_TO_CARICARE built above.
                GestioneDB.INSERT_BULK(conn, DT_TO_CARICARE, 12, "Z0_ARCHIVIO_COMUNI")
                conn.Close()
            End Using

            Msg.Info("DONE!", True)

        Catch ex As Exception : Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    'TEST -> LEGGO I CODICI CAB E ABI
    Private Sub _btnTest_002_Click(sender As System.Object, e As System.EventArgs) Handles _btnTest_002.Click

        ' Builds an ABI-to-bank-name lookup from one file, then turns each line of the branch file
        ' into a row, replaces the static branch rows and fills in location data by postcode.
        Try
            Dim BANCHE_VET() As String = F_Files.LeggiMatrice(Me._txtPathBanche.Text)
            ' Lookup indexed directly by the numeric ABI code, with slots 0 through 90000; an ABI
            ' above 90000 throws, and the whole import stops before any database work.
            Dim NOME_BANCHE_VET(90000) As String
            Dim ABI_REG As Int32
            If Not IsNothing(BANCHE_VET) Then
                For i As Int32 = 0 To UBound(BANCHE_VET)
                    ' Lines are quoted, comma-separated fields: replacing "," with § and dropping
                    ' the first and last character turns "01005","NAME" into 01005§NAME, so commas
                    ' inside values survive the split.
                    BANCHE_VET(i) = BANCHE_VET(i).Replace(""",""", "§")
                    BANCHE_VET(i) = BANCHE_VET(i).Substring(1, BANCHE_VET(i).Length - 2)
                    ' CInt drops leading zeros, so "01005" fills slot 1005; a later line with the
                    ' same ABI overwrites the earlier name.
                    ABI_REG = CInt(BANCHE_VET(i).Split(New Char() {"§"c})(0))
                    NOME_BANCHE_VET(ABI_REG) = BANCHE_VET(i).Split(New Char() {"§"c})(1)
                Next
            End If

            ' Unlike the municipality import, this loop starts at index 0, so every line of the
            ' branch file is parsed, and each must have the same quoted layout.
            Dim AGENZIE_VET() As String = F_Files.LeggiMatrice(Me._txtPathAgenzie.Text)
            'Creo datatable vuoto
            Dim DT_TO_CARICARE As New DataTable
            For i As Int32 = 1 To 12
                DT_TO_CARICARE.Columns.Add(New DataColumn)
            Next i

            'Carico il database e vado elemento per elemento
            Dim ABI As String = ""
            Dim CAB As String = ""
            Dim BANCA As String = ""
            Dim LUOGO As String = ""
            Dim CAP As String = ""
            Dim PROVINCIA As String = ""

            Dim dr As DataRow = Nothing

            If Not IsNothing(AGENZIE_VET) Then
                'Ora che ho il vettore carico tutto il database
                For i As Int32 = 0 To UBound(AGENZIE_VET)
                    AGENZIE_VET(i) = AGENZIE_VET(i).Replace(""",""", "§")
                    AGENZIE_VET(i) = AGENZIE_VET(i).Substring(1, AGENZIE_VET(i).Length - 2)
                    ABI = AGENZIE_VET(i).Split(New Char() {"§"c})(0)
                    CAB = AGENZIE_VET(i).Split(New Char() {"§"c})(1)

                    ' An ABI absent from the bank file leaves BANCA as Nothing; a non-numeric ABI
                    ' throws and aborts the import.
                    BANCA = NOME_BANCHE_VET(CInt(ABI))
                    LUOGO = AGENZIE_VET(i).Split(New Char() {"§"c})(2)
                    PROVINCIA = AGENZIE_VET(i).Split(New Char() {"§"c})(3)
                    CAP = AGENZIE_VET(i).Split(New Char() {"§"c})(4)
                    dr = DT_TO_CARICARE.NewRow()
                    ' ABI and CAB are joined into one key, for example "01005" & "03200" gives
                    ' "0100503200"; '##STATICO' is again the marker the DELETE below filters on.
                    DT_TO_CARICARE.Rows.Add(ABI & CAB, BANCA, LUOGO, PROVINCIA, CAP, "---", "--", "", "", "##STATICO", Now, False)
                Next i
            End If


            'Azzero tutto sul database
            Using conn As New SqlClient.SqlConnection(GestioneDB.CNS)
                conn.Open()
                ' Clears the previous static branch rows so the bulk insert that follows replaces
                ' them.
                GestioneDB.ExecCMD(conn, Nothing, "DELETE Z0_ARCHIVIO_BANCHE_AGENZIE WHERE UTENTE = '##STATICO';", 0)
                GestioneDB.INSERT_BULK(conn, DT_TO_CARICARE, 12, "Z0_ARCHIVIO_BANCHE_AGENZIE")
                ' First pass: every branch takes COMUNE and TARGA from the first municipality row
                ' with exactly the same CAP, or an empty string when there is none.
                Dim sql As String = "UPDATE Z0_ARCHIVIO_BANCHE_AGENZIE SET COMUNE = ISNULL((SELECT TOP(1) COMUNE FROM Z0_ARCHIVIO_COMUNI WHERE Z0_ARCHIVIO_COMUNI.CAP = Z0_ARCHIVIO_BANCHE_AGENZIE.CAP),''),PROVINCIA = ISNULL((SELECT TOP(1) TARGA FROM Z0_ARCHIVIO_COMUNI WHERE Z0_ARCHIVIO_COMUNI.CAP = Z0_ARCHIVIO_BANCHE_AGENZIE.CAP),'');"
                GestioneDB.ExecCMD(conn, Nothing, sql, 0)
                ' Second pass, only for rows whose COMUNE is still empty and only against rows
                ' with ELIMINATO = 0. It tries the exact CAP, then the first four characters plus
                ' 'x', then the first three plus 'xx'. For CAP 20121 the lookups are 20121, 2012x
                ' and 201xx. When every PROVINCIA lookup fails, the value becomes two spaces
                ' rather than an empty string.
                sql = "UPDATE Z0_ARCHIVIO_BANCHE_AGENZIE SET COMUNE = " & _
                        vbTab & "CASE  (SELECT ISNULL((SELECT COMUNE FROM Z0_ARCHIVIO_COMUNI WHERE CAP = Z0_ARCHIVIO_BANCHE_AGENZIE.CAP AND ELIMINATO = 0),'')) " & _
                            vbTab & "WHEN '' THEN " & _
                                        vbTab & vbTab & vbTab & vbTab & "CASE  (SELECT ISNULL((SELECT COMUNE FROM Z0_ARCHIVIO_COMUNI WHERE CAP  = CAST(Z0_ARCHIVIO_BANCHE_AGENZIE.CAP AS VARCHAR(4)) + 'x' AND ELIMINATO = 0),'')) " & _
                                        vbTab & vbTab & vbTab & vbTab & "WHEN '' THEN (SELECT ISNULL((SELECT COMUNE FROM Z0_ARCHIVIO_COMUNI" & vbTab & "WHERE CAP = CAST(Z0_ARCHIVIO_BANCHE_AGENZIE.CAP AS VARCHAR(3)) + 'xx' AND ELIMINATO = 0),'')) " & _
                                        vbTab & vbTab & vbTab & vbTab & "ELSE (SELECT COMUNE FROM Z0_ARCHIVIO_COMUNI WHERE CAP  = CAST(Z0_ARCHIVIO_BANCHE_AGENZIE.CAP AS VARCHAR(4)) + 'x' AND ELIMINATO = 0) END " & _
                            vbTab & "ELSE (SELECT COMUNE FROM Z0_ARCHIVIO_COMUNI WHERE CAP = Z0_ARCHIVIO_BANCHE_AGENZIE.CAP AND ELIMINATO = 0) END, " & _
                        vbTab & "PROVINCIA = " & _
                        vbTab & "CASE (SELECT ISNULL((SELECT TARGA FROM Z0_ARCHIVIO_COMUNI WHERE CAP = Z0_ARCHIVIO_BANCHE_AGENZIE.CAP AND ELIMINATO = 0),'')) " & _
                        vbTab & "WHEN '' THEN " & _
                        vbTab & vbTab & vbTab & vbTab & "CASE  (SELECT ISNULL((SELECT TARGA FROM Z0_ARCHIVIO_COMUNI WHERE CAP = CAST(Z0_ARCHIVIO_BANCHE_AGENZIE.CAP AS VARCHAR(4)) + 'x' AND ELIMINATO = 0),'')) " & _
                        vbTab & vbTab & vbTab & vbTab & "WHEN '' THEN (SELECT ISNULL((SELECT TARGA FROM Z0_ARCHIVIO_COMUNI WHERE CAP = CAST(Z0_ARCHIVIO_BANCHE_AGENZIE.CAP AS VARCHAR(3)) + 'xx' AND ELIMINATO = 0),'  ')) " & _
                        vbTab & vbTab & vbTab & vbTab & "ELSE (SELECT TARGA FROM Z0_ARCHIVIO_COMUNI WHERE CAP = CAST(Z0_ARCHIVIO_BANCHE_AGENZIE.CAP AS VARCHAR(4)) + 'x' AND ELIMINATO = 0) END " & _
                        vbTab & "ELSE (SELECT TARGA FROM Z0_ARCHIVIO_COMUNI WHERE CAP = Z0_ARCHIVIO_BANCHE_AGENZIE.CAP AND ELIMINATO = 0) END " & _
                        vbTab & "WHERE COMUNE = '' "

                ' Runs after the first UPDATE, because its WHERE clause selects only rows that
                ' pass left empty.
                GestioneDB.ExecCMD(conn, Nothing, sql, 0)
                conn.Close()
            End Using

            Msg.Info("DONE!", True)

        Catch ex As Exception : Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the I_Lybro setup; any exception from it is reported like the other handlers.
    ''' </summary>
    Private Sub _btnLybroSetup_Click(sender As System.Object, e As System.EventArgs) Handles _btnLybroSetup.Click
        Try
            I_Lybro.OpenSetup()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _btnLybroGetProdotto_Click(sender As System.Object, e As System.EventArgs) Handles _btnLybroGetProdotto.Click
        Try
            'Leggo articolo
            Dim TITLE As String = ""
            ' TITLE is shown afterwards and stays empty unless the call writes a value back into
            ' it.
            I_Lybro.LetturaCodiceArticolo(Me.Handle, Me._txtISBN.Text, TITLE, False)
            Msg.Info(TITLE, True)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _btnLybroLeggiContoAperto_Click(sender As System.Object, e As System.EventArgs) Handles _btnLybroLeggiContoAperto.Click
        Try
            Dim esito As Int32 = 0
            Dim andamento As String = ""
            ' Shows the numeric result and whatever text comes back in andamento, one above the
            ' other.
            esito = I_Lybro.LetturaVenditaClienteAlunno(Me.Handle, andamento, False)
            Msg.Info(esito & vbCrLf & andamento, True)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _btnLybroAnnullaVendita_Click(sender As System.Object, e As System.EventArgs) Handles _btnLybroAnnullaVendita.Click
        Try
            ' CInt on the text box throws for non-numeric input, and that error is reported before
            ' any I_Lybro call is made.
            Dim esito As Int32 = I_Lybro.AnnullaVenditaClienteAlunno(Me.Handle, CInt(Me._txtCodiceCliente.Text), False)
            Msg.Info(esito, True)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Clicking the output box clears it.
    ''' </summary>
    Private Sub _rtbOUTPUT_Click(sender As System.Object, e As System.EventArgs) Handles _rtbOUTPUT.Click
        Me._rtbOUTPUT.Text = ""
    End Sub

    ''' <summary>
    ''' The button is greyed and disabled, and the form repainted, before the synchronous work
    ''' starts, so the change shows while it runs. Because the catch swallows errors, the lines
    ''' after the Try always restore the button.
    ''' </summary>
    Private Sub _btnTEST_Click(sender As System.Object, e As System.EventArgs) Handles _btnTEST.Click
        Me._btnTEST.BackColor = Color.Gray
        Me._btnTEST.Enabled = False
        Me.Refresh()
        Try
            Dim TIMESTART As Int64 = Environment.TickCount
            Dim INIZIO As Date = Now

            'PREPARO LE DATE PER L'AGGIORNAMENTO
            Dim DATA_OGGI As New DateTime(2017, 12, 13, 0, 0, 0)
            Dim AL As New DateTime(2017, 12, 14, 0, 0, 0)
            Dim DAL As New DateTime(2017, 12, 13, 0, 0, 0)

            'Test get dt con mappa come IN
            Dim DT As DataTable = MAPPA_GET_DT(1, DAL, AL, DATA_OGGI)
            F_Helper.ViewDT(DT)

            'Trasformo in CVS il dt
            Dim STRINGA_MAPPA As String = GetCSV(DT)
            ' Also writes the CSV to a fixed local file so it can be inspected apart from the web
            ' call.
            F_Files.ScriviNuovo("C:\Users\utente\Desktop\stringaTabella.txt", STRINGA_MAPPA)

            'Test chiamata get web service
            Dim url As String = "www.servizio-cloud.example/selrilia/post"
            ' The CSV is appended as it is to the form body, under a field named after the stored
            ' procedure, so it is sent without URL encoding.
            Dim request As String = "email=utente@servizio-cloud.example&password=<PASSWORD>&company_id=<COMPANY_ID>&Z1_SELRILIA_MAP_SELECT_BY_DAL_AL=" & STRINGA_MAPPA
            ' Shows the raw response, or the "#ERR " text CallPostMethod returns on failure.
            Me._rtbOUTPUT.Text = CallPostMethod(url, request)

            ' TIMESTART is reused to hold the elapsed milliseconds; the label shows that value and
            ' the whole seconds between INIZIO and now.
            TIMESTART = Environment.TickCount - TIMESTART
            Me._lblTEST.Text = "EXECUTION TIME           " & TIMESTART.ToString & " / " & DateDiff(DateInterval.Second, INIZIO, Now)
        Catch ex As Exception : Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
        Me._btnTEST.Enabled = True
        Me._btnTEST.BackColor = Color.LightSteelBlue
    End Sub

    ''' <summary>
    ''' Fills and returns a table from stored procedure Z1_SELRILIA_MAP_SELECT_BY_DAL_AL. On error
    ''' the error is reported and the table is returned empty or partly filled, so callers get a
    ''' table either way.
    ''' </summary>
    Private Function MAPPA_GET_DT(ByVal id_map As Int32, ByVal dal As DateTime, ByVal al As DateTime, ByVal oggi As DateTime) As DataTable
        'inizializzazione variabili 
        Dim con As New SqlClient.SqlConnection
        Dim dt As New DataTable("MAPPA")
        Try
            With con
                .ConnectionString = GestioneDB.CNS()
                .Open()
                ' PARS(3) declares four slots, indices 0 to 3, one for each parameter.
                Dim PARS(3) As SqlClient.SqlParameter
                PARS(0) = GestioneDB.GetPar__IN("@ID_MAP", id_map, SqlDbType.SmallInt)
                PARS(1) = GestioneDB.GetPar__IN("@DAL", dal, SqlDbType.DateTime)
                PARS(2) = GestioneDB.GetPar__IN("@AL", al, SqlDbType.DateTime)
                PARS(3) = GestioneDB.GetPar__IN("@TODAY", oggi, SqlDbType.DateTime)
                GestioneDB.FillDataTableBySPInTransazione(con, Nothing, "Z1_SELRILIA_MAP_SELECT_BY_DAL_AL", PARS, dt)
            End With
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            'chiusura della connessione
            GestioneDB.KillConn(con)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Turns each row into a name-to-value dictionary, with column names trimmed, and serialises
    ''' the list as a JSON array of objects. Two columns whose trimmed names match make
    ''' Dictionary.Add throw, and the function then returns "#ERR " plus the message instead of
    ''' JSON.
    ''' </summary>
    Private Function GetJson(ByVal dt As DataTable) As String
        Dim err As String = "#ERR 0"
        Try
            Dim rows As New List(Of Dictionary(Of String, Object))
            Dim row As Dictionary(Of String, Object) = Nothing

            'Carico tutto il datatable all'interno della struttura di json serializer
            For Each dr As DataRow In dt.Rows
                row = New Dictionary(Of String, Object)
                For Each col As DataColumn In dt.Columns
                    row.Add(col.ColumnName.Trim(), dr(col))
                Next
                rows.Add(row)
            Next

            'Restituisco la stringa come json
            Dim serializer As New System.Web.Script.Serialization.JavaScriptSerializer()
            err = serializer.Serialize(rows)

        Catch ex As Exception
            err = "#ERR " & ex.Message
        End Try
        Return err
    End Function

    ''' <summary>
    ''' Flattens a table into one string, skipping column 0. Values in a row are joined by "-", rows
    ''' are joined by "-+", and the last row ends with "-". Rows (1,a,b,c) and (2,d,e,f) give
    ''' "a-b-c-+d-e-f-". An empty table gives "", and errors give "#ERR " plus the message.
    ''' </summary>
    Private Function GetCSV(ByVal dt As DataTable) As String
        Dim err As String = "#ERR 0"
        Try
            'Restituisco la stringa come csv
            Dim csv As String = ""
            For i As Int32 = 0 To dt.Rows.Count - 1
                ' The range stops at Count-2 because the last column is appended below with the
                ' row separator; in a one-column table column 0 is that last column and is still
                ' output.
                For j As Int32 = 1 To dt.Columns.Count - 2
                    csv = csv & dt.Rows(i)(j).ToString & "-"
                Next j
                csv &= dt.Rows(i)(dt.Columns.Count - 1).ToString & IIf(i = dt.Rows.Count - 1, "-", "-+")
            Next
            err = csv
        Catch ex As Exception
            err = "#ERR " & ex.Message
        End Try
        Return err
    End Function

    ''' <summary>
    ''' Sends postData as a form-encoded POST and returns the response body, or "#ERR " plus the
    ''' message on any failure, so callers must check that prefix. postData has to be already
    ''' form-encoded by the caller.
    ''' </summary>
    Private Function CallPostMethod(ByVal url As String, ByVal postData As String) As String
        Dim err As String = "#ERR 0"
        Try
            If Not url.Contains("://") Then
                url = "https://" + url
            End If
            ' ASCII encoding replaces any non-ASCII character in postData with '?', so such text
            ' does not reach the server as written.
            Dim encoding As New System.Text.ASCIIEncoding()
            Dim byte1() As Byte = encoding.GetBytes(postData)
            Dim webRequest As System.Net.HttpWebRequest = CType(System.Net.WebRequest.Create(url), System.Net.HttpWebRequest)
            With webRequest
                .Method = "POST"
                ' Proxy is set to Nothing so the request goes out directly, and the timeout is 10
                ' seconds.
                .Proxy = Nothing
                .Timeout = 10000
                .ContentType = "application/x-www-form-urlencoded"
                ' ContentLength must equal the byte count before the request stream is opened and
                ' written.
                .ContentLength = byte1.Length
            End With
            Using stream1 As System.IO.Stream = webRequest.GetRequestStream()
                stream1.Write(byte1, 0, byte1.Length)
                stream1.Close()
            End Using

            Dim responseData As String = String.Empty
            ' The response is read to the end in one go, and the result is whatever text the
            ' server returns.
            Using reader As System.IO.StreamReader = New System.IO.StreamReader(webRequest.GetResponse.GetResponseStream)
                responseData = reader.ReadToEnd
                reader.Close()
            End Using
            err = responseData
        Catch ex As Exception
            err = "#ERR " & ex.Message
        End Try
        Return err
    End Function

    Private Sub CallPostMethodFile(ByVal url As String, ByVal postData As String, ByVal file As String)
        Try

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

End Class
