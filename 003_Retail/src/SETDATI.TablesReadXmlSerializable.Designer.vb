Partial Public Class SETDATI
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RPT_NEW_ORDINI_EASY() As RPT_NEW_ORDINI_EASYDataTable
        Get
            Return Me.tableRPT_NEW_ORDINI_EASY
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RPT_QUADRATURA() As RPT_QUADRATURADataTable
        Get
            Return Me.tableRPT_QUADRATURA
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RPT_CLEAR_FIDELITY1() As RPT_CLEAR_FIDELITY1DataTable
        Get
            Return Me.tableRPT_CLEAR_FIDELITY1
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RPT_GIACVENDITE() As RPT_GIACVENDITEDataTable
        Get
            Return Me.tableRPT_GIACVENDITE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RPT_BP() As RPT_BPDataTable
        Get
            Return Me.tableRPT_BP
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RPT_NEWORDINI() As RPT_NEWORDINIDataTable
        Get
            Return Me.tableRPT_NEWORDINI
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RPT_VENDITEFASCIA() As RPT_VENDITEFASCIADataTable
        Get
            Return Me.tableRPT_VENDITEFASCIA
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SELRILIA_VENDITE_SEMPLIFICATE() As SELRILIA_VENDITE_SEMPLIFICATEDataTable
        Get
            Return Me.tableSELRILIA_VENDITE_SEMPLIFICATE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SELRILIA_ELENCO_IMPEGNI() As SELRILIA_ELENCO_IMPEGNIDataTable
        Get
            Return Me.tableSELRILIA_ELENCO_IMPEGNI
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RPT_REPORT_MOVIMENTI_ANAGRAFICA() As RPT_REPORT_MOVIMENTI_ANAGRAFICADataTable
        Get
            Return Me.tableRPT_REPORT_MOVIMENTI_ANAGRAFICA
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RPT_GLORY() As RPT_GLORYDataTable
        Get
            Return Me.tableRPT_GLORY
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RPT_CATEGORIE_SOLO_TOTALI_NEW() As RPT_CATEGORIE_SOLO_TOTALI_NEWDataTable
        Get
            Return Me.tableRPT_CATEGORIE_SOLO_TOTALI_NEW
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RPT_CATEGORIE_SOLO_TOTALI() As RPT_CATEGORIE_SOLO_TOTALIDataTable
        Get
            Return Me.tableRPT_CATEGORIE_SOLO_TOTALI
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RPT_NEW_ORDINI_REPORT() As RPT_NEW_ORDINI_REPORTDataTable
        Get
            Return Me.tableRPT_NEW_ORDINI_REPORT
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RPT_DDT_EMESSI() As RPT_DDT_EMESSIDataTable
        Get
            Return Me.tableRPT_DDT_EMESSI
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RPT_FT_EMESSE() As RPT_FT_EMESSEDataTable
        Get
            Return Me.tableRPT_FT_EMESSE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RPT_RV_EMESSE() As RPT_RV_EMESSEDataTable
        Get
            Return Me.tableRPT_RV_EMESSE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property RPT_ATT_EMESSI() As RPT_ATT_EMESSIDataTable
        Get
            Return Me.tableRPT_ATT_EMESSI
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
        Dim cln As SETDATI = CType(MyBase.Clone,SETDATI)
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
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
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
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
End Class
