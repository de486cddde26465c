' A Windows form that shows one report in a Crystal Reports viewer filling its whole client area,
' and holds the settings for that run. The constructor records which report to show, the working
' directory, the connection parameters and the owner name, and creates an empty ReportDocument and
' MIVODORDataSet. Callers then assign the many write-only properties, and each one only stores its
' value in a private field. When the form loads it calls caricaForm. When it closes it forces a
' garbage collection and restores the working directory saved at construction, and any failure
' there is traced and shown through Msg.Err instead of being rethrown.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ReportViewer
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only a managed dispose (disposing True) releases the designer container. On the
        ' finalizer path other managed objects may already be finalized, so only the base class is
        ' called.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in both paths, whether or not the container was ever created.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.crptViewer = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.SuspendLayout()
        '
        'crptViewer
        '
        Me.crptViewer.ActiveViewIndex = -1
        Me.crptViewer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.crptViewer.DisplayGroupTree = False
        Me.crptViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.crptViewer.Location = New System.Drawing.Point(0, 0)
        Me.crptViewer.Name = "crptViewer"
        Me.crptViewer.SelectionFormula = ""
        Me.crptViewer.Size = New System.Drawing.Size(698, 553)
        Me.crptViewer.TabIndex = 0
        Me.crptViewer.ViewTimeSelectionFormula = ""
        '
        'ReportViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(698, 553)
        Me.Controls.Add(Me.crptViewer)
        Me.Name = "ReportViewer"
        Me.Text = "ReportViewer"
        Me.ResumeLayout(False)

    End Sub
    ''' <summary>
    ''' WithEvents lets methods of this class attach to the viewer's events with Handles clauses.
    ''' InitializeComponent fills the field, so it is Nothing until the constructor has called that
    ''' method.
    ''' </summary>
    Friend WithEvents crptViewer As CrystalDecisions.Windows.Forms.CrystalReportViewer

    ''' <summary>
    ''' Forces a full collection, then blocks until the finalizers it queued have run. perrCode is
    ''' written only on failure, where it becomes -1, so the caller must start it at 0
    ''' (NESSUN_ERRORE) for success to be detectable.
    ''' </summary>
    Private Sub CleanGC(ByRef perrCode As Short)

        Try

            GC.Collect()
            ' Collect alone only queues finalizable objects. Waiting here makes sure their
            ' finalizers have finished before the method returns.
            GC.WaitForPendingFinalizers()

        Catch ex As Exception

            perrCode = -1
            Exit Sub

        End Try

    End Sub

#Region "Const"

    ''' <summary>
    ''' Compared against the Short error code filled by CleanGC and also passed to Msg.Err. A Short
    ''' 0 widens to Integer 0, so the comparison holds.
    ''' </summary>
    Private Const NESSUN_ERRORE As Integer = 0
    Private Const MSGPREFX As String = "0051"

#End Region

#Region "Sheet Properties"

    Private _handFileXmlApp As SostitutoHandlerXml
    ''' <summary>
    ''' Set only in the constructor from its argument. It fixes which report this instance is for,
    ''' and no setter changes it later.
    ''' </summary>
    Private _reportToView As _Enumerazioni.Report

    ''' <summary>
    ''' Created in the constructor, so the document and dataset already exist by the time Load runs
    ''' caricaForm.
    ''' </summary>
    Private _report As ReportDocument

    Private _dsReport As MIVODORDataSet
    Private _conn As SqlConnection
    Private _bufferTableNames() As String
    Private _bufferTableNames_ALL() As String

    '--- Connection
    Private _server As String
    ''' <summary>
    ''' _server, _database, _uid and _pwd are copied once from AppParameters in the constructor.
    ''' Changes made to AppParameters after New do not reach this form.
    ''' </summary>
    Private _database As String
    Private _uid As String
    Private _pwd As String

    '--- Titolare dell'azienda
    Private _ragioneSociale As String
    ''' <summary>
    ''' The constructor resets this to an empty string. A value given through Azienda must therefore
    ''' be set after New, or it is overwritten.
    ''' </summary>
    Private _azienda As String ' Cliente od Azienda

#End Region

#Region "Campi comuni che del documento"

    ''' <summary>
    ''' String fields without an initializer stay Nothing, not empty, until their setter runs.
    ''' _tipologia_cliente alone starts as an empty string.
    ''' </summary>
    Private _cliente As String
    Private _numeroDocumento As String
    Private _dataDocumento As String
    ''' <summary>
    ''' Unassigned DateTime fields hold DateTime.MinValue (1 January 0001), so a range that is never
    ''' set starts at that value.
    ''' </summary>
    Private _dataInizioVenditaArticoli As DateTime
    Private _dataFineVenditaArticoli As DateTime
    Private _tipologia_cliente As String = ""

    ''' <summary>
    ''' Every setter below stores its value unchanged, with no validation or conversion. The
    ''' write-only form means callers cannot read a value back after setting it.
    ''' </summary>
    Public WriteOnly Property Azienda() As String
        Set(ByVal value As String)
            _azienda = value
        End Set
    End Property

    Public WriteOnly Property Cliente() As String
        Set(ByVal value As String)
            _cliente = value

        End Set
    End Property

    Public WriteOnly Property NumeroDocumento() As String
        Set(ByVal value As String)
            _numeroDocumento = value

        End Set
    End Property

    Public WriteOnly Property DataDocumento() As String
        Set(ByVal value As String)
            _dataDocumento = value
        End Set
    End Property

    Public WriteOnly Property DataInizioVendita() As DateTime
        Set(ByVal value As DateTime)
            _dataInizioVenditaArticoli = value
        End Set
    End Property
    Public WriteOnly Property DataFineVendita() As DateTime
        Set(ByVal value As DateTime)
            _dataFineVenditaArticoli = value
        End Set
    End Property

#End Region

#Region "Stampa Foglio Rifornimento"
    ''' <summary>
    ''' Filled only through the DatiDDT setter, member by member, never by assigning the whole
    ''' value.
    ''' </summary>
    Private _datiDDT As _Strutture.DatiDDT
    '--- Settore 
    Private _codSettore As String
    '--- Gruppo 
    Private _codGruppo As String
    '--- Categoria 
    Private _codCategoria As String
    '--- Articolo 
    Private _codProdotto As String
    Private _codPostazione As String

#End Region

#Region "Clienti"

    Private _codCliente As String
    Private _codtipocliente As String
    Private _codtipoPagamento As String
    ''' <summary>
    ''' Defaults mean no client-type filter, and a customer filter of 0, which FiltroClienteFid
    ''' calls TUTTI.
    ''' </summary>
    Private _is_tipologia_cliente As Boolean = False
    Private _filtri_cliente As Integer = 0

    Public WriteOnly Property codSettore() As String
        Set(ByVal value As String)
            _codSettore = value

        End Set
    End Property

    Public WriteOnly Property codGruppo() As String
        Set(ByVal value As String)
            _codGruppo = value

        End Set
    End Property

    Public WriteOnly Property codCategoria() As String
        Set(ByVal value As String)
            _codCategoria = value

        End Set
    End Property

    Public WriteOnly Property codProdotto() As String
        Set(ByVal value As String)
            _codProdotto = value

        End Set
    End Property

    Public WriteOnly Property codPostazione() As String
        Set(ByVal value As String)
            _codPostazione = value

        End Set
    End Property

    Public WriteOnly Property codCliente() As String
        Set(ByVal value As String)
            _codCliente = value

        End Set
    End Property

    Public WriteOnly Property codtipoCliente() As String
        Set(ByVal value As String)
            _codtipocliente = value

        End Set
    End Property
    Public WriteOnly Property istipoCliente() As Boolean
        Set(ByVal value As Boolean)
            _is_tipologia_cliente = value

        End Set
    End Property
    ''' <summary>
    ''' The customer filter of the fidelity statistics, as filtroCliente takes it: 0 for every
    ''' client, 1 Residui, 2 Ricariche, 3 Passaggi (the values ReportViewer.CaricaForm.vb and
    ''' ReportViewer.FillReport.vb test).
    ''' </summary>
    Public Enum FiltroClienteFid
        TUTTI = 0
        RESIDUI = 1
        RICARICHE = 2
        PASSAGGI = 3
    End Enum
    ''' <summary>
    ''' Takes a plain Integer rather than FiltroClienteFid, so any number is stored as given. For
    ''' example, CInt(FiltroClienteFid.RICARICHE) stores 2, while 7 is stored too even though the
    ''' enum has no member for it.
    ''' </summary>
    Public WriteOnly Property filtroCliente() As Integer
        Set(ByVal value As Integer)
            _filtri_cliente = value

        End Set
    End Property

#End Region

#Region "Fornitore"

    Private _codFornitore As String
    Private _codOperatore As String
    Private _codReparto As String
    Private _codAliquotaIva As String
    Private _codTurno As String
    Private _codScontrino As String
    Private _codMarca As String
    Private _codListino As String
    ''' <summary>
    ''' Unlike the other codes in this region, these two start set: _codFidelity as an empty string
    ''' and _idImpronta as -1. Both keep those values until their setters run.
    ''' </summary>
    Private _codFidelity As String = ""
    Private _idImpronta As Integer = -1

    Private _descProdotto As String
    ''' <summary>
    ''' For a Decimal, Nothing means 0D in Visual Basic, so both stock values start at 0.
    ''' </summary>
    Private _primaGiacenza As Decimal = Nothing
    Private _ultimaGiacenza As Decimal = Nothing

    Private _suddivisePer As String
    Private _suddividi_vendite As Boolean
    ''' <summary>
    ''' Both modes start at 0 until filtraGiacenze or giacenzeTipoCalcolo is assigned.
    ''' </summary>
    Private _filtra_giacenze As Integer = 0
    Private _modalitaGiacenza As Integer = 0


    Public WriteOnly Property codFornitore() As String
        Set(ByVal value As String)
            _codFornitore = value

        End Set
    End Property

    Public WriteOnly Property codOperatore() As String
        Set(ByVal value As String)
            _codOperatore = value

        End Set
    End Property


    Public WriteOnly Property codReparto() As String
        Set(ByVal value As String)
            _codReparto = value

        End Set
    End Property
    Public WriteOnly Property codAliquotaiva() As String
        Set(ByVal value As String)
            _codAliquotaIva = value

        End Set
    End Property

    Public WriteOnly Property codTurno() As String
        Set(ByVal value As String)
            _codTurno = value

        End Set
    End Property
    Public WriteOnly Property codScontrino() As String
        Set(ByVal value As String)
            _codScontrino = value

        End Set
    End Property
    Public WriteOnly Property descProdotto() As String
        Set(ByVal value As String)
            _descProdotto = value

        End Set
    End Property
    Public WriteOnly Property codMarca() As String
        Set(ByVal value As String)
            _codMarca = value
        End Set
    End Property
    Public WriteOnly Property codListino() As String
        Set(ByVal value As String)
            _codListino = value
        End Set
    End Property

    Public WriteOnly Property codFidelity() As String
        Set(ByVal value As String)
            _codFidelity = value

        End Set
    End Property

    Public WriteOnly Property idImpronta() As Integer
        Set(ByVal value As Integer)
            _idImpronta = value

        End Set
    End Property

    Private _ordinaVenditePerMaxQtaVenduta As Boolean = False

    Private _dividiSorgenteGiacenze As Boolean = False

    Public WriteOnly Property suddivisePer() As String
        Set(ByVal value As String)
            _suddivisePer = value

        End Set
    End Property
    ''' <summary>
    ''' The property name differs from its field: suddividivendite stores into _suddividi_vendite.
    ''' </summary>
    Public WriteOnly Property suddividivendite() As Boolean
        Set(ByVal value As Boolean)
            _suddividi_vendite = value

        End Set
    End Property

    Public WriteOnly Property filtraGiacenze() As Integer
        Set(ByVal value As Integer)
            _filtra_giacenze = value

        End Set
    End Property
    ''' <summary>
    ''' Writes _modalitaGiacenza, not a field named after the property. Search for the field name
    ''' when tracing where the mode is used.
    ''' </summary>
    Public WriteOnly Property giacenzeTipoCalcolo() As Integer '--- modalitaGiacenza
        Set(ByVal value As Integer)
            _modalitaGiacenza = value

        End Set
    End Property
    Public WriteOnly Property ordinaVenditePerMaxQtaVenduta() As Boolean
        Set(ByVal value As Boolean)
            _ordinaVenditePerMaxQtaVenduta = value

        End Set
    End Property

    Public WriteOnly Property dividiSorgenteGiacenze() As Boolean
        Set(ByVal value As Boolean)
            _dividiSorgenteGiacenze = value

        End Set
    End Property

#End Region

    Public WriteOnly Property codtipoPagamento() As String
        Set(ByVal value As String)
            _codtipoPagamento = value

        End Set
    End Property

    Private _abilitaScontrinoValoreFiltro As Boolean
    Public WriteOnly Property abilitaScontrinoValoreFiltro() As Boolean
        '--- se abilitato si abilita il filtro altriemnti il campo contiene il numero dello scontrino
        Set(ByVal value As Boolean)
            _abilitaScontrinoValoreFiltro = value

        End Set
    End Property
    ''' <summary>
    ''' An unset Decimal is 0. _abilitaScontrinoValoreFiltro decides how this number is meant to be
    ''' read.
    ''' </summary>
    Private _scontrinoValoreFiltro As Decimal
    Public WriteOnly Property scontrinoValoreFiltro() As Decimal
        '--- se abilitato si abilita il filtro altriemnti il campo contiene il numero dello scontrino
        Set(ByVal value As Decimal)
            _scontrinoValoreFiltro = value

        End Set
    End Property

#Region "Stampa Documento Generico"

    Private _datiDocumentoGenerico As _Strutture.DatiReportDocumentoGenerico

    ''' <summary>
    ''' The whole value is assigned at once, unlike DatiDDT below, which is copied member by member.
    ''' </summary>
    Public WriteOnly Property DatiDocumentoGenerico() As _Strutture.DatiReportDocumentoGenerico
        Set(ByVal value As _Strutture.DatiReportDocumentoGenerico)
            _datiDocumentoGenerico = value

        End Set
    End Property

    ''' <summary>
    ''' Copies each listed member of value into _datiDDT one at a time. Any member of the structure
    ''' not named here keeps whatever _datiDDT already held, so a member added to DatiDDT also needs
    ''' a line here before it can reach the report.
    ''' </summary>
    Public WriteOnly Property DatiDDT() As _Strutture.DatiDDT
        Set(ByVal value As _Strutture.DatiDDT)

            _datiDDT.ragSocMittente = value.ragSocMittente
            _datiDDT.indirizzoMittente = value.indirizzoMittente
            _datiDDT.CAPMittente = value.CAPMittente
            _datiDDT.cittaMittente = value.cittaMittente
            _datiDDT.provinciaMittente = value.provinciaMittente
            _datiDDT.docTrasportoHeader = value.docTrasportoHeader
            _datiDDT.intestazioneAzienda = value.intestazioneAzienda
            _datiDDT.indirizzoAzienda = value.indirizzoAzienda
            _datiDDT.comuneAzienda = value.comuneAzienda
            _datiDDT.codiceAzienda = value.codiceAzienda
            _datiDDT.partitaIvaAzienda = value.partitaIvaAzienda
            _datiDDT.intestazioneAziendaDest = value.intestazioneAziendaDest
            _datiDDT.indirizzoAziendaDest = value.indirizzoAziendaDest
            _datiDDT.comuneAziendaDest = value.comuneAziendaDest
            _datiDDT.qtaEvasaInUdmRiord = value.qtaEvasaInUdmRiord
            _datiDDT.totLordo = value.totLordo
            _datiDDT.totNetto = value.totNetto
            _datiDDT.totSconto = value.totSconto
            _datiDDT.destinatario = value.destinatario
            _datiDDT.codOrdine = value.codOrdine
            _datiDDT.data = value.data
            ' Last member copied. Nothing else in the setter touches _datiDDT.
            _datiDDT.codiceDDT = value.codiceDDT


        End Set
    End Property

#End Region

#Region "Stampa DDT_EMESSO"

    Private _datiDDTEMESSO As _Strutture.DatiReportDDT_EMESSI

    Public WriteOnly Property DatiDDTEmesso() As _Strutture.DatiReportDDT_EMESSI
        Set(ByVal value As _Strutture.DatiReportDDT_EMESSI)
            _datiDDTEMESSO = value

        End Set
    End Property

#End Region

#Region "Stampa FATTURE_EMESSE"

    Private _datiFATTURAEMESSA As _Strutture.DatiReportFATTURE_EMESSE
    Private _datiAttestatoVenditaEmesso As _Strutture.DatiReportATTESTATOVENDITAEMESSO

    Public WriteOnly Property DatiFATTURAEmessa() As _Strutture.DatiReportFATTURE_EMESSE
        Set(ByVal value As _Strutture.DatiReportFATTURE_EMESSE)
            _datiFATTURAEMESSA = value

        End Set
    End Property

    Public WriteOnly Property DatiAttestatoVenditaEmesso() As _Strutture.DatiReportATTESTATOVENDITAEMESSO
        Set(ByVal value As _Strutture.DatiReportATTESTATOVENDITAEMESSO)
            _datiAttestatoVenditaEmesso = value

        End Set
    End Property

#End Region

#Region "Stampa CARTE VALORI"

    Private _datiCARTAVALORIEMESSA As _Strutture.DatiReportCARTE_VALORI_EMESSE

    Public WriteOnly Property DatiCARTAVALORIEmessa() As _Strutture.DatiReportCARTE_VALORI_EMESSE
        Set(ByVal value As _Strutture.DatiReportCARTE_VALORI_EMESSE)
            _datiCARTAVALORIEMESSA = value

        End Set
    End Property

#End Region

#Region "Stampa SOLLECITO_FATTURADIFFERITA"

    Private _datiU88PATENTINO As _Strutture.DatiReportU88_PATENTINO

    Public WriteOnly Property DatiU88PATENTINO() As _Strutture.DatiReportU88_PATENTINO
        Set(ByVal value As _Strutture.DatiReportU88_PATENTINO)
            _datiU88PATENTINO = value

        End Set
    End Property

#End Region

#Region "Stampa ORDINI INTERNI"

    Private _datiU88PATENTINOORDINIINTERNI As _Strutture.DatiReportU88_PATENTINOORDINIINTERNI

    Public WriteOnly Property DatiU88PATENTINOORDINIINTERNI() As _Strutture.DatiReportU88_PATENTINOORDINIINTERNI
        Set(ByVal value As _Strutture.DatiReportU88_PATENTINOORDINIINTERNI)
            _datiU88PATENTINOORDINIINTERNI = value

        End Set
    End Property

#End Region

    Private _datiRICEVUTEFISCALI As _Strutture.DatiReportRICEVUTEFISCALI

    Public WriteOnly Property DatiRICEVUTAFISCALE() As _Strutture.DatiReportRICEVUTEFISCALI
        Set(ByVal value As _Strutture.DatiReportRICEVUTEFISCALI)
            _datiRICEVUTEFISCALI = value

        End Set
    End Property


#Region "Stampa Fatture differita semplificata"

    Private _datiFATTUREDIFFERITESEMPLIFICATE As _Strutture.DatiReportFATTURADIFFERITASEMPLIFICATA

    Public WriteOnly Property DatiFatturaDifferitaSemplificata() As _Strutture.DatiReportFATTURADIFFERITASEMPLIFICATA
        Set(ByVal value As _Strutture.DatiReportFATTURADIFFERITASEMPLIFICATA)
            _datiFATTUREDIFFERITESEMPLIFICATE = value

        End Set
    End Property

#End Region

#Region "Stampa Fatture differita dettagliata"

    Private _datiFATTUREDIFFERITEDETTAGLIATE As _Strutture.DatiReportFATTURADIFFERITADETTAGLIATA

    Public WriteOnly Property DatiFatturaDifferitadettagliata() As _Strutture.DatiReportFATTURADIFFERITADETTAGLIATA
        Set(ByVal value As _Strutture.DatiReportFATTURADIFFERITADETTAGLIATA)
            _datiFATTUREDIFFERITEDETTAGLIATE = value

        End Set
    End Property

#End Region

#Region "Stampa U88 (PATENTINO DIFARCO)"
    Private _datiU88DATAFAX As _Strutture.DatiReportU88DataFax

    Public WriteOnly Property DatiU88DataFax() As _Strutture.DatiReportU88DataFax
        Set(ByVal value As _Strutture.DatiReportU88DataFax)
            _datiU88DATAFAX = value
        End Set
    End Property
#End Region

#Region "Stampa BuonBuoni Pasto"
    Private _datiREPORTBUONIPASTO As _Strutture.DatiReportBuoniPasto

    Public WriteOnly Property DatiReportBuoniPasto() As _Strutture.DatiReportBuoniPasto
        Set(ByVal value As _Strutture.DatiReportBuoniPasto)
            _datiREPORTBUONIPASTO = value

        End Set
    End Property

#End Region

#Region "Exporta Fatture/DDT Excel"

    Private _codiceOrdinePerXLS As String
    Public WriteOnly Property CodiceOrdinePerXLS() As String
        Set(ByVal value As String)
            _codiceOrdinePerXLS = value

        End Set
    End Property

#End Region

#Region "Stampa Fidelity CARD"

    Private _stampaFidelityDalCliente As String = ""
    Private _stampaFidelityAlCliente As String = ""
    ''' <summary>
    ''' The number defaults to 1 and the type to 0 when the caller sets neither.
    ''' </summary>
    Private _stampaFidelityNumero As Integer = 1
    Private _stampaFidelityTipologia As Integer = 0

    Public WriteOnly Property stampaFidelityDalCliente() As String
        Set(ByVal value As String)
            _stampaFidelityDalCliente = value
        End Set
    End Property
    Public WriteOnly Property stampaFidelityAlCliente() As String
        Set(ByVal value As String)
            _stampaFidelityAlCliente = value
        End Set
    End Property
    Public WriteOnly Property stampaFidelityNumero() As Integer
        Set(ByVal value As Integer)
            _stampaFidelityNumero = value
        End Set
    End Property

    Public WriteOnly Property stampaFidelityTipologia() As Integer
        Set(ByVal value As Integer)
            _stampaFidelityTipologia = value
        End Set
    End Property

#End Region

#Region "varie"
    ''' <summary>
    ''' Captured in the constructor before InitializeComponent runs, and written back to the process
    ''' working directory by the FormClosed handler.
    ''' </summary>
    Private dirProgetto As String = ""
    ''' <summary>
    ''' A Byte holds 0 to 255. An Integer argument above 255 raises an OverflowException at the
    ''' call, before the setter runs.
    ''' </summary>
    Private _tipoArchivioSelezionato As Byte = 0
    Public WriteOnly Property tipoArchivioSelezionato() As Byte
        Set(ByVal value As Byte)
            _tipoArchivioSelezionato = value
        End Set
    End Property
    Private _cambiaOrdineStampa As Boolean = False
    Public WriteOnly Property cambiaOrdineStampa() As Boolean
        Set(ByVal value As Boolean)
            _cambiaOrdineStampa = value
        End Set
    End Property

    ''' <summary>
    ''' The field is named _4decimaliOnMovimenti, while its property is decimaliOnMovimenti.
    ''' </summary>
    Private _4decimaliOnMovimenti As Boolean = False
    Public WriteOnly Property decimaliOnMovimenti() As Boolean
        Set(ByVal value As Boolean)
            _4decimaliOnMovimenti = value
        End Set
    End Property
    Private _codeDoc As String = String.Empty
    Public WriteOnly Property codeDoc As String
        Set(value As String)
            _codeDoc = value
        End Set
    End Property
    Private _AziendaNome As String = String.Empty
    Public WriteOnly Property AziendaNome As String
        Set(value As String)
            _AziendaNome = value
        End Set
    End Property
    Private _escludivenditeWsMachines As Boolean = False
    ''' <summary>
    ''' The property name has leading and trailing underscores. It writes the field of the same name
    ''' without the trailing underscore.
    ''' </summary>
    Public WriteOnly Property _escludivenditeWsMachines_ As Boolean
        Set(value As Boolean)
            _escludivenditeWsMachines = value
        End Set
    End Property
    ''' <summary>
    ''' The argument selects the report, and all other inputs come from the write-only properties
    ''' assigned afterwards. Designer controls exist only after InitializeComponent returns.
    ''' </summary>
    Public Sub New(ByVal report As _Enumerazioni.Report)
        ' This call is required by the Windows Form Designer.
        dirProgetto = System.IO.Directory.GetCurrentDirectory()
        InitializeComponent()

        ' The root and the relative path are joined by plain concatenation, so _VG_mainRoot must
        ' end with a directory separator. A root ending in "\" yields
        ' "...\Configs\Impostazioni.xml", while one without it runs the last folder name into
        ' "Configs".
        _handFileXmlApp = New SostitutoHandlerXml(Libreria_Impostazioni._VG_mainRoot & "Configs\Impostazioni.xml")

        ' Connection settings are read here, once per form instance.
        _server = AppParameters.Server
        _database = AppParameters.Database
        _uid = AppParameters.Utente
        _pwd = AppParameters.Password

        ' A fresh document and dataset per instance, so two viewers open at once do not share
        ' report state.
        _report = New ReportDocument
        _dsReport = New MIVODORDataSet
        ' The owner name comes from AppParameters and is not exposed through a property.
        _ragioneSociale = AppParameters.Proprietario
        _azienda = ""

        ' Stored last. Nothing in the constructor depends on it, and it is kept for later use by
        ' the report-loading code.
        _reportToView = report

    End Sub

#End Region

#Region "Event"
    ''' <summary>
    ''' Runs once the form has closed. It forces memory cleanup, then puts back the working
    ''' directory recorded by the constructor.
    ''' </summary>
    Private Sub ReportViewer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            'Puliamo la memoria
            Dim errCode As Short = 0
            ' errCode starts at 0 because CleanGC writes it only when collection throws.
            CleanGC(errCode)
            ' A failed cleanup throws here, which jumps to the Catch. SetCurrentDirectory is then
            ' not reached, and the working directory is left as it was.
            If errCode <> NESSUN_ERRORE Then Throw New Exception("Error on cleaning GC.")
            ' Restores the directory captured in the constructor, whatever the process current
            ' directory became while the form was open.
            System.IO.Directory.SetCurrentDirectory(dirProgetto)
        Catch ex As Exception
            ' Any exception from cleanup or restoring the directory is traced through
            ' GestioneErrori.TraceErr using the configured error root and mode, then reported
            ' through Msg.Err instead of propagating out of the close event.
            Call Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, NESSUN_ERRORE)
        End Try
    End Sub
    ''' <summary>
    ''' Handles Me.Load despite its name. Load is raised once, before the form is first shown, so
    ''' properties must be assigned between New and Show to be in place when caricaForm runs.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call caricaForm() '--- La form Report Viewer, cerca solo delle tabelle virtuali senza valore, e li deve riempire e basta..
    End Sub
#End Region

End Class
