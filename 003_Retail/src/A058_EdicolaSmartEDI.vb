' Exchanges files with a remote EDI server over FTP. The import button downloads delivery-note
' files and loads them into the database. The export button writes pending sales to a file,
' uploads it and records the last exported row. Both handlers read the settings rows through a
' stored procedure, and for each row settingsOK copies that row into the member fields before any
' transfer, so every helper works on whichever row was loaded last. GESTIONE_INFO_A_VIDEO is the
' one place that sets the status label, the result icons and the buttons' enabled state, and
' helper exceptions propagate to the click handlers, which turn them into a status code and a
' message box.
Imports System.Data.SqlClient
Imports Retail.GestioneDB
Imports Retail.Utilities.Generiche

Public Class A058_EdicolaSmartEDI
    ''' <summary>
    ''' Rescaler built at the end of the constructor and disposed in Me_FormClosed; no other member
    ''' uses it.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
    '#################################################################
    Private Const NOMEFORM = "A058_EdicolaSmartEDI"
    Private Const MSGPREFX As String = "XXXX"
    '-----------------------------------------------------------------
    Private _contenitoreMDI As Form = Nothing ' usato SOLO per il restore della forma alla chiusura
    Private _chiamante As Object = Nothing
    ''' <summary>
    ''' Added to the title-height (Y) and border-width (X) offsets passed to the rescaler; both are
    ''' forced to 0 when the form has no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0
    '#################################################################

#Region "Member data"

    ''' <summary>
    ''' Taken once at the start of each import and handed to every Bolla created in that run, so all
    ''' delivery notes of one click share the same value.
    ''' </summary>
    Private _OGGI As DateTime = Nothing
    ''' <summary>
    ''' The fields from here down to _DL are overwritten by settingsOK for each settings row, and
    ''' the helpers read them directly instead of taking parameters, so settingsOK must succeed for
    ''' a row before DwlBolle or generaMovimenti runs for it.
    ''' </summary>
    Private _TIPOFILE As String = String.Empty
    Private _PRODOTTIDIRECTORY As String = String.Empty
    Private _ART_KEYCLI As String = String.Empty
    Private _ART_KEYAZ As String = String.Empty
    Private _ART_UTENTE As String = String.Empty
    Private _ART_MARCA As String = String.Empty
    Private _ART_FORNITORE As String = String.Empty
    Private _ART_CATEGORIA As String = String.Empty
    Private _ART_GRUPPO As String = String.Empty
    Private _SCONTRINIDIRECTORY As String = String.Empty
    ''' <summary>
    ''' Sales file name: PV, then the date as yyyyMMdd, a dot and the lowercase file type; the same
    ''' name is used locally and on the server.
    ''' </summary>
    Private _NOME_SCONTRINI As String = String.Empty
    ''' <summary>
    ''' Copied from Vendite by generaMovimenti and sent to the database by writeMovimenti only after
    ''' a successful upload.
    ''' </summary>
    Private _ULTIMARIGASCONTRINIESPORTATA As Integer = 0
    Private _FTPHOST As String = String.Empty
    Private _FTPUID As String = String.Empty
    Private _FTPPWD As String = String.Empty
    Private _FTPFOLDER_BOLLE As String = String.Empty
    Private _FTPFOLDER_VENDITE As String = String.Empty
    Private _BCKFILES As Boolean = False
    Private _BCKDIRECTORY As String = String.Empty
    ''' <summary>
    ''' Backup prefix of the form "BCK_dd_MM_yyyy_HHmmss_", preceded by "BOL_" or "VEN_" in backup
    ''' file names.
    ''' </summary>
    Private _PREF_BCK As String = String.Empty
    ''' <summary>
    ''' PV must be exactly four characters with no spaces, because its value is compared with the
    ''' first four characters of remote file names to pick the files that belong to it.
    ''' </summary>
    Private _PV As String = String.Empty
    Private _DL As String = String.Empty

#End Region

#Region "Costruttore"

    ''' <summary>
    ''' The form has a fixed 680x180 size laid out for a 1024x768 reference screen and is then
    ''' handed to RidimensionamentoForm, which scales it to the real screen.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)

        MyBase.New()

        Try

            InitializeComponent()

            '_______________________________________________________________________________

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            '_______________________________________________________________________________
            '###### GESTIONE 1024x768 - INIZIO ######################
            Dim posX As Integer
            Dim posY As Integer
            Dim LARGHEZZA As Integer = 680
            Dim ALTEZZA As Integer = 180

            ' Standalone placement centres the form on the reference screen: (1024 - 680) / 2 =
            ' 172 and (768 - 180) / 2 = 294.
            posX = (1024 - LARGHEZZA) / 2
            posY = (768 - ALTEZZA) / 2

            With Me
                .Width = LARGHEZZA
                .Height = ALTEZZA
                Dim dimensioneFont As Decimal
                dimensioneFont = 8.25
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(dimensioneFont), .Font.Style)

                ' Inside an MDI container the form sits at the container's top-left corner and
                ' becomes its child. Standalone, it keeps the centred position, and the MDI
                ' offsets are zeroed so the rescaler receives only the global title and border
                ' sizes.
                If Not IsNothing(_contenitoreMDI) Then
                    .Location = New Point(0, 0)
                Else
                    .Location = New Point(posX, posY)
                End If

                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If

            End With

            ' The reference resolution and the designed width and height tell the rescaler how to
            ' map this layout; the MDI offsets are added to the title height and the border width.
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, LARGHEZZA, ALTEZZA)
            '###### GESTIONE 1024x768 - FINE ######################


            CaricaImmagini()
            CaricaTesti()

            If _VG_errMode = 144 Then
            End If


        Catch ex As Exception
            ' A setup failure is traced and shown, but construction does not stop, so the form can
            ' still open partly initialised.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

        ' The import button is wired here instead of with Handles; because this line is outside
        ' the Try, it runs even when setup failed.
        AddHandler _bn_import.Click, AddressOf _bn_import_Click
    End Sub

    Private Sub CaricaImmagini()

        Try
            With Me
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try
            '-------------------------------------------------------------
            With Me


            End With
            '-------------------------------------------------------------

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region "Events"

    Private Sub _btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnChiudi.Click

        Try
            Me.Close()
            '-------------------------------------------------------------------------------

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub Me_Deactivate(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Deactivate

        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
        End Try

    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Try

            ' Releases the rescaler before asking the application to collect garbage. A False
            ' result from Clean_GC becomes an exception, so it reaches the same error message as
            ' other failures.
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            If Not F_Application.Clean_GC Then
                Throw New Exception("Error on cleaning GC.")
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
        End Try
    End Sub

#End Region

#Region "Functions"

    ''' <summary>
    ''' Status codes: 1 and 3 mean waiting for import and export, 2 and 5 success, 7 and 8 nothing
    ''' to do, 4 a previous sales file still on the server, 6 and 9 communication errors, 10 and 11
    ''' bad settings.
    ''' </summary>
    Private Sub GESTIONE_INFO_A_VIDEO(ByVal tipo As Byte)
        '======================================select mode to manage+++++++++++++++++++++++++++++++
        Try

            ' All three buttons are disabled first, so no second transfer can start while the
            ' message is shown; the second Select decides whether they come back.
            _bn_import.Enabled = False
            _bn_export.Enabled = False
            _btnChiudi.Enabled = False

            Select Case tipo
                Case 1
                    _lblInfo.BackColor = Color.Azure
                    _pct_ok_Stat_Ven.Visible = False
                    _pct_ok_Stat_Bol.Visible = False
                    _lblInfo.Text = "ATTENDERE COLLEGAMENTO IN CORSO PER IMPORTAZIONE BOLLE..."
                Case 2
                    _lblInfo.BackColor = Color.LightGreen
                    _pct_ok_Stat_Ven.Visible = False
                    _pct_ok_Stat_Bol.Visible = True
                    _lblInfo.Text = "BOLLE IMPORTATE CORRETTAMENTE"
                Case 3
                    _lblInfo.BackColor = Color.Azure
                    _pct_ok_Stat_Ven.Visible = False
                    _pct_ok_Stat_Bol.Visible = False
                    _lblInfo.Text = "ATTENDERE COLLEGAMENTO IN CORSO PER ESPORTAZIONE VENDITE..."
                Case 4
                    _lblInfo.BackColor = Color.DarkSalmon
                    _pct_ok_Stat_Ven.Visible = False
                    _pct_ok_Stat_Bol.Visible = False
                    _lblInfo.Text = "PRIMA, IMPORTARE IN SMARTEDI LE VENDITE ESPORTATE IN PRECEDENZA" + vbCrLf + " E POI RITENTARE L'OPERAZIONE"
                Case 5
                    _pct_ok_Stat_Ven.Visible = True
                    _pct_ok_Stat_Bol.Visible = False
                    _lblInfo.BackColor = Color.LightGreen
                    _lblInfo.Text = "VENDITE ESPORTATE CORRETTAMENTE" + vbCrLf + " SI RICORDA DI IMPORTARLE IN SMARTEDI"
                Case 6
                    _lblInfo.BackColor = Color.OrangeRed
                    _pct_ok_Stat_Ven.Visible = False
                    _pct_ok_Stat_Bol.Visible = False
                    _lblInfo.Text = "ERRORE COMUNICAZIONE CON SERVER SMARTEDI PER IMPORTAZIONE BOLLE, CONTATTARE ASSISTENZA"
                Case 7
                    _lblInfo.BackColor = Color.Khaki
                    _pct_ok_Stat_Ven.Visible = False
                    _pct_ok_Stat_Bol.Visible = False
                    _lblInfo.Text = "NON CI SONO VENDITE DA ESPORTARE"
                Case 8
                    _lblInfo.BackColor = Color.Khaki
                    _pct_ok_Stat_Ven.Visible = False
                    _pct_ok_Stat_Bol.Visible = False
                    _lblInfo.Text = "NON CI SONO BOLLE DA IMPORTARE"
                Case 9
                    _lblInfo.BackColor = Color.OrangeRed
                    _pct_ok_Stat_Ven.Visible = False
                    _pct_ok_Stat_Bol.Visible = False
                    _lblInfo.Text = "ERRORE COMUNICAZIONE CON SERVER SMARTEDI PER ESPORTAZIONE VENDITE, CONTATTARE ASSISTENZA"

                Case 10
                    _lblInfo.BackColor = Color.OrangeRed
                    _pct_ok_Stat_Ven.Visible = False
                    _pct_ok_Stat_Bol.Visible = False
                    _lblInfo.Text = "ERRORE SETTAGGI SMARTEDI PER IMPORTAZIONE BOLLE, CONTATTARE ASSISTENZA"
                Case 11
                    _lblInfo.BackColor = Color.OrangeRed
                    _pct_ok_Stat_Ven.Visible = False
                    _pct_ok_Stat_Bol.Visible = False
                    _lblInfo.Text = "ERRORE SETTAGGI SMARTEDI PER ESPORTAZIONE VENDITE, CONTATTARE ASSISTENZA"
            End Select

            ' Only codes 1, 3 and 6 leave the buttons disabled. Every other code re-enables them,
            ' including a value outside 1 to 11, which changes no label.
            Select Case tipo
                Case 1, 3, 6
                Case Else
                    _bn_import.Enabled = True
                    _bn_export.Enabled = True
                    _btnChiudi.Enabled = True
            End Select
        Catch ex As Exception
            ' Here the exception is traced and only its message is shown, while the other handlers
            ' show the text returned by TraceErr.
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Msg.Err(ex.Message, True, 0)
        End Try
    End Sub

    Private Function read() As DataTable

        Dim dt As DataTable = Nothing

        Try
            dt = New DataTable("TABELLASETTINGS")


            Using cnSql = New SqlConnection(CNS(0))
                '
                'gestione connessione al database
                cnSql.Open()

                Dim sqlArr(0) As SqlClient.SqlParameter
                sqlArr(0) = GetPar_OUT("@msg", String.Empty, SqlDbType.VarChar, 4000)
                FillDataTableBySPInTransazione(cnSql, Nothing, "SP_SMARTEDI_READSETTINGS", sqlArr, dt)
                If CStr(sqlArr(0).Value) <> String.Empty Then
                    Throw New Exception(CStr(sqlArr(0).Value))
                End If
            End Using

        Catch ex As Exception
            ' The table is emptied and the exception rethrown, so the click handler goes to its
            ' error branch instead of looping over rows.
            If Not IsNothing(dt) Then
                dt.Clear()
            End If
            Throw ex
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Copies one settings row into the member fields, validates them and builds the current file
    ''' names. It returns False instead of throwing, after tracing the cause, so the caller can show
    ''' code 10 or 11. A missing column, a DBNull value or any failed rule in controlloSettaggi ends
    ''' up here.
    ''' </summary>
    Private Function settingsOK(ByVal row As DataRow) As Boolean
        Dim result As Boolean = False
        Try
            'muovi i settings in memory
            '------------------------------------------------------------
            _TIPOFILE = Trim(row("TIPOFILE"))
            _PRODOTTIDIRECTORY = Trim(operazioniSuFile.AdjustDir(row("PRODOTTIDIRECTORY"), False))
            _ART_KEYCLI = Trim(row("ART_KEYCLI"))
            _ART_KEYAZ = Trim(row("ART_KEYAZ"))
            _ART_UTENTE = Trim(row("ART_UTENTE"))
            _ART_MARCA = Trim(row("ART_MARCA"))
            _ART_FORNITORE = Trim(row("ART_FORNITORE"))
            _ART_CATEGORIA = Trim(row("ART_CATEGORIA"))
            _ART_GRUPPO = Trim(row("ART_GRUPPO"))
            _SCONTRINIDIRECTORY = Trim(operazioniSuFile.AdjustDir(row("SCONTRINIDIRECTORY"), False))
            _FTPHOST = Trim(row("FTPHOST"))
            ' Credentials, DL and PV are only right-trimmed, so leading spaces are kept; for DL
            ' and PV a leading space then fails the no-space checks.
            _FTPUID = RTrim(row("FTPUID"))
            _FTPPWD = RTrim(row("FTPPWD"))
            ' A leading slash is added when it is missing, so "bolle" becomes "/bolle" before
            ' AdjustDir processes the folder.
            _FTPFOLDER_BOLLE = operazioniSuFile.AdjustDir(Trim(CStr(IIf(row("FTPFOLDER_BOLLE").StartsWith("/"), "", "/")) & row("FTPFOLDER_BOLLE")), True)
            _FTPFOLDER_VENDITE = operazioniSuFile.AdjustDir(Trim(CStr(IIf(row("FTPFOLDER_VENDITE").StartsWith("/"), "", "/")) & row("FTPFOLDER_VENDITE")), True)
            _BCKFILES = row("BCKFILES")
            _BCKDIRECTORY = Trim(operazioniSuFile.AdjustDir(row("BCKDIRECTORY"), False))
            'leggi in DB DL e PV vedendite --> c'è bisogno
            _DL = RTrim(row("DL"))
            _PV = RTrim(row("PV"))
            controlloSettaggi()
            generazioneNomiFile()
            result = True

        Catch ex As Exception
            result = False
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Checks the directories and keys in a fixed order and creates any missing local directories.
    ''' The first failed rule throws, and settingsOK traces it and reports bad settings.
    ''' </summary>
    Private Sub controlloSettaggi()
        Dim ex As Exception
        Try
            'controllo delle directory
            If _PRODOTTIDIRECTORY = "\" Then
                ' A directory equal to a lone backslash is treated as an empty setting.
                Throw New Exception("La directory della bolla non puo essere vuota.")
            End If
            If _SCONTRINIDIRECTORY = "\" Then
                Throw New Exception("La directory delle vendite non puo essere vuota.")
            End If
            ' The delivery-note and sales directories must differ, so the import and export sides
            ' never share a working folder.
            If _PRODOTTIDIRECTORY = _SCONTRINIDIRECTORY Then
                Throw New Exception("Le directory delle vendite e delle Bolle non possono coincidere.")
            End If
            If Not System.IO.Directory.Exists(_PRODOTTIDIRECTORY) Then
                System.IO.Directory.CreateDirectory(_PRODOTTIDIRECTORY)
            End If
            If Not System.IO.Directory.Exists(_SCONTRINIDIRECTORY) Then
                System.IO.Directory.CreateDirectory(_SCONTRINIDIRECTORY)
            End If
            '
            If _BCKFILES Then
                ' With backups on, the backup directory must be non-empty and differ from both
                ' working directories; the Case values are the current directory settings and are
                ' tested in that order.
                Select Case _BCKDIRECTORY
                    Case "\"
                        Throw New Exception("La directory di BCK non puo essere vuota.")
                    Case _PRODOTTIDIRECTORY
                        Throw New Exception("Le directory Prodotti e Bck non possono coincidere.")
                    Case _SCONTRINIDIRECTORY
                        Throw New Exception("Le directory vendite e Bck non possono coincidere.")
                End Select
                If Not System.IO.Directory.Exists(_BCKDIRECTORY) Then
                    System.IO.Directory.CreateDirectory(_BCKDIRECTORY)
                End If
            End If

            'controllo chiavi numero caratteri
            If _ART_KEYAZ.Length <> 3 Then
                ' Both keys are checked after trimming and must be exactly three characters, so
                ' "AB" or "ABCD" is rejected.
                Throw New Exception("ART_KEYAZ deve essere di 3 caratteri.")
            End If
            If _ART_KEYCLI.Length <> 3 Then
                Throw New Exception("ART_KEYCLI deve essere di 3 caratteri.")
            End If

            'nome file scontrini
            If _DL = String.Empty OrElse _DL.Contains(" ") Then
                Throw New Exception("Nella tabella SMARTEDI_SETTINGS il campo DL NON deve essere vuoto e non sono ammessi spazi nel campo.")
            End If
            ' PV is the fixed four-character prefix of the sales file name and the key for
            ' matching remote delivery-note files.
            If _PV.Length <> 4 OrElse _PV.Contains(" ") Then
                Throw New Exception("Nella tabella SMARTEDI_ANA_DL il campo PV deve essere lungo fisso 4, non sono ammessi spazi nel campo.")
            End If

        Catch ex
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Builds names from the clock. With PV "1234" and type "TXT", the sales name is "1234" +
    ''' yyyyMMdd + ".txt", 16 characters. The backup prefix includes hours, minutes and seconds, so
    ''' runs in different seconds get different backup names.
    ''' </summary>
    Private Sub generazioneNomiFile()
        Dim prefix As String
        Dim ex As Exception
        Try
            'SCONTRINI
            prefix = Format(DatePart(DateInterval.Year, Now), "0000") & Format(DatePart(DateInterval.Month, Now), "00") & Format(DatePart(DateInterval.Day, Now), "00") & "." & _TIPOFILE.ToLower
            _NOME_SCONTRINI = _PV & prefix
            'NOME FILE BCK
            _PREF_BCK = "BCK_" & Format(DatePart(DateInterval.Day, Now), "00") & "_" & Format(DatePart(DateInterval.Month, Now), "00") & "_" & Format(DatePart(DateInterval.Year, Now), "0000") & "_" & Format(DatePart(DateInterval.Hour, Now), "00") & Format(DatePart(DateInterval.Minute, Now), "00") & Format(DatePart(DateInterval.Second, Now), "00") & "_"


        Catch ex
            Throw ex
        End Try
    End Sub

    Public Sub writeMovimenti()

        'inserimento nella tabella Smartedi_ANA_Movimenti con la chiave
        'SP_SMARTEDI_ANA_MOVIMENTI
        Dim cn As New SqlConnection
        Try
            ' The row number sent here is the one the last generaMovimenti call stored, so this
            ' method must follow generaMovimenti for the same settings row.
            Dim sqlParams(3) As SqlClient.SqlParameter
            Dim ex As Exception
            Try
                cn.ConnectionString = CNS(0)
                cn.Open()

                'con i settaggi
                sqlParams(0) = GetPar__IN("@ultimaRigaScontriniEsportata", _ULTIMARIGASCONTRINIESPORTATA, SqlDbType.Int, 0)
                sqlParams(1) = GetPar_OUT("@msg", String.Empty, SqlDbType.VarChar, 4000)
                sqlParams(2) = GetPar__IN("@dl", _DL, SqlDbType.VarChar, 3)
                sqlParams(3) = GetPar__IN("@pv", _PV, SqlDbType.VarChar, 4)

                EseguiSPInTransazione(cn, Nothing, "SP_SMARTEDI_WRITESETTINGS_MOVIMENTI", sqlParams, 0)

                If CStr(sqlParams(1).Value) <> String.Empty Then
                    Throw New Exception(CStr(sqlParams(1).Value))
                End If

            Catch ex
                Throw ex
            End Try
        Finally
            KillConn(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Downloads the current PV's delivery-note files from the remote folder and processes each
    ''' one. bolleSN is only ever set to True, so across several settings rows it records whether
    ''' any file was processed at all.
    ''' </summary>
    Private Sub DwlBolle(ByRef bolleSN As Boolean)
        Dim ex As Exception
        Dim ftpOP As Retail.Utilities.FTP.FTPclient = Nothing
        Try
            ftpOP = New Retail.Utilities.FTP.FTPclient(_FTPHOST, _FTPUID, _FTPPWD)

            ' The global setting "SI" (in any case) selects a detailed listing that supplies full
            ' paths. Otherwise a plain name list is filtered by FindExt and the paths are built
            ' from _FTPFOLDER_BOLLE.
            If Libreria_Impostazioni._VG_SMARTEDI_DWL_listaDettagliata.ToUpper() = "SI" Then
                Dim listaDettagliata As Retail.Utilities.FTP.FTPdirectory
                listaDettagliata = ftpOP.ListDirectoryDetail(_FTPFOLDER_BOLLE)
                Dim listaFilesBK As Retail.Utilities.FTP.FTPdirectory
                listaFilesBK = listaDettagliata.GetFiles(_TIPOFILE.ToLower)

                For Each f As Retail.Utilities.FTP.FTPfileInfo In listaFilesBK 'nellFTP
                    ' A name that is not 16 characters long aborts the whole import, skipping the
                    ' files not yet handled, and the handler shows code 6.
                    If f.Filename.Length <> 16 Then
                        Throw New Exception("Lunghezza nome file della bolla in FTP non Corretta. File: " & f.Filename)
                    End If
                    ' Only files whose first four characters equal PV are taken; all other files
                    ' are left on the server untouched.
                    If _PV = Strings.Left(f.Filename, 4) Then
                        ' Each file goes through download, an optional backup copy named "BOL_"
                        ' plus the backup prefix, remote delete, and then loading; the remote copy
                        ' is already gone when GestioneBolle runs.
                        ftpOP.Download(f.FullName, _PRODOTTIDIRECTORY & f.Filename, True)
                        If _BCKFILES Then
                            IO.File.Copy(_PRODOTTIDIRECTORY & f.Filename, _BCKDIRECTORY & "BOL_" & _PREF_BCK & f.Filename, True)
                        End If
                        ftpOP.FtpDelete(f.FullName)

                        'caricamento e manipolazione delle righe BOLLA
                        GestioneBolle(_PRODOTTIDIRECTORY & f.Filename)
                        bolleSN = True
                    End If

                Next
            Else
                Dim fileDaDwl As List(Of String) = ftpOP.ListDirectory(_FTPFOLDER_BOLLE)
                Dim dwlToDo As List(Of String) = fileDaDwl.FindAll(AddressOf FindExt)

                For Each f As String In dwlToDo
                    If f.Length <> 16 Then
                        Throw New Exception("Lunghezza nome file della bolla in FTP non Corretta. File: " & f)
                    End If
                    If _PV = Strings.Left(f, 4) Then
                        ftpOP.Download(_FTPFOLDER_BOLLE & f, _PRODOTTIDIRECTORY & f, True)
                        If _BCKFILES Then
                            IO.File.Copy(_PRODOTTIDIRECTORY & f, _BCKDIRECTORY & "BOL_" & _PREF_BCK & f, True)
                        End If
                        ftpOP.FtpDelete(_FTPFOLDER_BOLLE & f)

                        'caricamento e manipolazione delle righe BOLLA
                        GestioneBolle(_PRODOTTIDIRECTORY & f)
                        bolleSN = True
                    End If
                    '
                Next
            End If

        Catch ex
            Throw ex
        Finally
            If Not IsNothing(ftpOP) Then
                ftpOP = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Gives the current settings and _OGGI to a new Bolla for one downloaded file, then loads the
    ''' file, writes it to the database and removes it, in that order. Any error propagates to the
    ''' import handler.
    ''' </summary>
    Private Sub GestioneBolle(ByVal file As String)
        Dim bolla As Bolla = Nothing
        Dim ex As Exception
        Try
            bolla = New Bolla(_DL, _PV)
            'passaggio settings

            With bolla
                ._ART_KEYAZ_ = _ART_KEYAZ
                ._ART_KEYCLI_ = _ART_KEYCLI
                ._ART_UTENTE_ = _ART_UTENTE
                ._OGGI_ = _OGGI
                ._ART_MARCA_ = _ART_MARCA
                ._ART_FORNITORE_ = _ART_FORNITORE
                ._ART_CATEGORIA_ = _ART_CATEGORIA
                ._ART_GRUPPO_ = _ART_GRUPPO
                ._PERCORSO_LOCALE_ = file
                .caricaFromFile()
                .scaricaToDb()
                .eliminaFile()
            End With
        Catch ex
            Throw ex
        Finally
            If Not IsNothing(bolla) Then
                bolla = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Predicate for List.FindAll that compares the file extension with a dot plus the lowercase
    ''' file type, so type "TXT" accepts "x.txt".
    ''' </summary>
    Private Function FindExt(ByVal nomeFile As String) As Boolean
        If System.IO.Path.GetExtension(nomeFile) = "." & _TIPOFILE.ToLower Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Importazione bolle, speculare a _bn_export_Click: un passaggio per ogni riga di settaggi.
    ''' Codici a video: 1 attesa, 10 settaggi errati, 2 bolle importate, 8 nessuna bolla, 6 errore
    ''' di comunicazione.
    ''' </summary>
    Private Sub _bn_import_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            GESTIONE_INFO_A_VIDEO(1)
            ' Repaints the label now, because the transfer that follows runs inside this click
            ' handler and blocks painting until it ends.
            Me.Refresh()
            Dim bolleSN As Boolean = False
            _OGGI = Now ' the last update the notes' rows are stored with (SmallDateTime: never the empty date)
            ' Settings are read once. Each row overwrites the member fields before DwlBolle uses
            ' them, and a bad row returns at code 10 after earlier rows have already been
            ' imported.
            For Each row As DataRow In read.Rows
                If Not settingsOK(row) Then
                    GESTIONE_INFO_A_VIDEO(10)
                    Me.Refresh()
                    Return
                End If
                DwlBolle(bolleSN)
            Next
            ' After all rows, code 2 means at least one file was processed and code 8 means none
            ' was.
            If bolleSN Then
                GESTIONE_INFO_A_VIDEO(2)
            Else
                GESTIONE_INFO_A_VIDEO(8)
            End If
        Catch ex As Exception
            ' Any exception, whether from reading settings, from FTP or from loading a note, ends
            ' the run here with code 6, which leaves the buttons disabled.
            GESTIONE_INFO_A_VIDEO(6)
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' For each settings row: validate it, build the sales file, upload it when FTP credentials are
    ''' set, and delete the local file.
    ''' </summary>
    Private Sub _bn_export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn_export.Click
        Try
            GESTIONE_INFO_A_VIDEO(3)
            Me.Refresh()
            Dim cont As Integer = 0
            For Each row As DataRow In read.Rows
                If Not settingsOK(row) Then
                    GESTIONE_INFO_A_VIDEO(11)
                    Me.Refresh()
                    Return
                End If
                ' generaMovimenti returns False when there are no sales, and that row is skipped
                ' without being counted.
                If generaMovimenti() Then
                    ' A missing host, user or password shows code 11 but does not stop the loop;
                    ' the row is still counted and its local file deleted.
                    If _FTPHOST <> String.Empty AndAlso _FTPUID <> String.Empty AndAlso _FTPPWD <> String.Empty Then
                        UplVendite()
                    Else
                        GESTIONE_INFO_A_VIDEO(11)
                    End If
                    cont += 1
                    ' The local sales file is removed in every case: after an upload, after
                    ' UplVendite refused it with code 4, or when it was never sent.
                    If IO.File.Exists(_SCONTRINIDIRECTORY & _NOME_SCONTRINI) Then
                        IO.File.Delete(_SCONTRINIDIRECTORY & _NOME_SCONTRINI)
                    End If
                End If
            Next

            ' Code 7 is shown only when no row had sales; otherwise the final status is whatever
            ' the last counted row left, such as 5, 4 or 11.
            If cont = 0 Then
                GESTIONE_INFO_A_VIDEO(7)
            End If

            '--------------------------------------------------------------------------
        Catch ex As Exception
            ' Any exception, whether from reading settings, writing the file or uploading, shows
            ' code 9.
            GESTIONE_INFO_A_VIDEO(9)
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the pending sales for the current DL and PV into a Vendite object and returns False if
    ''' there are none. Otherwise it saves the last exported row number and writes the sales file,
    ''' with a backup path of "VEN_" plus the backup prefix plus the sales name.
    ''' </summary>
    Private Function generaMovimenti() As Boolean
        Dim result As Boolean = True
        Dim vendite As Vendite = Nothing
        Dim ex As Exception
        Try
            vendite = New Vendite(_DL, _PV)
            With vendite
                ._PERCORSO_FILE_ = _SCONTRINIDIRECTORY & _NOME_SCONTRINI
                ._BCKFILES_ = _BCKFILES
                ._TIPOFILE_ = _TIPOFILE
                ._PREF_BCK_ = _PREF_BCK
                'name file comprehensive of location directory
                '-------------------------------------------------------------------
                ._PERCORSO_BCK_ = _BCKDIRECTORY & "VEN_" & _PREF_BCK & _NOME_SCONTRINI
                .caricaFromDb()
                If Not ._VenditeSN_ Then
                    'non ci sono righe da aggiornare
                    result = ._VenditeSN_
                    Return result
                End If
                ' The value is stored in the form so writeMovimenti can save it after the upload;
                ' it is read before scaricaToFile writes the file.
                _ULTIMARIGASCONTRINIESPORTATA = ._ULTIMARIGASCONTRINIESPORTATA_
                .scaricaToFile()
            End With
        Catch ex
            result = False
            Throw ex
        Finally
            If Not IsNothing(vendite) Then
                vendite = Nothing
            End If
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Uploads only when the remote sales folder holds no file with this PV prefix and the same
    ''' extension. Otherwise it shows code 4 and returns without uploading or calling
    ''' writeMovimenti, so the stored last exported row stays unchanged.
    ''' </summary>
    Private Sub UplVendite()
        Dim ex As Exception
        Dim ftpOP As Retail.Utilities.FTP.FTPclient = Nothing
        Try
            ftpOP = New Retail.Utilities.FTP.FTPclient(_FTPHOST, _FTPUID, _FTPPWD)
            Dim fileGiaPresenti As List(Of String) = ftpOP.ListDirectory(_FTPFOLDER_VENDITE)
            Dim ext As String = String.Empty
            For Each File As String In fileGiaPresenti
                ext = System.IO.Path.GetExtension(File)
                If _PV = Strings.Left(File, 4) AndAlso ext = "." & _TIPOFILE.ToLower Then
                    'GESTIONE MESSAGGIO
                    GESTIONE_INFO_A_VIDEO(4)
                    Exit Sub
                End If
            Next

            'upload
            ftpOP.Upload(_SCONTRINIDIRECTORY & _NOME_SCONTRINI, _FTPFOLDER_VENDITE & _NOME_SCONTRINI)
            '----------------------------------------------------------------
            writeMovimenti()
            ' Code 5 appears only after both the upload and writeMovimenti succeed. Because the
            ' upload comes first, the last exported row is saved only once the file is on the
            ' server; if the upload throws, the export handler shows code 9 and nothing is
            ' written.
            GESTIONE_INFO_A_VIDEO(5)
            Exit Sub
        Catch ex
            Throw ex

        Finally
            If Not IsNothing(ftpOP) Then
                ftpOP = Nothing
            End If
        End Try
    End Sub

#End Region

End Class
