Imports Microsoft.VisualBasic.ControlChars
Imports System.Data.SqlClient
Imports Retail.ProgressBar.ProgressBar
Imports Utility
Imports RetailModels.Allineamento_TabelleHO_LS
Imports Retail.Costanti
Imports RetailModels
Imports System.ComponentModel
Imports RetailModels.EnumTipoConferma
Imports System.Math
Imports LanguageResources
Imports Retail.F_Application

Partial Public Class C001_VendingMachine_Anagrafica
    Inherits System.Windows.Forms.Form

#Region "PARTE GRAFICA"
#End Region

    'form per le utility

    'rif al form contenitore MDI
    'offset, usato per ridimensioanre l'area del parent di conseguenza
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

    ''' <summary>
    ''' This is the gate read by FormClosing. Only esci_Click sets it to True, so the exit button is
    ''' the one way to close the form.
    ''' </summary>
    Private _chiudi As Boolean = False
#Region "Variabili"

    ''' <summary>
    ''' Selected does not fire for the page shown at start, so this initial value stands until the
    ''' user changes tab. Automatika, not listed below, maps to 5.
    ''' </summary>
    Private _tipo As Integer = 1
    '1 tabella LSRV
    'ip,porta,tensione1,tensione2
    '2 tabella EVOX
    'ip,porta,tensione1,tensione2
    '3 tabella Azkoyen
    'mail,lettoreSER
    '4 tabella TecnoDistributori
    'ip,porta

    Private TABELLACLIENTI As New DataTable("TABELLACLIENTI")
    Private TABELLAOPERATORI As New DataTable("TABELLAOPERATORI")
    Private TABELLAPOSTAZIONI As New DataTable("TABELLAPOSTAZIONI")
    Private IDTOUCH As New DataTable("IDTOUCH")

    Dim _editRigaLSRV As Boolean = False
    Dim _ip As String = String.Empty
    Dim _porta As Integer = 0
    Dim _mail As String = String.Empty
    Dim _editRigaEVX As Boolean = False
    Dim _mailEVX As String = String.Empty
    Dim _ipEVX As String = String.Empty
    Dim _editRigaAM As Boolean = False
    Dim _mailAM As String = String.Empty
    Dim _serialAM As String = String.Empty
    Dim _editRigaTECNOD As Boolean = False
    Dim _mailTECNOD As String = String.Empty
    Dim _ipTECNOD As String = String.Empty
    Dim _portaTECNOD As Integer = 0
    Dim _editRigaAutomatika As Boolean = False
    Dim _mailAutomatika As String = String.Empty
    Dim _serialAutomatika As String = String.Empty



#End Region

    ''' <summary>
    ''' Costruttore
    ''' </summary>
    ''' <param name="chiamante">Form chiamante</param>
    ''' <param name="contenitoreMDI">form MDI contenitore</param>
    ''' <param name="offsetMDIX">puntatore offset asse X</param>
    ''' <param name="offsetMDIY">puntatore offset asse Y</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        ' Errors are shown, not rethrown, so the caller still gets an instance even if setup
        ' stopped partway, for example before the rescaler or the grid bindings were created.
        Try
            ' This call is required by the Windows Form Designer.
            InitializeComponent()
            formattagrigliaClienti()
            formattagrigliaOperatori()
            formattagrigliaPostazioni()

            formattagrigliaIdTouch()

            ' TabPage LSRV
            formattagrigliaLSRV()
            ' TabPage EVX
            formattagrigliaEVX()
            ' TabPage Azkoyen
            formattagrigliaAM()
            ' TabPage TecnoDistributori
            formattagrigliaTECNODISTRIBUTORI()
            ' TabPage Automatika
            formattagrigliaAutomatika()



            ' Add any initialization after the InitializeComponent() call.

            'memorizzazione forms
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI

            'offset
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            ' 893 x 442 is also passed to RidimensionamentoForm as the design size. Change both
            ' together, or the rescale works from the wrong base.
            With Me

                'dimensioni del FORM [VB]
                .Width = 893
                .Height = 442


                'font
                .Font = New System.Drawing.Font(.Font.FontFamily, Convert.ToSingle(CDec(8.25)), .Font.Style)

                'posizione del form
                If Not IsNothing(_contenitoreMDI) Then
                    ' As an MDI child, the form sits at the top-left of the parent's client area.
                    ' On its own it is placed at 88,55.
                    .Location = New Point(0, 0)
                Else
                    .Location = New Point(88, 55)
                End If

                'setta lo stile a MDI children
                'La proprietà FormBorderStyle del form deve essere impostata su None.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' The offsets are cleared before RidimensionamentoForm is built below. Without
                    ' an MDI container, the rescale is then not shifted for title or border space
                    ' of a parent that does not exist.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If

            End With

            'setto il form, il suo parent ed il suo controllo MDI contenitore
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 893, 442)

            'carica  immagini
            CaricaImmagini()

            'carica  i testi
            CaricaTesti()


            If _VG_errMode = enErrorMode.eM_Debug Then

            End If

            ' The grids are bound while the tables are still empty. Their rows are loaded later,
            ' in the Load handler.
            _dgv_clienti.DataSource = (TABELLACLIENTI)
            _dgv_operatori.DataSource = (TABELLAOPERATORI)
            _dgv_postazioni.DataSource = (TABELLAPOSTAZIONI)

            _dgv_IdTouch.DataSource = IDTOUCH

        Catch Err As Exception
            'errori generici non gestiti
            Msg.Err(GestioneErrori.TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True, LanguageForm.MsgBox.LangMsg.Msg_Errore)
        End Try

    End Sub

    ''' <summary>
    ''' carica immagini della form
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CaricaImmagini()
        Try
            'carica immagini
            With Me
            End With

        Catch Err As Exception
            'errori generici non gestiti
            Msg.Err(GestioneErrori.TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True, LanguageForm.MsgBox.LangMsg.Msg_Errore)
        End Try
    End Sub

    ''' <summary>
    ''' carica tesi  delle diverse label di cui non è stato definito immagine, come richiesto a gui
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CaricaTesti()
        Try

        Catch Err As Exception
            'errori generici non gestiti
            Msg.Err(GestioneErrori.TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True, LanguageForm.MsgBox.LangMsg.Msg_Errore)
        End Try
    End Sub

    ''' <summary>
    ''' esce
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub esci_Click(sender As System.Object, e As System.EventArgs) Handles _bnEsci.Click
        Try
            ' The settings are saved before _chiudi is set. If aggiornaSettaggi throws, _chiudi
            ' stays False, the error is shown and the form stays open.
            aggiornaSettaggi()
            ' This must be set before Me.Close(), otherwise FormClosing cancels the close.
            _chiudi = True

            'esci
            Me.Close()

        Catch Err As Exception
            'errori generici non gestiti
            Msg.Err(GestioneErrori.TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True, LanguageForm.MsgBox.LangMsg.Msg_Errore)
        End Try
    End Sub

    ''' <summary>
    ''' Any close that is not started by the exit button is cancelled here, including the title-bar
    ''' close and Alt+F4. Because this is an MDI child, cancelling here can also stop the MDI parent
    ''' from closing while this form is open.
    ''' </summary>
    Private Sub C001_VendingMachine_Anagrafica_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If _chiudi = False Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' gestione chiusura form
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

        Catch Err As Exception
            'errori generici non gestiti
            Msg.Err(GestioneErrori.TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True, LanguageForm.MsgBox.LangMsg.Msg_Errore)
        End Try
    End Sub

    ''' <summary>
    ''' gestione chiusura OK della form
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            'distrugge l'oggetto _CLSrescaleForm
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            'clean gc
            If Not Clean_GC() Then
                Throw New Exception("Error on cleaning GC.")
            End If
        Catch Err As Exception
            'errori generici non gestiti
            Msg.Err(GestioneErrori.TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True, LanguageForm.MsgBox.LangMsg.Msg_Errore)
        End Try
    End Sub
    ''' <summary>
    ''' verifica se il valore dell'oggetto è nothing o dbnull
    ''' </summary>
    ''' <param name="obj">valore da verificare</param>
    ''' <returns>TRUE oggetto è nothing o dbnull</returns>
    ''' <remarks></remarks>
    Private Function IsNothingOrIsDBNull(ByVal obj As Object) As Boolean
        Dim returnValue As Boolean = False

        Try
            'ritorna caso 
            returnValue = (IsNothing(obj) Or IsDBNull(obj))

        Catch ex As Exception
            Throw ex

        End Try

        Return returnValue
    End Function
    ''' <summary>
    ''' One Try covers every step. If one loader throws, the lists and brand grids after it stay
    ''' unloaded, and the error is only shown.
    ''' </summary>
    Private Sub C001_AnagraficaVendingMachine_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            'carica griglie
            riempiGrigliaClienti()
            riempiGrigliaOperatori()
            riempiGrigliaPostazioni()

            riempiGrigliaIdTouch()


            'carica dati tabelle LSRV,EVX,AM,TECNOD

            AggiornaGrigliaLSRV()
            AggiornaGrigliaEVX()
            AggiornaGrigliaAM()
            AggiornaGrigliaTECNOD()
            AggiornaGrigliaAutomatika()


        Catch Err As Exception
            'errori generici non gestiti
            Msg.Err(GestioneErrori.TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True, LanguageForm.MsgBox.LangMsg.Msg_Errore)
        End Try
    End Sub

    Private Sub _tbMachines_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles _tbMachines.Selected
        Try

            ' Tab pages are matched by their designer Name string. Renaming a page breaks the
            ' mapping silently. An unmatched name leaves _tipo at its previous value.
            Select Case e.TabPage.Name
                Case "_tbPageLSRV"
                    _tipo = 1
                Case "_tbPagEVX"
                    _tipo = 2
                Case "_tbPagAM"
                    _tipo = 3
                Case "_tbPagTecnoD"
                    _tipo = 4
                Case "_tbPageAutomatika"
                    _tipo = 5
                Case Else

            End Select

        Catch Err As Exception
            ' 0 matches no tab, so after an error no brand counts as selected.
            _tipo = 0
            'errori generici non gestiti
            Msg.Err(GestioneErrori.TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True, LanguageForm.MsgBox.LangMsg.Msg_Errore)
        End Try
    End Sub

End Class
