' Sets up a form that lists esercente entries and edits their details. The constructor sizes and
' places the form, attaches it to an optional MDI container and builds the rescaling helper. The
' Load handler then fills the combo boxes. Each combo is bound to a Dictionary through a
' BindingSource, so it shows the Value text and returns the Key. The _FirstTime flag, set in the
' constructor, decides in Load whether the esercente list is re-read or the form is initialized
' with the esercente selector disabled.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Xml.Serialization
Imports Retail.GestioneDB

Partial Public Class A213_Esercente
    Inherits System.Windows.Forms.Form

#Region "Variabili"

    ''' <summary>
    ''' Gate for closing: while it is False, every close request is cancelled in FormClosing,
    ''' including the user's, so it must become True before the form can close.
    ''' </summary>
    Private _chiudi As Boolean = False

    ''' <summary>
    ''' Parametro booleano 
    ''' </summary>
    Private _FirstTime As Boolean = False

#End Region


    ''' <summary>
    ''' When firstTime is omitted it is False, which selects the reload path in Load. Any exception
    ''' during setup is reported through Msg.Err and not raised, so the caller still receives the
    ''' form object.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As System.Windows.Forms.Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, Optional ByVal firstTime As Boolean = False)

        Try

            ' La chiamata è richiesta dalla finestra di progettazione.
            Me.InitializeComponent()

            ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

            ' Imposto le variabili mdi
            Me._chiamante = chiamante
            Me._contenitoreMDI = contenitoreMDI
            Me._offsetMDIX = offsetMDIX
            Me._offsetMDIY = offsetMDIY

            ' Setto le dimensioni e le caratterisctiche del form
            With Me
                .Width = 528
                .Height = 652
                .Font = New System.Drawing.Font(.Font.FontFamily, System.Convert.ToSingle(8.25D), .Font.Style)
                ' Inside an MDI container the form sits at the container's client origin;
                ' standalone it opens at the fixed point 88,55.
                If Not IsNothing(Me._contenitoreMDI) Then
                    .Location = New System.Drawing.Point(0, 0)
                Else
                    .Location = New System.Drawing.Point(88, 55)
                End If
            End With

            ' Il padre del form attivo sarà la finesta MDI
            If Not IsNothing(Me._contenitoreMDI) Then
                Me.MdiParent = Me._contenitoreMDI
            Else
                '-- Se non ha parent significa che viene aperta come finestra indipendente quindi inizializzo le sue proprietà mdi
                Me._offsetMDIX = 0
                ' The offsets are zeroed before the RidimensionamentoForm below is built. So for a
                ' standalone form the title and border values passed to it are the plain
                ' _VG_SCALING ones, and an offsetMDIY of 30 only adds to the title height when a
                ' container was given. The 528 and 652 passed there repeat the size set above,
                ' against a 1024x768 reference.
                Me._offsetMDIY = 0
            End If

            ' --
            Me._CLSrescaleForm = New RidimensionamentoForm(Me,
                                                           New Decimal(1024), New Decimal(768),
                                                           _VG_SCALING_titoloHeightFTW + Me._offsetMDIY,
                                                           _VG_SCALING_bordoWidthFTW + Me._offsetMDIX,
                                                           _VG_SCALING_bordoHeightFTW,
                                                           _VG_SCALING_offsetFonts,
                                                           _VG_SCALING_antisbordo,
                                                           New Decimal(528),
                                                           New Decimal(652))


            ' Carico le immagini
            Me.CaricaImmagini()

            ' carico i testi
            Me.CaricaTesti()

            If (_VG_errMode = enErrorMode.eM_Debug) Then

            End If

            ' --
            Me._FirstTime = firstTime

            ' focus
            Me.DA_txtIdPaese.Focus()
            ' Focus is requested again in Load; this call runs before the form is shown.
            Me.DA_txtIdPaese.Select()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

#Region "Caricamento e gestione testi immagini"

    Private Sub CaricaImmagini()

        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub CaricaTesti()

        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Cancelling here stops the close, so Me_FormClosed and its disposal of the rescaler do not
    ''' run.
    ''' </summary>
    Private Sub A213_Esercente_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If Not Me._chiudi Then e.Cancel = True
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try

            ' Releases the rescaling helper created in the constructor. A False result from
            ' F_Application.Clean_GC is turned into an exception that the Catch reports.
            Me._CLSrescaleForm.Dispose()
            Me._CLSrescaleForm = Nothing

            If Not F_Application.Clean_GC() Then Throw New Exception("Error on cleaning GC.")

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#Region "LOAD/INIZIALIZE FORM"
    Private Sub A213_Esercente_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Me.DA_txtIdPaese.Focus()
            Me.DA_txtIdPaese.Select()

            ' Binds the esercente combo from whatever _VG_Esercenti_LISTA holds now, with the
            ' prompt row selected; the first-time branch keeps this binding.
            Me.gestioneComboListaEsercenti()

            If Me._FirstTime Then
                Me.initialize()
                Me._cmbListaEsercenti.Enabled = False
            Else
                ' The reader is disposed by Using once its _lista_ is stored in the global list.
                ' The combo is then bound a second time so it shows the freshly read entries.
                Using l_objReader As New listOfEsercenti
                    _VG_Esercenti_LISTA = l_objReader._lista_
                End Using
                Me.gestioneComboListaEsercenti()
            End If

            ' The XXXX and XX members are the initial selections of the enum combos.
            Me.gestioneComboRegimeFiscale(AdE.RegimeFiscaleType.XXXX)
            Me.gestioneComboSocioUnico(AdE.SocioUnicoType.XX)
            Me.gestioneComboStatoLiquidazione(AdE.StatoLiquidazioneType.XX)
            Me.gestioneSoggettoEmittente(AdE.SoggettoEmittenteType.XX)

            gestioneComboCartelle(A213_gestioneCartelle.SA)

            ' The three HO_ fields show asterisks instead of the typed characters.
            HO_usr.PasswordChar = "*"c
            HO_pwd.PasswordChar = "*"c
            HO_iv.PasswordChar = "*"c

            ' Attached only after every combo is bound, so the SelectedValue assignments made
            ' while loading do not run the handler.
            AddHandler Me._cmbListaEsercenti.SelectedValueChanged, AddressOf Me._cmbListaEsercenti_SelectedValueChanged

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps only the entries of _VG_Esercenti_LISTA accepted by listOfEsercenti.esercenteVisible,
    ''' and selects selectedValue.
    ''' </summary>
    Private Sub gestioneComboListaEsercenti(Optional ByVal selectedValue As Esercente = Nothing)

        Try

            Dim l_dic As New Dictionary(Of Esercente, String)

            ' Without a selection, a new empty Esercente is added first as a prompt row and
            ' becomes the selected key. The combo then opens on the instruction text and not on a
            ' real esercente.
            If IsNothing(selectedValue) Then
                Dim l_e As New Esercente()
                l_dic.Add(l_e, "....Selezionare l'esercente dalla lista....")
                selectedValue = l_e
            End If

            For Each p As Esercente In _VG_Esercenti_LISTA.FindAll(AddressOf listOfEsercenti.esercenteVisible)
                ' The label is the trimmed denominazione when it is not blank, otherwise cognome
                ' and nome. For example, denominazione "  " with cognome "X" and nome "Y" gives "X
                ' Y". Dictionary.Add throws if two entries are equal as keys.
                l_dic.Add(p, IIf(p._DA_denominazione.Trim() = String.Empty, p._DA_cognome.Trim() + " " + p._DA_nome.Trim(), p._DA_denominazione.Trim()))
            Next

            With Me._cmbListaEsercenti
                .DisplayMember = "Value"
                .ValueMember = "Key"
                ' A BindingSource over a Dictionary exposes KeyValuePair items. DisplayMember
                ' "Value" shows the text, and ValueMember "Key" makes SelectedValue the Esercente
                ' object itself. SelectedValue is set after DataSource because it is matched
                ' against the bound keys.
                .DataSource = New BindingSource(l_dic, Nothing)
                .SelectedValue = selectedValue
            End With

        Catch ex As Exception
            ' Errors go to the caller, and the Catch in Load reports them through Msg.Err.
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Builds one row per AdE.RegimeFiscaleType value, labelled by
    ''' eDocumentoLoader.descrizioneEnumerazione, and binds the rows the same way as the esercente
    ''' combo.
    ''' </summary>
    Private Sub gestioneComboRegimeFiscale(ByVal selectedValue As AdE.RegimeFiscaleType)

        Try

            Dim l_dic As New Dictionary(Of AdE.RegimeFiscaleType, String)

            ' Enum.GetValues lists every member, so two members that share one underlying value
            ' would make Add throw on the repeated key.
            For Each l_en As AdE.RegimeFiscaleType In [Enum].GetValues(GetType(AdE.RegimeFiscaleType))
                l_dic.Add(l_en, eDocumentoLoader.descrizioneEnumerazione(l_en))
            Next

            With DA_cmbRegimeFiscale
                .DisplayMember = "Value"
                .ValueMember = "Key"
                .DataSource = New BindingSource(l_dic, Nothing)
                .SelectedValue = selectedValue
            End With

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Same pattern as gestioneComboRegimeFiscale, for AdE.SocioUnicoType on REA_cmbSocioUnico.
    ''' </summary>
    Private Sub gestioneComboSocioUnico(ByVal selectedValue As AdE.SocioUnicoType)

        Try

            Dim l_dic As New Dictionary(Of AdE.SocioUnicoType, String)

            For Each l_en As AdE.SocioUnicoType In [Enum].GetValues(GetType(AdE.SocioUnicoType))
                l_dic.Add(l_en, eDocumentoLoader.descrizioneEnumerazione(l_en))
            Next

            With REA_cmbSocioUnico
                .DisplayMember = "Value"
                .ValueMember = "Key"
                .DataSource = New BindingSource(l_dic, Nothing)
                .SelectedValue = selectedValue
            End With

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Same pattern as gestioneComboRegimeFiscale, for AdE.StatoLiquidazioneType on
    ''' REA_cmbSatoLiquidazione.
    ''' </summary>
    Private Sub gestioneComboStatoLiquidazione(ByVal selectedValue As AdE.StatoLiquidazioneType)

        Try

            Dim l_dic As New Dictionary(Of AdE.StatoLiquidazioneType, String)

            For Each l_en As AdE.StatoLiquidazioneType In [Enum].GetValues(GetType(AdE.StatoLiquidazioneType))
                l_dic.Add(l_en, eDocumentoLoader.descrizioneEnumerazione(l_en))
            Next

            With REA_cmbSatoLiquidazione
                .DisplayMember = "Value"
                .ValueMember = "Key"
                .DataSource = New BindingSource(l_dic, Nothing)
                .SelectedValue = selectedValue
            End With

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Same pattern as gestioneComboRegimeFiscale, for AdE.SoggettoEmittenteType on
    ''' SEM_cmbSoggettoEmittente.
    ''' </summary>
    Private Sub gestioneSoggettoEmittente(ByVal selectedValue As AdE.SoggettoEmittenteType)

        Try

            Dim l_dic As New Dictionary(Of AdE.SoggettoEmittenteType, String)

            For Each l_en As AdE.SoggettoEmittenteType In [Enum].GetValues(GetType(AdE.SoggettoEmittenteType))
                l_dic.Add(l_en, eDocumentoLoader.descrizioneEnumerazione(l_en))
            Next

            With SEM_cmbSoggettoEmittente
                .DisplayMember = "Value"
                .ValueMember = "Key"
                .DataSource = New BindingSource(l_dic, Nothing)
                .SelectedValue = selectedValue
            End With

        Catch ex As Exception
            Throw ex
        End Try

    End Sub
#End Region

End Class
