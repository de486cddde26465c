'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("SETDATI"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class SETDATI
    Inherits Global.System.Data.DataSet

    Private tableRPT_FATTURASEMPLIFICATA As RPT_FATTURASEMPLIFICATADataTable

    Private tableRPT_FATTURADETTAGLIATA As RPT_FATTURADETTAGLIATADataTable

    Private tableRPT_RESI As RPT_RESIDataTable

    Private tableRPT_FATTUREEMESSE As RPT_FATTUREEMESSEDataTable

    Private tableRPT_REPORTTABACCHI As RPT_REPORTTABACCHIDataTable

    Private tableRPT_LISTARALRETOR As RPT_LISTARALRETORDataTable

    Private tableRPT_MARGINI As RPT_MARGINIDataTable

    Private tableRPT_DISTRIBUZIONE As RPT_DISTRIBUZIONEDataTable

    Private tableRPT_AGG_TABACCHI As RPT_AGG_TABACCHIDataTable

    Private tableRPT_RESI_FORNITI As RPT_RESI_FORNITIDataTable

    Private tableSTAMPA_PRENOTAZIONI_SPIAGGIA As STAMPA_PRENOTAZIONI_SPIAGGIADataTable

    Private tableRPT_DOC_EMESSI As RPT_DOC_EMESSIDataTable

    Private tableRPT_STAMPA_MAPPE As RPT_STAMPA_MAPPEDataTable

    Private tableRPT_PASSAGGI_OPERATORI As RPT_PASSAGGI_OPERATORIDataTable

    Private tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL As RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLDataTable

    Private tableRPT_REPORTVALORIBOLLATI As RPT_REPORTVALORIBOLLATIDataTable

    Private tableRPT_CONSUMO_COMPOSTI As RPT_CONSUMO_COMPOSTIDataTable

    Private tableRPT_CLEAR_FIDELITY As RPT_CLEAR_FIDELITYDataTable

    Private tableRPT_REPORTU88PATENTINO_FOR_ORDINI As RPT_REPORTU88PATENTINO_FOR_ORDINIDataTable

    Private tableRPT_ACQUISTI As RPT_ACQUISTIDataTable

    Private tableRPT_ASPORTO As RPT_ASPORTODataTable

    Private tableRPT_NEW_DOCUMENTO As RPT_NEW_DOCUMENTODataTable

    Private tableRPT_MULTIAZ_ORDINE As RPT_MULTIAZ_ORDINEDataTable

    Private tableRPT_NEW_ORDINI_REPORTTABACCHI As RPT_NEW_ORDINI_REPORTTABACCHIDataTable

    Private tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX As RPT_NEW_ORDINI_REPORT_U88_DATA_FAXDataTable

    Private tableRPT_NEW_ORDINI_NOTE As RPT_NEW_ORDINI_NOTEDataTable

    Private tableRPT_NEW_ORDINI_BUGS As RPT_NEW_ORDINI_BUGSDataTable

    Private tableRPT_NEW_ORDINI_EASY As RPT_NEW_ORDINI_EASYDataTable

    Private tableRPT_QUADRATURA As RPT_QUADRATURADataTable

    Private tableRPT_CLEAR_FIDELITY1 As RPT_CLEAR_FIDELITY1DataTable

    Private tableRPT_GIACVENDITE As RPT_GIACVENDITEDataTable

    Private tableRPT_BP As RPT_BPDataTable

    Private tableRPT_NEWORDINI As RPT_NEWORDINIDataTable

    Private tableRPT_VENDITEFASCIA As RPT_VENDITEFASCIADataTable

    Private tableSELRILIA_VENDITE_SEMPLIFICATE As SELRILIA_VENDITE_SEMPLIFICATEDataTable

    Private tableSELRILIA_ELENCO_IMPEGNI As SELRILIA_ELENCO_IMPEGNIDataTable

    Private tableRPT_REPORT_MOVIMENTI_ANAGRAFICA As RPT_REPORT_MOVIMENTI_ANAGRAFICADataTable

    Private tableRPT_GLORY As RPT_GLORYDataTable

    Private tableRPT_CATEGORIE_SOLO_TOTALI_NEW As RPT_CATEGORIE_SOLO_TOTALI_NEWDataTable

    Private tableRPT_CATEGORIE_SOLO_TOTALI As RPT_CATEGORIE_SOLO_TOTALIDataTable

    Private tableRPT_NEW_ORDINI_REPORT As RPT_NEW_ORDINI_REPORTDataTable

    Private tableRPT_DDT_EMESSI As RPT_DDT_EMESSIDataTable

    Private tableRPT_FT_EMESSE As RPT_FT_EMESSEDataTable

    Private tableRPT_RV_EMESSE As RPT_RV_EMESSEDataTable

    Private tableRPT_ATT_EMESSI As RPT_ATT_EMESSIDataTable

    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, False)
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("RPT_FATTURASEMPLIFICATA")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_FATTURASEMPLIFICATADataTable(ds.Tables("RPT_FATTURASEMPLIFICATA")))
            End If
            If (Not (ds.Tables("RPT_FATTURADETTAGLIATA")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_FATTURADETTAGLIATADataTable(ds.Tables("RPT_FATTURADETTAGLIATA")))
            End If
            If (Not (ds.Tables("RPT_RESI")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_RESIDataTable(ds.Tables("RPT_RESI")))
            End If
            If (Not (ds.Tables("RPT_FATTUREEMESSE")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_FATTUREEMESSEDataTable(ds.Tables("RPT_FATTUREEMESSE")))
            End If
            If (Not (ds.Tables("RPT_REPORTTABACCHI")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_REPORTTABACCHIDataTable(ds.Tables("RPT_REPORTTABACCHI")))
            End If
            If (Not (ds.Tables("RPT_LISTARALRETOR")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_LISTARALRETORDataTable(ds.Tables("RPT_LISTARALRETOR")))
            End If
            If (Not (ds.Tables("RPT_MARGINI")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_MARGINIDataTable(ds.Tables("RPT_MARGINI")))
            End If
            If (Not (ds.Tables("RPT_DISTRIBUZIONE")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_DISTRIBUZIONEDataTable(ds.Tables("RPT_DISTRIBUZIONE")))
            End If
            If (Not (ds.Tables("RPT_AGG_TABACCHI")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_AGG_TABACCHIDataTable(ds.Tables("RPT_AGG_TABACCHI")))
            End If
            If (Not (ds.Tables("RPT_RESI_FORNITI")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_RESI_FORNITIDataTable(ds.Tables("RPT_RESI_FORNITI")))
            End If
            If (Not (ds.Tables("STAMPA_PRENOTAZIONI_SPIAGGIA")) Is Nothing) Then
                MyBase.Tables.Add(New STAMPA_PRENOTAZIONI_SPIAGGIADataTable(ds.Tables("STAMPA_PRENOTAZIONI_SPIAGGIA")))
            End If
            If (Not (ds.Tables("RPT_DOC_EMESSI")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_DOC_EMESSIDataTable(ds.Tables("RPT_DOC_EMESSI")))
            End If
            If (Not (ds.Tables("RPT_STAMPA_MAPPE")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_STAMPA_MAPPEDataTable(ds.Tables("RPT_STAMPA_MAPPE")))
            End If
            If (Not (ds.Tables("RPT_PASSAGGI_OPERATORI")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_PASSAGGI_OPERATORIDataTable(ds.Tables("RPT_PASSAGGI_OPERATORI")))
            End If
            If (Not (ds.Tables("RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLDataTable(ds.Tables("RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL")))
            End If
            If (Not (ds.Tables("RPT_REPORTVALORIBOLLATI")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_REPORTVALORIBOLLATIDataTable(ds.Tables("RPT_REPORTVALORIBOLLATI")))
            End If
            If (Not (ds.Tables("RPT_CONSUMO_COMPOSTI")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_CONSUMO_COMPOSTIDataTable(ds.Tables("RPT_CONSUMO_COMPOSTI")))
            End If
            If (Not (ds.Tables("RPT_CLEAR_FIDELITY")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_CLEAR_FIDELITYDataTable(ds.Tables("RPT_CLEAR_FIDELITY")))
            End If
            If (Not (ds.Tables("RPT_REPORTU88PATENTINO_FOR_ORDINI")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_REPORTU88PATENTINO_FOR_ORDINIDataTable(ds.Tables("RPT_REPORTU88PATENTINO_FOR_ORDINI")))
            End If
            If (Not (ds.Tables("RPT_ACQUISTI")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_ACQUISTIDataTable(ds.Tables("RPT_ACQUISTI")))
            End If
            If (Not (ds.Tables("RPT_ASPORTO")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_ASPORTODataTable(ds.Tables("RPT_ASPORTO")))
            End If
            If (Not (ds.Tables("RPT_NEW_DOCUMENTO")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_NEW_DOCUMENTODataTable(ds.Tables("RPT_NEW_DOCUMENTO")))
            End If
            If (Not (ds.Tables("RPT_MULTIAZ_ORDINE")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_MULTIAZ_ORDINEDataTable(ds.Tables("RPT_MULTIAZ_ORDINE")))
            End If
            If (Not (ds.Tables("RPT_NEW_ORDINI_REPORTTABACCHI")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_NEW_ORDINI_REPORTTABACCHIDataTable(ds.Tables("RPT_NEW_ORDINI_REPORTTABACCHI")))
            End If
            If (Not (ds.Tables("RPT_NEW_ORDINI_REPORT_U88_DATA_FAX")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_NEW_ORDINI_REPORT_U88_DATA_FAXDataTable(ds.Tables("RPT_NEW_ORDINI_REPORT_U88_DATA_FAX")))
            End If
            If (Not (ds.Tables("RPT_NEW_ORDINI_NOTE")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_NEW_ORDINI_NOTEDataTable(ds.Tables("RPT_NEW_ORDINI_NOTE")))
            End If
            If (Not (ds.Tables("RPT_NEW_ORDINI_BUGS")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_NEW_ORDINI_BUGSDataTable(ds.Tables("RPT_NEW_ORDINI_BUGS")))
            End If
            If (Not (ds.Tables("RPT_NEW_ORDINI_EASY")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_NEW_ORDINI_EASYDataTable(ds.Tables("RPT_NEW_ORDINI_EASY")))
            End If
            If (Not (ds.Tables("RPT_QUADRATURA")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_QUADRATURADataTable(ds.Tables("RPT_QUADRATURA")))
            End If
            If (Not (ds.Tables("RPT_CLEAR_FIDELITY1")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_CLEAR_FIDELITY1DataTable(ds.Tables("RPT_CLEAR_FIDELITY1")))
            End If
            If (Not (ds.Tables("RPT_GIACVENDITE")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_GIACVENDITEDataTable(ds.Tables("RPT_GIACVENDITE")))
            End If
            If (Not (ds.Tables("RPT_BP")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_BPDataTable(ds.Tables("RPT_BP")))
            End If
            If (Not (ds.Tables("RPT_NEWORDINI")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_NEWORDINIDataTable(ds.Tables("RPT_NEWORDINI")))
            End If
            If (Not (ds.Tables("RPT_VENDITEFASCIA")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_VENDITEFASCIADataTable(ds.Tables("RPT_VENDITEFASCIA")))
            End If
            If (Not (ds.Tables("SELRILIA_VENDITE_SEMPLIFICATE")) Is Nothing) Then
                MyBase.Tables.Add(New SELRILIA_VENDITE_SEMPLIFICATEDataTable(ds.Tables("SELRILIA_VENDITE_SEMPLIFICATE")))
            End If
            If (Not (ds.Tables("SELRILIA_ELENCO_IMPEGNI")) Is Nothing) Then
                MyBase.Tables.Add(New SELRILIA_ELENCO_IMPEGNIDataTable(ds.Tables("SELRILIA_ELENCO_IMPEGNI")))
            End If
            If (Not (ds.Tables("RPT_REPORT_MOVIMENTI_ANAGRAFICA")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_REPORT_MOVIMENTI_ANAGRAFICADataTable(ds.Tables("RPT_REPORT_MOVIMENTI_ANAGRAFICA")))
            End If
            If (Not (ds.Tables("RPT_GLORY")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_GLORYDataTable(ds.Tables("RPT_GLORY")))
            End If
            If (Not (ds.Tables("RPT_CATEGORIE_SOLO_TOTALI_NEW")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_CATEGORIE_SOLO_TOTALI_NEWDataTable(ds.Tables("RPT_CATEGORIE_SOLO_TOTALI_NEW")))
            End If
            If (Not (ds.Tables("RPT_CATEGORIE_SOLO_TOTALI")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_CATEGORIE_SOLO_TOTALIDataTable(ds.Tables("RPT_CATEGORIE_SOLO_TOTALI")))
            End If
            If (Not (ds.Tables("RPT_NEW_ORDINI_REPORT")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_NEW_ORDINI_REPORTDataTable(ds.Tables("RPT_NEW_ORDINI_REPORT")))
            End If
            If (Not (ds.Tables("RPT_DDT_EMESSI")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_DDT_EMESSIDataTable(ds.Tables("RPT_DDT_EMESSI")))
            End If
            If (Not (ds.Tables("RPT_FT_EMESSE")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_FT_EMESSEDataTable(ds.Tables("RPT_FT_EMESSE")))
            End If
            If (Not (ds.Tables("RPT_RV_EMESSE")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_RV_EMESSEDataTable(ds.Tables("RPT_RV_EMESSE")))
            End If
            If (Not (ds.Tables("RPT_ATT_EMESSI")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_ATT_EMESSIDataTable(ds.Tables("RPT_ATT_EMESSI")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.Browsable(False), _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
   Public ReadOnly Property RPT_FATTURASEMPLIFICATA() As RPT_FATTURASEMPLIFICATADataTable
        Get
            Return Me.tableRPT_FATTURASEMPLIFICATA
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.Browsable(False), _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
  Public ReadOnly Property RPT_FATTURADETTAGLIATA() As RPT_FATTURADETTAGLIATADataTable
        Get
            Return Me.tableRPT_FATTURADETTAGLIATA
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.Browsable(False), _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
   Public ReadOnly Property RPT_RESI() As RPT_RESIDataTable
        Get
            Return Me.tableRPT_RESI
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.Browsable(False), _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
  Public ReadOnly Property RPT_FATTUREEMESSE() As RPT_FATTUREEMESSEDataTable
        Get
            Return Me.tableRPT_FATTUREEMESSE
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.Browsable(False), _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
  Public ReadOnly Property RPT_REPORTTABACCHI() As RPT_REPORTTABACCHIDataTable
        Get
            Return Me.tableRPT_REPORTTABACCHI
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.Browsable(False), _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
   Public ReadOnly Property RPT_LISTARALRETOR() As RPT_LISTARALRETORDataTable
        Get
            Return Me.tableRPT_LISTARALRETOR
        End Get
    End Property
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
    Global.System.ComponentModel.Browsable(False), _
    Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
  Public ReadOnly Property RPT_MARGINI() As RPT_MARGINIDataTable
        Get
            Return Me.tableRPT_MARGINI
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.Browsable(False), _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
   Public ReadOnly Property RPT_DISTRIBUZIONE() As RPT_DISTRIBUZIONEDataTable
        Get
            Return Me.tableRPT_DISTRIBUZIONE
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.Browsable(False), _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
   Public ReadOnly Property RPT_AGG_TABACCHI() As RPT_AGG_TABACCHIDataTable
        Get
            Return Me.tableRPT_AGG_TABACCHI
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.Browsable(False), _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
   Public ReadOnly Property RPT_RESI_FORNITI() As RPT_RESI_FORNITIDataTable
        Get
            Return Me.tableRPT_RESI_FORNITI
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
      Global.System.ComponentModel.Browsable(False), _
      Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property STAMPA_PRENOTAZIONI_SPIAGGIA() As STAMPA_PRENOTAZIONI_SPIAGGIADataTable
        Get
            Return Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
      Global.System.ComponentModel.Browsable(False), _
      Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property RPT_DOC_EMESSI() As RPT_DOC_EMESSIDataTable
        Get
            Return Me.tableRPT_DOC_EMESSI
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
       Global.System.ComponentModel.Browsable(False), _
       Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
     Public ReadOnly Property RPT_STAMPA_MAPPE() As RPT_STAMPA_MAPPEDataTable
        Get
            Return Me.tableRPT_STAMPA_MAPPE
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
       Global.System.ComponentModel.Browsable(False), _
       Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
     Public ReadOnly Property RPT_PASSAGGI_OPERATORI() As RPT_PASSAGGI_OPERATORIDataTable
        Get
            Return Me.tableRPT_PASSAGGI_OPERATORI
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
      Global.System.ComponentModel.Browsable(False), _
      Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL() As RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLDataTable
        Get
            Return Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
       Global.System.ComponentModel.Browsable(False), _
       Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
     Public ReadOnly Property RPT_REPORTVALORIBOLLATI() As RPT_REPORTVALORIBOLLATIDataTable
        Get
            Return Me.tableRPT_REPORTVALORIBOLLATI
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
      Global.System.ComponentModel.Browsable(False), _
      Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property RPT_CONSUMO_COMPOSTI() As RPT_CONSUMO_COMPOSTIDataTable
        Get
            Return Me.tableRPT_CONSUMO_COMPOSTI
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
      Global.System.ComponentModel.Browsable(False), _
      Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property RPT_CLEAR_FIDELITY() As RPT_CLEAR_FIDELITYDataTable
        Get
            Return Me.tableRPT_CLEAR_FIDELITY
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
       Global.System.ComponentModel.Browsable(False), _
       Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
     Public ReadOnly Property RPT_REPORTU88PATENTINO_FOR_ORDINI() As RPT_REPORTU88PATENTINO_FOR_ORDINIDataTable
        Get
            Return Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
      Global.System.ComponentModel.Browsable(False), _
      Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property RPT_ACQUISTI() As RPT_ACQUISTIDataTable
        Get
            Return Me.tableRPT_ACQUISTI
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
       Global.System.ComponentModel.Browsable(False), _
       Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
     Public ReadOnly Property RPT_ASPORTO() As RPT_ASPORTODataTable
        Get
            Return Me.tableRPT_ASPORTO
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
        Global.System.ComponentModel.Browsable(False), _
        Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
      Public ReadOnly Property RPT_NEW_DOCUMENTO() As RPT_NEW_DOCUMENTODataTable
        Get
            Return Me.tableRPT_NEW_DOCUMENTO
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
       Global.System.ComponentModel.Browsable(False), _
       Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
     Public ReadOnly Property RPT_MULTIAZ_ORDINE() As RPT_MULTIAZ_ORDINEDataTable
        Get
            Return Me.tableRPT_MULTIAZ_ORDINE
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
       Global.System.ComponentModel.Browsable(False), _
       Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
     Public ReadOnly Property RPT_NEW_ORDINI_REPORTTABACCHI() As RPT_NEW_ORDINI_REPORTTABACCHIDataTable
        Get
            Return Me.tableRPT_NEW_ORDINI_REPORTTABACCHI
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
        Global.System.ComponentModel.Browsable(False), _
        Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
      Public ReadOnly Property RPT_NEW_ORDINI_REPORT_U88_DATA_FAX() As RPT_NEW_ORDINI_REPORT_U88_DATA_FAXDataTable
        Get
            Return Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
      Global.System.ComponentModel.Browsable(False), _
      Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property RPT_NEW_ORDINI_NOTE() As RPT_NEW_ORDINI_NOTEDataTable
        Get
            Return Me.tableRPT_NEW_ORDINI_NOTE
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
      Global.System.ComponentModel.Browsable(False), _
      Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property RPT_NEW_ORDINI_BUGS() As RPT_NEW_ORDINI_BUGSDataTable
        Get
            Return Me.tableRPT_NEW_ORDINI_BUGS
        End Get
    End Property

End Class
