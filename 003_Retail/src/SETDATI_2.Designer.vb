Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("SETDATI_2"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class SETDATI_2
    Inherits Global.System.Data.DataSet
    
    Private tableREPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORI As REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIDataTable
    
    Private tableREPORT_GESTIONE_CASSA_ENTRATE As REPORT_GESTIONE_CASSA_ENTRATEDataTable
    
    Private tableREPORT_GESTIONE_CASSA_USCITE As REPORT_GESTIONE_CASSA_USCITEDataTable
    
    Private tableREPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGO As REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGODataTable
    
    Private tableREPORT_GESTIONE_CASSA_USCITE_RIEPILOGO As REPORT_GESTIONE_CASSA_USCITE_RIEPILOGODataTable
    
    Private tableREPORT_SCONTI_MAGGIORAZIONI As REPORT_SCONTI_MAGGIORAZIONIDataTable
    
    Private tableREPORT_NON_MOVIMENTATI As REPORT_NON_MOVIMENTATIDataTable
    
    Private tableREPORT_ACCESSI_OPERATORI As REPORT_ACCESSI_OPERATORIDataTable
    
    Private tableREPORT_PARAMETRI_RIORDINO As REPORT_PARAMETRI_RIORDINODataTable
    
    Private tableREPORT_LISTINI As REPORT_LISTINIDataTable
    
    Private tableREPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATA As REPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATADataTable
    
    Private tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE As SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATEDataTable
    
    Private tableSP_READ_GIACENZE As SP_READ_GIACENZEDataTable
    
    Private tableREPORT_MOVIMENTICAUSALIONDEMAND As REPORT_MOVIMENTICAUSALIONDEMANDDataTable
    
    Private tableREPORT_VENDITE_AGIO As REPORT_VENDITE_AGIODataTable
    
    Private tableRPT_ORDINE_CLIENTE As RPT_ORDINE_CLIENTEDataTable
    
    Private tableADE_FT_ORDINARIA_DETTAGLIO_LINEE As ADE_FT_ORDINARIA_DETTAGLIO_LINEEDataTable
    
    Private tableADE_FT_ORDINARIA_DATI_RIEPILOGO As ADE_FT_ORDINARIA_DATI_RIEPILOGODataTable
    
    Private tableADE_FT_DIFFERITA_DETTAGLIO_LINEE As ADE_FT_DIFFERITA_DETTAGLIO_LINEEDataTable
    
    Private tableADE_FT_DIFFERITA_DATI_RIEPILOGO As ADE_FT_DIFFERITA_DATI_RIEPILOGODataTable
    
    Private tableFATTURADIFF_RAGGRUPPATA As FATTURADIFF_RAGGRUPPATADataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORI")) Is Nothing) Then
                MyBase.Tables.Add(New REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIDataTable(ds.Tables("REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORI")))
            End If
            If (Not (ds.Tables("REPORT_GESTIONE_CASSA_ENTRATE")) Is Nothing) Then
                MyBase.Tables.Add(New REPORT_GESTIONE_CASSA_ENTRATEDataTable(ds.Tables("REPORT_GESTIONE_CASSA_ENTRATE")))
            End If
            If (Not (ds.Tables("REPORT_GESTIONE_CASSA_USCITE")) Is Nothing) Then
                MyBase.Tables.Add(New REPORT_GESTIONE_CASSA_USCITEDataTable(ds.Tables("REPORT_GESTIONE_CASSA_USCITE")))
            End If
            If (Not (ds.Tables("REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGO")) Is Nothing) Then
                MyBase.Tables.Add(New REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGODataTable(ds.Tables("REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGO")))
            End If
            If (Not (ds.Tables("REPORT_GESTIONE_CASSA_USCITE_RIEPILOGO")) Is Nothing) Then
                MyBase.Tables.Add(New REPORT_GESTIONE_CASSA_USCITE_RIEPILOGODataTable(ds.Tables("REPORT_GESTIONE_CASSA_USCITE_RIEPILOGO")))
            End If
            If (Not (ds.Tables("REPORT_SCONTI_MAGGIORAZIONI")) Is Nothing) Then
                MyBase.Tables.Add(New REPORT_SCONTI_MAGGIORAZIONIDataTable(ds.Tables("REPORT_SCONTI_MAGGIORAZIONI")))
            End If
            If (Not (ds.Tables("REPORT_NON_MOVIMENTATI")) Is Nothing) Then
                MyBase.Tables.Add(New REPORT_NON_MOVIMENTATIDataTable(ds.Tables("REPORT_NON_MOVIMENTATI")))
            End If
            If (Not (ds.Tables("REPORT_ACCESSI_OPERATORI")) Is Nothing) Then
                MyBase.Tables.Add(New REPORT_ACCESSI_OPERATORIDataTable(ds.Tables("REPORT_ACCESSI_OPERATORI")))
            End If
            If (Not (ds.Tables("REPORT_PARAMETRI_RIORDINO")) Is Nothing) Then
                MyBase.Tables.Add(New REPORT_PARAMETRI_RIORDINODataTable(ds.Tables("REPORT_PARAMETRI_RIORDINO")))
            End If
            If (Not (ds.Tables("REPORT_LISTINI")) Is Nothing) Then
                MyBase.Tables.Add(New REPORT_LISTINIDataTable(ds.Tables("REPORT_LISTINI")))
            End If
            If (Not (ds.Tables("REPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATA")) Is Nothing) Then
                MyBase.Tables.Add(New REPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATADataTable(ds.Tables("REPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATA")))
            End If
            If (Not (ds.Tables("SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE")) Is Nothing) Then
                MyBase.Tables.Add(New SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATEDataTable(ds.Tables("SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE")))
            End If
            If (Not (ds.Tables("SP_READ_GIACENZE")) Is Nothing) Then
                MyBase.Tables.Add(New SP_READ_GIACENZEDataTable(ds.Tables("SP_READ_GIACENZE")))
            End If
            If (Not (ds.Tables("REPORT_MOVIMENTICAUSALIONDEMAND")) Is Nothing) Then
                MyBase.Tables.Add(New REPORT_MOVIMENTICAUSALIONDEMANDDataTable(ds.Tables("REPORT_MOVIMENTICAUSALIONDEMAND")))
            End If
            If (Not (ds.Tables("REPORT_VENDITE_AGIO")) Is Nothing) Then
                MyBase.Tables.Add(New REPORT_VENDITE_AGIODataTable(ds.Tables("REPORT_VENDITE_AGIO")))
            End If
            If (Not (ds.Tables("RPT_ORDINE_CLIENTE")) Is Nothing) Then
                MyBase.Tables.Add(New RPT_ORDINE_CLIENTEDataTable(ds.Tables("RPT_ORDINE_CLIENTE")))
            End If
            If (Not (ds.Tables("ADE_FT_ORDINARIA_DETTAGLIO_LINEE")) Is Nothing) Then
                MyBase.Tables.Add(New ADE_FT_ORDINARIA_DETTAGLIO_LINEEDataTable(ds.Tables("ADE_FT_ORDINARIA_DETTAGLIO_LINEE")))
            End If
            If (Not (ds.Tables("ADE_FT_ORDINARIA_DATI_RIEPILOGO")) Is Nothing) Then
                MyBase.Tables.Add(New ADE_FT_ORDINARIA_DATI_RIEPILOGODataTable(ds.Tables("ADE_FT_ORDINARIA_DATI_RIEPILOGO")))
            End If
            If (Not (ds.Tables("ADE_FT_DIFFERITA_DETTAGLIO_LINEE")) Is Nothing) Then
                MyBase.Tables.Add(New ADE_FT_DIFFERITA_DETTAGLIO_LINEEDataTable(ds.Tables("ADE_FT_DIFFERITA_DETTAGLIO_LINEE")))
            End If
            If (Not (ds.Tables("ADE_FT_DIFFERITA_DATI_RIEPILOGO")) Is Nothing) Then
                MyBase.Tables.Add(New ADE_FT_DIFFERITA_DATI_RIEPILOGODataTable(ds.Tables("ADE_FT_DIFFERITA_DATI_RIEPILOGO")))
            End If
            If (Not (ds.Tables("FATTURADIFF_RAGGRUPPATA")) Is Nothing) Then
                MyBase.Tables.Add(New FATTURADIFF_RAGGRUPPATADataTable(ds.Tables("FATTURADIFF_RAGGRUPPATA")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORI() As REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIDataTable
        Get
            Return Me.tableREPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORI
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property REPORT_GESTIONE_CASSA_ENTRATE() As REPORT_GESTIONE_CASSA_ENTRATEDataTable
        Get
            Return Me.tableREPORT_GESTIONE_CASSA_ENTRATE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property REPORT_GESTIONE_CASSA_USCITE() As REPORT_GESTIONE_CASSA_USCITEDataTable
        Get
            Return Me.tableREPORT_GESTIONE_CASSA_USCITE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGO() As REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGODataTable
        Get
            Return Me.tableREPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGO
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property REPORT_GESTIONE_CASSA_USCITE_RIEPILOGO() As REPORT_GESTIONE_CASSA_USCITE_RIEPILOGODataTable
        Get
            Return Me.tableREPORT_GESTIONE_CASSA_USCITE_RIEPILOGO
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property REPORT_SCONTI_MAGGIORAZIONI() As REPORT_SCONTI_MAGGIORAZIONIDataTable
        Get
            Return Me.tableREPORT_SCONTI_MAGGIORAZIONI
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property REPORT_NON_MOVIMENTATI() As REPORT_NON_MOVIMENTATIDataTable
        Get
            Return Me.tableREPORT_NON_MOVIMENTATI
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property REPORT_ACCESSI_OPERATORI() As REPORT_ACCESSI_OPERATORIDataTable
        Get
            Return Me.tableREPORT_ACCESSI_OPERATORI
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property REPORT_PARAMETRI_RIORDINO() As REPORT_PARAMETRI_RIORDINODataTable
        Get
            Return Me.tableREPORT_PARAMETRI_RIORDINO
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property REPORT_LISTINI() As REPORT_LISTINIDataTable
        Get
            Return Me.tableREPORT_LISTINI
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property REPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATA() As REPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATADataTable
        Get
            Return Me.tableREPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATA
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE() As SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATEDataTable
        Get
            Return Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SP_READ_GIACENZE() As SP_READ_GIACENZEDataTable
        Get
            Return Me.tableSP_READ_GIACENZE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property REPORT_MOVIMENTICAUSALIONDEMAND() As REPORT_MOVIMENTICAUSALIONDEMANDDataTable
        Get
            Return Me.tableREPORT_MOVIMENTICAUSALIONDEMAND
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property REPORT_VENDITE_AGIO() As REPORT_VENDITE_AGIODataTable
        Get
            Return Me.tableREPORT_VENDITE_AGIO
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RPT_ORDINE_CLIENTE() As RPT_ORDINE_CLIENTEDataTable
        Get
            Return Me.tableRPT_ORDINE_CLIENTE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ADE_FT_ORDINARIA_DETTAGLIO_LINEE() As ADE_FT_ORDINARIA_DETTAGLIO_LINEEDataTable
        Get
            Return Me.tableADE_FT_ORDINARIA_DETTAGLIO_LINEE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ADE_FT_ORDINARIA_DATI_RIEPILOGO() As ADE_FT_ORDINARIA_DATI_RIEPILOGODataTable
        Get
            Return Me.tableADE_FT_ORDINARIA_DATI_RIEPILOGO
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ADE_FT_DIFFERITA_DETTAGLIO_LINEE() As ADE_FT_DIFFERITA_DETTAGLIO_LINEEDataTable
        Get
            Return Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ADE_FT_DIFFERITA_DATI_RIEPILOGO() As ADE_FT_DIFFERITA_DATI_RIEPILOGODataTable
        Get
            Return Me.tableADE_FT_DIFFERITA_DATI_RIEPILOGO
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property FATTURADIFF_RAGGRUPPATA() As FATTURADIFF_RAGGRUPPATADataTable
        Get
            Return Me.tableFATTURADIFF_RAGGRUPPATA
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As SETDATI_2 = CType(MyBase.Clone,SETDATI_2)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
End Class
