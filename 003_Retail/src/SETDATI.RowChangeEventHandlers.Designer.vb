Partial Public Class SETDATI
    Inherits Global.System.Data.DataSet
    
    Public Delegate Sub RPT_ACQUISTIRowChangeEventHandler(ByVal sender As Object, ByVal e As RPT_ACQUISTIRowChangeEvent)
    
    Public Delegate Sub RPT_AGG_TABACCHIRowChangeEventHandler(ByVal sender As Object, ByVal e As RPT_AGG_TABACCHIRowChangeEvent)
    
    Public Delegate Sub RPT_ASPORTORowChangeEventHandler(ByVal sender As Object, ByVal e As RPT_ASPORTORowChangeEvent)
    
    Public Delegate Sub RPT_CONSUMO_COMPOSTIRowChangeEventHandler(ByVal sender As Object, ByVal e As RPT_CONSUMO_COMPOSTIRowChangeEvent)
    
    Public Delegate Sub RPT_DISTRIBUZIONERowChangeEventHandler(ByVal sender As Object, ByVal e As RPT_DISTRIBUZIONERowChangeEvent)
    
    Public Delegate Sub RPT_DOC_EMESSIRowChangeEventHandler(ByVal sender As Object, ByVal e As RPT_DOC_EMESSIRowChangeEvent)
    
    Public Delegate Sub RPT_FATTUREEMESSERowChangeEventHandler(ByVal sender As Object, ByVal e As RPT_FATTUREEMESSERowChangeEvent)
    
    Public Delegate Sub RPT_FATTURADETTAGLIATARowChangeEventHandler(ByVal sender As Object, ByVal e As RPT_FATTURADETTAGLIATARowChangeEvent)
    
    Public Delegate Sub RPT_FATTURASEMPLIFICATARowChangeEventHandler(ByVal sender As Object, ByVal e As RPT_FATTURASEMPLIFICATARowChangeEvent)
    
    Public Delegate Sub RPT_LISTARALRETORRowChangeEventHandler(ByVal sender As Object, ByVal e As RPT_LISTARALRETORRowChangeEvent)
    
    Public Delegate Sub RPT_MARGINIRowChangeEventHandler(ByVal sender As Object, ByVal e As RPT_MARGINIRowChangeEvent)
    
    Public Delegate Sub RPT_NEW_DOCUMENTORowChangeEventHandler(ByVal sender As Object, ByVal e As RPT_NEW_DOCUMENTORowChangeEvent)
    
    Public Delegate Sub RPT_MULTIAZ_ORDINERowChangeEventHandler(ByVal sender As Object, ByVal e As RPT_MULTIAZ_ORDINERowChangeEvent)
    
    Public Delegate Sub RPT_NEW_ORDINI_REPORTTABACCHIRowChangeEventHandler(ByVal sender As Object, ByVal e As RPT_NEW_ORDINI_REPORTTABACCHIRowChangeEvent)
    
    Public Delegate Sub RPT_NEW_ORDINI_REPORT_U88_DATA_FAXRowChangeEventHandler(ByVal sender As Object, ByVal e As RPT_NEW_ORDINI_REPORT_U88_DATA_FAXRowChangeEvent)
    
    Public Delegate Sub RPT_NEW_ORDINI_NOTERowChangeEventHandler(ByVal sender As Object, ByVal e As RPT_NEW_ORDINI_NOTERowChangeEvent)
    
    Public Delegate Sub RPT_NEW_ORDINI_BUGSRowChangeEventHandler(ByVal sender As Object, ByVal e As RPT_NEW_ORDINI_BUGSRowChangeEvent)
    
    Public Delegate Sub RPT_NEW_ORDINI_EASYRowChangeEventHandler(ByVal sender As Object, ByVal e As RPT_NEW_ORDINI_EASYRowChangeEvent)
    
    Public Delegate Sub RPT_PASSAGGI_OPERATORIRowChangeEventHandler(ByVal sender As Object, ByVal e As RPT_PASSAGGI_OPERATORIRowChangeEvent)
    
    Public Delegate Sub RPT_QUADRATURARowChangeEventHandler(ByVal sender As Object, ByVal e As RPT_QUADRATURARowChangeEvent)
    
    Public Delegate Sub STAMPA_PRENOTAZIONI_SPIAGGIARowChangeEventHandler(ByVal sender As Object, ByVal e As STAMPA_PRENOTAZIONI_SPIAGGIARowChangeEvent)
    
    Public Delegate Sub RPT_STAMPA_MAPPERowChangeEventHandler(ByVal sender As Object, ByVal e As RPT_STAMPA_MAPPERowChangeEvent)
    
    Public Delegate Sub RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLRowChangeEventHandler(ByVal sender As Object, ByVal e As RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLRowChangeEvent)
    
    Public Delegate Sub RPT_REPORTTABACCHIRowChangeEventHandler(ByVal sender As Object, ByVal e As RPT_REPORTTABACCHIRowChangeEvent)
    
    Public Delegate Sub RPT_REPORTU88PATENTINO_FOR_ORDINIRowChangeEventHandler(ByVal sender As Object, ByVal e As RPT_REPORTU88PATENTINO_FOR_ORDINIRowChangeEvent)
    
    Public Delegate Sub RPT_RESIRowChangeEventHandler(ByVal sender As Object, ByVal e As RPT_RESIRowChangeEvent)
    
    Public Delegate Sub RPT_RESI_FORNITIRowChangeEventHandler(ByVal sender As Object, ByVal e As RPT_RESI_FORNITIRowChangeEvent)
    
    Public Delegate Sub RPT_REPORTVALORIBOLLATIRowChangeEventHandler(ByVal sender As Object, ByVal e As RPT_REPORTVALORIBOLLATIRowChangeEvent)
    
    Public Delegate Sub RPT_CLEAR_FIDELITYRowChangeEventHandler(ByVal sender As Object, ByVal e As RPT_CLEAR_FIDELITYRowChangeEvent)
    
    Public Delegate Sub RPT_CLEAR_FIDELITY1RowChangeEventHandler(ByVal sender As Object, ByVal e As RPT_CLEAR_FIDELITY1RowChangeEvent)
    
    Public Delegate Sub RPT_GIACVENDITERowChangeEventHandler(ByVal sender As Object, ByVal e As RPT_GIACVENDITERowChangeEvent)
    
    Public Delegate Sub RPT_BPRowChangeEventHandler(ByVal sender As Object, ByVal e As RPT_BPRowChangeEvent)
    
    Public Delegate Sub RPT_NEWORDINIRowChangeEventHandler(ByVal sender As Object, ByVal e As RPT_NEWORDINIRowChangeEvent)
    
    Public Delegate Sub RPT_VENDITEFASCIARowChangeEventHandler(ByVal sender As Object, ByVal e As RPT_VENDITEFASCIARowChangeEvent)
    
    Public Delegate Sub SELRILIA_VENDITE_SEMPLIFICATERowChangeEventHandler(ByVal sender As Object, ByVal e As SELRILIA_VENDITE_SEMPLIFICATERowChangeEvent)
    
    Public Delegate Sub SELRILIA_ELENCO_IMPEGNIRowChangeEventHandler(ByVal sender As Object, ByVal e As SELRILIA_ELENCO_IMPEGNIRowChangeEvent)
    
    Public Delegate Sub RPT_REPORT_MOVIMENTI_ANAGRAFICARowChangeEventHandler(ByVal sender As Object, ByVal e As RPT_REPORT_MOVIMENTI_ANAGRAFICARowChangeEvent)
    
    Public Delegate Sub RPT_GLORYRowChangeEventHandler(ByVal sender As Object, ByVal e As RPT_GLORYRowChangeEvent)
    
    Public Delegate Sub RPT_CATEGORIE_SOLO_TOTALI_NEWRowChangeEventHandler(ByVal sender As Object, ByVal e As RPT_CATEGORIE_SOLO_TOTALI_NEWRowChangeEvent)
    
    Public Delegate Sub RPT_CATEGORIE_SOLO_TOTALIRowChangeEventHandler(ByVal sender As Object, ByVal e As RPT_CATEGORIE_SOLO_TOTALIRowChangeEvent)
    
    Public Delegate Sub RPT_NEW_ORDINI_REPORTRowChangeEventHandler(ByVal sender As Object, ByVal e As RPT_NEW_ORDINI_REPORTRowChangeEvent)
    
    Public Delegate Sub RPT_DDT_EMESSIRowChangeEventHandler(ByVal sender As Object, ByVal e As RPT_DDT_EMESSIRowChangeEvent)
    
    Public Delegate Sub RPT_FT_EMESSERowChangeEventHandler(ByVal sender As Object, ByVal e As RPT_FT_EMESSERowChangeEvent)
    
    Public Delegate Sub RPT_RV_EMESSERowChangeEventHandler(ByVal sender As Object, ByVal e As RPT_RV_EMESSERowChangeEvent)
    
    Public Delegate Sub RPT_ATT_EMESSIRowChangeEventHandler(ByVal sender As Object, ByVal e As RPT_ATT_EMESSIRowChangeEvent)
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    Partial Public Class RPT_ASPORTORowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As RPT_ASPORTORow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As RPT_ASPORTORow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_NEW_DOCUMENTORowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As RPT_NEW_DOCUMENTORow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RPT_NEW_DOCUMENTORow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As RPT_NEW_DOCUMENTORow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_MULTIAZ_ORDINERowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As RPT_MULTIAZ_ORDINERow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RPT_MULTIAZ_ORDINERow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As RPT_MULTIAZ_ORDINERow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_NEW_ORDINI_REPORTTABACCHIRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As RPT_NEW_ORDINI_REPORTTABACCHIRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RPT_NEW_ORDINI_REPORTTABACCHIRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As RPT_NEW_ORDINI_REPORTTABACCHIRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_NEW_ORDINI_REPORT_U88_DATA_FAXRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As RPT_NEW_ORDINI_REPORT_U88_DATA_FAXRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RPT_NEW_ORDINI_REPORT_U88_DATA_FAXRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As RPT_NEW_ORDINI_REPORT_U88_DATA_FAXRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_NEW_ORDINI_NOTERowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As RPT_NEW_ORDINI_NOTERow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RPT_NEW_ORDINI_NOTERow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As RPT_NEW_ORDINI_NOTERow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_NEW_ORDINI_BUGSRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As RPT_NEW_ORDINI_BUGSRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RPT_NEW_ORDINI_BUGSRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As RPT_NEW_ORDINI_BUGSRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_NEW_ORDINI_EASYRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As RPT_NEW_ORDINI_EASYRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RPT_NEW_ORDINI_EASYRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As RPT_NEW_ORDINI_EASYRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_QUADRATURARowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As RPT_QUADRATURARow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RPT_QUADRATURARow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As RPT_QUADRATURARow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_CLEAR_FIDELITY1RowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As RPT_CLEAR_FIDELITY1Row
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RPT_CLEAR_FIDELITY1Row, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As RPT_CLEAR_FIDELITY1Row
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_GIACVENDITERowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As RPT_GIACVENDITERow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RPT_GIACVENDITERow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As RPT_GIACVENDITERow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_BPRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As RPT_BPRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RPT_BPRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As RPT_BPRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_NEWORDINIRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As RPT_NEWORDINIRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RPT_NEWORDINIRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As RPT_NEWORDINIRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_VENDITEFASCIARowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As RPT_VENDITEFASCIARow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RPT_VENDITEFASCIARow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As RPT_VENDITEFASCIARow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SELRILIA_VENDITE_SEMPLIFICATERowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As SELRILIA_VENDITE_SEMPLIFICATERow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As SELRILIA_VENDITE_SEMPLIFICATERow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As SELRILIA_VENDITE_SEMPLIFICATERow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SELRILIA_ELENCO_IMPEGNIRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As SELRILIA_ELENCO_IMPEGNIRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As SELRILIA_ELENCO_IMPEGNIRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As SELRILIA_ELENCO_IMPEGNIRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_REPORT_MOVIMENTI_ANAGRAFICARowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As RPT_REPORT_MOVIMENTI_ANAGRAFICARow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RPT_REPORT_MOVIMENTI_ANAGRAFICARow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As RPT_REPORT_MOVIMENTI_ANAGRAFICARow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_GLORYRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As RPT_GLORYRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RPT_GLORYRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As RPT_GLORYRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_CATEGORIE_SOLO_TOTALI_NEWRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As RPT_CATEGORIE_SOLO_TOTALI_NEWRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RPT_CATEGORIE_SOLO_TOTALI_NEWRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As RPT_CATEGORIE_SOLO_TOTALI_NEWRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_CATEGORIE_SOLO_TOTALIRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As RPT_CATEGORIE_SOLO_TOTALIRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RPT_CATEGORIE_SOLO_TOTALIRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As RPT_CATEGORIE_SOLO_TOTALIRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_NEW_ORDINI_REPORTRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As RPT_NEW_ORDINI_REPORTRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RPT_NEW_ORDINI_REPORTRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As RPT_NEW_ORDINI_REPORTRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_DDT_EMESSIRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As RPT_DDT_EMESSIRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RPT_DDT_EMESSIRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As RPT_DDT_EMESSIRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_FT_EMESSERowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As RPT_FT_EMESSERow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RPT_FT_EMESSERow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As RPT_FT_EMESSERow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_RV_EMESSERowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As RPT_RV_EMESSERow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RPT_RV_EMESSERow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As RPT_RV_EMESSERow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_ATT_EMESSIRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As RPT_ATT_EMESSIRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RPT_ATT_EMESSIRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As RPT_ATT_EMESSIRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
