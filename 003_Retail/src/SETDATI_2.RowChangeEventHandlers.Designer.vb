Option Strict Off
Option Explicit On

Partial Public Class SETDATI_2
    Inherits Global.System.Data.DataSet
    
    Public Delegate Sub ADE_FT_ORDINARIA_DATI_RIEPILOGORowChangeEventHandler(ByVal sender As Object, ByVal e As ADE_FT_ORDINARIA_DATI_RIEPILOGORowChangeEvent)
    
    Public Delegate Sub ADE_FT_ORDINARIA_DETTAGLIO_LINEERowChangeEventHandler(ByVal sender As Object, ByVal e As ADE_FT_ORDINARIA_DETTAGLIO_LINEERowChangeEvent)
    
    Public Delegate Sub ADE_FT_DIFFERITA_DETTAGLIO_LINEERowChangeEventHandler(ByVal sender As Object, ByVal e As ADE_FT_DIFFERITA_DETTAGLIO_LINEERowChangeEvent)
    
    Public Delegate Sub ADE_FT_DIFFERITA_DATI_RIEPILOGORowChangeEventHandler(ByVal sender As Object, ByVal e As ADE_FT_DIFFERITA_DATI_RIEPILOGORowChangeEvent)
    
    Public Delegate Sub FATTURADIFF_RAGGRUPPATARowChangeEventHandler(ByVal sender As Object, ByVal e As FATTURADIFF_RAGGRUPPATARowChangeEvent)
    
    Public Delegate Sub REPORT_ACCESSI_OPERATORIRowChangeEventHandler(ByVal sender As Object, ByVal e As REPORT_ACCESSI_OPERATORIRowChangeEvent)
    
    Public Delegate Sub REPORT_MOVIMENTICAUSALIONDEMANDRowChangeEventHandler(ByVal sender As Object, ByVal e As REPORT_MOVIMENTICAUSALIONDEMANDRowChangeEvent)
    
    Public Delegate Sub REPORT_VENDITE_AGIORowChangeEventHandler(ByVal sender As Object, ByVal e As REPORT_VENDITE_AGIORowChangeEvent)
    
    Public Delegate Sub REPORT_NON_MOVIMENTATIRowChangeEventHandler(ByVal sender As Object, ByVal e As REPORT_NON_MOVIMENTATIRowChangeEvent)
    
    Public Delegate Sub REPORT_LISTINIRowChangeEventHandler(ByVal sender As Object, ByVal e As REPORT_LISTINIRowChangeEvent)
    
    Public Delegate Sub SP_READ_GIACENZERowChangeEventHandler(ByVal sender As Object, ByVal e As SP_READ_GIACENZERowChangeEvent)
    
    Public Delegate Sub REPORT_PARAMETRI_RIORDINORowChangeEventHandler(ByVal sender As Object, ByVal e As REPORT_PARAMETRI_RIORDINORowChangeEvent)
    
    Public Delegate Sub RPT_ORDINE_CLIENTERowChangeEventHandler(ByVal sender As Object, ByVal e As RPT_ORDINE_CLIENTERowChangeEvent)
    
    Public Delegate Sub REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIRowChangeEventHandler(ByVal sender As Object, ByVal e As REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIRowChangeEvent)
    
    Public Delegate Sub REPORT_GESTIONE_CASSA_ENTRATERowChangeEventHandler(ByVal sender As Object, ByVal e As REPORT_GESTIONE_CASSA_ENTRATERowChangeEvent)
    
    Public Delegate Sub REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORowChangeEventHandler(ByVal sender As Object, ByVal e As REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORowChangeEvent)
    
    Public Delegate Sub REPORT_GESTIONE_CASSA_USCITERowChangeEventHandler(ByVal sender As Object, ByVal e As REPORT_GESTIONE_CASSA_USCITERowChangeEvent)
    
    Public Delegate Sub REPORT_GESTIONE_CASSA_USCITE_RIEPILOGORowChangeEventHandler(ByVal sender As Object, ByVal e As REPORT_GESTIONE_CASSA_USCITE_RIEPILOGORowChangeEvent)
    
    Public Delegate Sub REPORT_SCONTI_MAGGIORAZIONIRowChangeEventHandler(ByVal sender As Object, ByVal e As REPORT_SCONTI_MAGGIORAZIONIRowChangeEvent)
    
    Public Delegate Sub REPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATARowChangeEventHandler(ByVal sender As Object, ByVal e As REPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATARowChangeEvent)
    
    Public Delegate Sub SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERowChangeEventHandler(ByVal sender As Object, ByVal e As SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERowChangeEvent)
    
    Partial Public Class ADE_FT_ORDINARIA_DATI_RIEPILOGORowChangeEvent
        Inherits Global.System.EventArgs
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As ADE_FT_ORDINARIA_DATI_RIEPILOGORow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As ADE_FT_ORDINARIA_DATI_RIEPILOGORow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class ADE_FT_DIFFERITA_DETTAGLIO_LINEERowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As ADE_FT_DIFFERITA_DETTAGLIO_LINEERow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As ADE_FT_DIFFERITA_DETTAGLIO_LINEERow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As ADE_FT_DIFFERITA_DETTAGLIO_LINEERow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class ADE_FT_DIFFERITA_DATI_RIEPILOGORowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As ADE_FT_DIFFERITA_DATI_RIEPILOGORow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As ADE_FT_DIFFERITA_DATI_RIEPILOGORow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As ADE_FT_DIFFERITA_DATI_RIEPILOGORow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class FATTURADIFF_RAGGRUPPATARowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As FATTURADIFF_RAGGRUPPATARow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As FATTURADIFF_RAGGRUPPATARow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As FATTURADIFF_RAGGRUPPATARow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
