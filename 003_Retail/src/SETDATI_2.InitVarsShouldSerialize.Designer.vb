Partial Public Class SETDATI_2
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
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
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableREPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORI = CType(MyBase.Tables("REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORI"),REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableREPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORI) Is Nothing) Then
                Me.tableREPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORI.InitVars
            End If
        End If
        Me.tableREPORT_GESTIONE_CASSA_ENTRATE = CType(MyBase.Tables("REPORT_GESTIONE_CASSA_ENTRATE"),REPORT_GESTIONE_CASSA_ENTRATEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableREPORT_GESTIONE_CASSA_ENTRATE) Is Nothing) Then
                Me.tableREPORT_GESTIONE_CASSA_ENTRATE.InitVars
            End If
        End If
        Me.tableREPORT_GESTIONE_CASSA_USCITE = CType(MyBase.Tables("REPORT_GESTIONE_CASSA_USCITE"),REPORT_GESTIONE_CASSA_USCITEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableREPORT_GESTIONE_CASSA_USCITE) Is Nothing) Then
                Me.tableREPORT_GESTIONE_CASSA_USCITE.InitVars
            End If
        End If
        Me.tableREPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGO = CType(MyBase.Tables("REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGO"),REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGODataTable)
        If (initTable = true) Then
            If (Not (Me.tableREPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGO) Is Nothing) Then
                Me.tableREPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGO.InitVars
            End If
        End If
        Me.tableREPORT_GESTIONE_CASSA_USCITE_RIEPILOGO = CType(MyBase.Tables("REPORT_GESTIONE_CASSA_USCITE_RIEPILOGO"),REPORT_GESTIONE_CASSA_USCITE_RIEPILOGODataTable)
        If (initTable = true) Then
            If (Not (Me.tableREPORT_GESTIONE_CASSA_USCITE_RIEPILOGO) Is Nothing) Then
                Me.tableREPORT_GESTIONE_CASSA_USCITE_RIEPILOGO.InitVars
            End If
        End If
        Me.tableREPORT_SCONTI_MAGGIORAZIONI = CType(MyBase.Tables("REPORT_SCONTI_MAGGIORAZIONI"),REPORT_SCONTI_MAGGIORAZIONIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableREPORT_SCONTI_MAGGIORAZIONI) Is Nothing) Then
                Me.tableREPORT_SCONTI_MAGGIORAZIONI.InitVars
            End If
        End If
        Me.tableREPORT_NON_MOVIMENTATI = CType(MyBase.Tables("REPORT_NON_MOVIMENTATI"),REPORT_NON_MOVIMENTATIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableREPORT_NON_MOVIMENTATI) Is Nothing) Then
                Me.tableREPORT_NON_MOVIMENTATI.InitVars
            End If
        End If
        Me.tableREPORT_ACCESSI_OPERATORI = CType(MyBase.Tables("REPORT_ACCESSI_OPERATORI"),REPORT_ACCESSI_OPERATORIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableREPORT_ACCESSI_OPERATORI) Is Nothing) Then
                Me.tableREPORT_ACCESSI_OPERATORI.InitVars
            End If
        End If
        Me.tableREPORT_PARAMETRI_RIORDINO = CType(MyBase.Tables("REPORT_PARAMETRI_RIORDINO"),REPORT_PARAMETRI_RIORDINODataTable)
        If (initTable = true) Then
            If (Not (Me.tableREPORT_PARAMETRI_RIORDINO) Is Nothing) Then
                Me.tableREPORT_PARAMETRI_RIORDINO.InitVars
            End If
        End If
        Me.tableREPORT_LISTINI = CType(MyBase.Tables("REPORT_LISTINI"),REPORT_LISTINIDataTable)
        If (initTable = true) Then
            If (Not (Me.tableREPORT_LISTINI) Is Nothing) Then
                Me.tableREPORT_LISTINI.InitVars
            End If
        End If
        Me.tableREPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATA = CType(MyBase.Tables("REPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATA"),REPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATADataTable)
        If (initTable = true) Then
            If (Not (Me.tableREPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATA) Is Nothing) Then
                Me.tableREPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATA.InitVars
            End If
        End If
        Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE = CType(MyBase.Tables("SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE"),SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE) Is Nothing) Then
                Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.InitVars
            End If
        End If
        Me.tableSP_READ_GIACENZE = CType(MyBase.Tables("SP_READ_GIACENZE"),SP_READ_GIACENZEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSP_READ_GIACENZE) Is Nothing) Then
                Me.tableSP_READ_GIACENZE.InitVars
            End If
        End If
        Me.tableREPORT_MOVIMENTICAUSALIONDEMAND = CType(MyBase.Tables("REPORT_MOVIMENTICAUSALIONDEMAND"),REPORT_MOVIMENTICAUSALIONDEMANDDataTable)
        If (initTable = true) Then
            If (Not (Me.tableREPORT_MOVIMENTICAUSALIONDEMAND) Is Nothing) Then
                Me.tableREPORT_MOVIMENTICAUSALIONDEMAND.InitVars
            End If
        End If
        Me.tableREPORT_VENDITE_AGIO = CType(MyBase.Tables("REPORT_VENDITE_AGIO"),REPORT_VENDITE_AGIODataTable)
        If (initTable = true) Then
            If (Not (Me.tableREPORT_VENDITE_AGIO) Is Nothing) Then
                Me.tableREPORT_VENDITE_AGIO.InitVars
            End If
        End If
        Me.tableRPT_ORDINE_CLIENTE = CType(MyBase.Tables("RPT_ORDINE_CLIENTE"),RPT_ORDINE_CLIENTEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRPT_ORDINE_CLIENTE) Is Nothing) Then
                Me.tableRPT_ORDINE_CLIENTE.InitVars
            End If
        End If
        Me.tableADE_FT_ORDINARIA_DETTAGLIO_LINEE = CType(MyBase.Tables("ADE_FT_ORDINARIA_DETTAGLIO_LINEE"),ADE_FT_ORDINARIA_DETTAGLIO_LINEEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableADE_FT_ORDINARIA_DETTAGLIO_LINEE) Is Nothing) Then
                Me.tableADE_FT_ORDINARIA_DETTAGLIO_LINEE.InitVars
            End If
        End If
        Me.tableADE_FT_ORDINARIA_DATI_RIEPILOGO = CType(MyBase.Tables("ADE_FT_ORDINARIA_DATI_RIEPILOGO"),ADE_FT_ORDINARIA_DATI_RIEPILOGODataTable)
        If (initTable = true) Then
            If (Not (Me.tableADE_FT_ORDINARIA_DATI_RIEPILOGO) Is Nothing) Then
                Me.tableADE_FT_ORDINARIA_DATI_RIEPILOGO.InitVars
            End If
        End If
        Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE = CType(MyBase.Tables("ADE_FT_DIFFERITA_DETTAGLIO_LINEE"),ADE_FT_DIFFERITA_DETTAGLIO_LINEEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE) Is Nothing) Then
                Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.InitVars
            End If
        End If
        Me.tableADE_FT_DIFFERITA_DATI_RIEPILOGO = CType(MyBase.Tables("ADE_FT_DIFFERITA_DATI_RIEPILOGO"),ADE_FT_DIFFERITA_DATI_RIEPILOGODataTable)
        If (initTable = true) Then
            If (Not (Me.tableADE_FT_DIFFERITA_DATI_RIEPILOGO) Is Nothing) Then
                Me.tableADE_FT_DIFFERITA_DATI_RIEPILOGO.InitVars
            End If
        End If
        Me.tableFATTURADIFF_RAGGRUPPATA = CType(MyBase.Tables("FATTURADIFF_RAGGRUPPATA"),FATTURADIFF_RAGGRUPPATADataTable)
        If (initTable = true) Then
            If (Not (Me.tableFATTURADIFF_RAGGRUPPATA) Is Nothing) Then
                Me.tableFATTURADIFF_RAGGRUPPATA.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "SETDATI_2"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/SETDATI_2.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableREPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORI = New REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIDataTable()
        MyBase.Tables.Add(Me.tableREPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORI)
        Me.tableREPORT_GESTIONE_CASSA_ENTRATE = New REPORT_GESTIONE_CASSA_ENTRATEDataTable()
        MyBase.Tables.Add(Me.tableREPORT_GESTIONE_CASSA_ENTRATE)
        Me.tableREPORT_GESTIONE_CASSA_USCITE = New REPORT_GESTIONE_CASSA_USCITEDataTable()
        MyBase.Tables.Add(Me.tableREPORT_GESTIONE_CASSA_USCITE)
        Me.tableREPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGO = New REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGODataTable()
        MyBase.Tables.Add(Me.tableREPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGO)
        Me.tableREPORT_GESTIONE_CASSA_USCITE_RIEPILOGO = New REPORT_GESTIONE_CASSA_USCITE_RIEPILOGODataTable()
        MyBase.Tables.Add(Me.tableREPORT_GESTIONE_CASSA_USCITE_RIEPILOGO)
        Me.tableREPORT_SCONTI_MAGGIORAZIONI = New REPORT_SCONTI_MAGGIORAZIONIDataTable()
        MyBase.Tables.Add(Me.tableREPORT_SCONTI_MAGGIORAZIONI)
        Me.tableREPORT_NON_MOVIMENTATI = New REPORT_NON_MOVIMENTATIDataTable()
        MyBase.Tables.Add(Me.tableREPORT_NON_MOVIMENTATI)
        Me.tableREPORT_ACCESSI_OPERATORI = New REPORT_ACCESSI_OPERATORIDataTable()
        MyBase.Tables.Add(Me.tableREPORT_ACCESSI_OPERATORI)
        Me.tableREPORT_PARAMETRI_RIORDINO = New REPORT_PARAMETRI_RIORDINODataTable()
        MyBase.Tables.Add(Me.tableREPORT_PARAMETRI_RIORDINO)
        Me.tableREPORT_LISTINI = New REPORT_LISTINIDataTable()
        MyBase.Tables.Add(Me.tableREPORT_LISTINI)
        Me.tableREPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATA = New REPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATADataTable()
        MyBase.Tables.Add(Me.tableREPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATA)
        Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE = New SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATEDataTable()
        MyBase.Tables.Add(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE)
        Me.tableSP_READ_GIACENZE = New SP_READ_GIACENZEDataTable()
        MyBase.Tables.Add(Me.tableSP_READ_GIACENZE)
        Me.tableREPORT_MOVIMENTICAUSALIONDEMAND = New REPORT_MOVIMENTICAUSALIONDEMANDDataTable()
        MyBase.Tables.Add(Me.tableREPORT_MOVIMENTICAUSALIONDEMAND)
        Me.tableREPORT_VENDITE_AGIO = New REPORT_VENDITE_AGIODataTable()
        MyBase.Tables.Add(Me.tableREPORT_VENDITE_AGIO)
        Me.tableRPT_ORDINE_CLIENTE = New RPT_ORDINE_CLIENTEDataTable()
        MyBase.Tables.Add(Me.tableRPT_ORDINE_CLIENTE)
        Me.tableADE_FT_ORDINARIA_DETTAGLIO_LINEE = New ADE_FT_ORDINARIA_DETTAGLIO_LINEEDataTable()
        MyBase.Tables.Add(Me.tableADE_FT_ORDINARIA_DETTAGLIO_LINEE)
        Me.tableADE_FT_ORDINARIA_DATI_RIEPILOGO = New ADE_FT_ORDINARIA_DATI_RIEPILOGODataTable()
        MyBase.Tables.Add(Me.tableADE_FT_ORDINARIA_DATI_RIEPILOGO)
        Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE = New ADE_FT_DIFFERITA_DETTAGLIO_LINEEDataTable()
        MyBase.Tables.Add(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE)
        Me.tableADE_FT_DIFFERITA_DATI_RIEPILOGO = New ADE_FT_DIFFERITA_DATI_RIEPILOGODataTable()
        MyBase.Tables.Add(Me.tableADE_FT_DIFFERITA_DATI_RIEPILOGO)
        Me.tableFATTURADIFF_RAGGRUPPATA = New FATTURADIFF_RAGGRUPPATADataTable()
        MyBase.Tables.Add(Me.tableFATTURADIFF_RAGGRUPPATA)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeREPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORI() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeREPORT_GESTIONE_CASSA_ENTRATE() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeREPORT_GESTIONE_CASSA_USCITE() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeREPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGO() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeREPORT_GESTIONE_CASSA_USCITE_RIEPILOGO() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeREPORT_SCONTI_MAGGIORAZIONI() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeREPORT_NON_MOVIMENTATI() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeREPORT_ACCESSI_OPERATORI() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeREPORT_PARAMETRI_RIORDINO() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeREPORT_LISTINI() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeREPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATA() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeSP_READ_GIACENZE() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeREPORT_MOVIMENTICAUSALIONDEMAND() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeREPORT_VENDITE_AGIO() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRPT_ORDINE_CLIENTE() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeADE_FT_ORDINARIA_DETTAGLIO_LINEE() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeADE_FT_ORDINARIA_DATI_RIEPILOGO() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeADE_FT_DIFFERITA_DETTAGLIO_LINEE() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeADE_FT_DIFFERITA_DATI_RIEPILOGO() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeFATTURADIFF_RAGGRUPPATA() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As SETDATI_2 = New SETDATI_2()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    s2.SetLength(0)
                    schema.Write(s2)
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                    
                Loop
            Finally
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        xs.Add(dsSchema)
        Return type
    End Function
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnNOMEPOS As Global.System.Data.DataColumn
        
        Private columnNOMEOP As Global.System.Data.DataColumn
        
        Private columnCODPOSTAZIONE As Global.System.Data.DataColumn
        
        Private columnCODOPERATORE As Global.System.Data.DataColumn
        
        Private columnTOTALE As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORI"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        Public Event REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIRowChanging As REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIRowChangeEventHandler
        
        Public Event REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIRowChanged As REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIRowChangeEventHandler
        
        Public Event REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIRowDeleting As REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIRowChangeEventHandler
        
        Public Event REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIRowDeleted As REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIRowChangeEventHandler
        
    End Class
    
End Class
