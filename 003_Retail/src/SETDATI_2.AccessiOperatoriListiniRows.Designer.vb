Partial Public Class SETDATI_2
    Inherits Global.System.Data.DataSet
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class REPORT_SCONTI_MAGGIORAZIONIRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMGTNull()
            Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI.MGTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOMGNull() As Boolean
            Return Me.IsNull(Me.tableREPORT_SCONTI_MAGGIORAZIONI.OMGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOMGNull()
            Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI.OMGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSPCNull() As Boolean
            Return Me.IsNull(Me.tableREPORT_SCONTI_MAGGIORAZIONI.SPCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSPCNull()
            Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI.SPCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTSCNull() As Boolean
            Return Me.IsNull(Me.tableREPORT_SCONTI_MAGGIORAZIONI.TOTSCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTSCNull()
            Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI.TOTSCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTOMGNull() As Boolean
            Return Me.IsNull(Me.tableREPORT_SCONTI_MAGGIORAZIONI.TOTOMGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTOMGNull()
            Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI.TOTOMGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTMGNull() As Boolean
            Return Me.IsNull(Me.tableREPORT_SCONTI_MAGGIORAZIONI.TOTMGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTMGNull()
            Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI.TOTMGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPOSTAZIONENull() As Boolean
            Return Me.IsNull(Me.tableREPORT_SCONTI_MAGGIORAZIONI.POSTAZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPOSTAZIONENull()
            Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI.POSTAZIONEColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class REPORT_NON_MOVIMENTATIRow
        Inherits Global.System.Data.DataRow
        
        Private tableREPORT_NON_MOVIMENTATI As REPORT_NON_MOVIMENTATIDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableREPORT_NON_MOVIMENTATI = CType(Me.Table,REPORT_NON_MOVIMENTATIDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DENOMINAZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_NON_MOVIMENTATI.DENOMINAZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DENOMINAZIONE' nella tabella 'REPORT_NON_MOVIMENTATI' è " & _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_NON_MOVIMENTATI.DENOMINAZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ELIMINATO() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_NON_MOVIMENTATI.ELIMINATOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ELIMINATO' nella tabella 'REPORT_NON_MOVIMENTATI' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_NON_MOVIMENTATI.ELIMINATOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDENOMINAZIONENull() As Boolean
            Return Me.IsNull(Me.tableREPORT_NON_MOVIMENTATI.DENOMINAZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDENOMINAZIONENull()
            Me(Me.tableREPORT_NON_MOVIMENTATI.DENOMINAZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsELIMINATONull() As Boolean
            Return Me.IsNull(Me.tableREPORT_NON_MOVIMENTATI.ELIMINATOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetELIMINATONull()
            Me(Me.tableREPORT_NON_MOVIMENTATI.ELIMINATOColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class REPORT_ACCESSI_OPERATORIRow
        Inherits Global.System.Data.DataRow
        
        Private tableREPORT_ACCESSI_OPERATORI As REPORT_ACCESSI_OPERATORIDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableREPORT_ACCESSI_OPERATORI = CType(Me.Table,REPORT_ACCESSI_OPERATORIDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property POSTAZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_ACCESSI_OPERATORI.POSTAZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'POSTAZIONE' nella tabella 'REPORT_ACCESSI_OPERATORI' è D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_ACCESSI_OPERATORI.POSTAZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LOG_IN() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_ACCESSI_OPERATORI.LOG_INColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'LOG_IN' nella tabella 'REPORT_ACCESSI_OPERATORI' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_ACCESSI_OPERATORI.LOG_INColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LOG_OUT() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_ACCESSI_OPERATORI.LOG_OUTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'LOG_OUT' nella tabella 'REPORT_ACCESSI_OPERATORI' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_ACCESSI_OPERATORI.LOG_OUTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OPERATORE() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_ACCESSI_OPERATORI.OPERATOREColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'OPERATORE' nella tabella 'REPORT_ACCESSI_OPERATORI' è D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_ACCESSI_OPERATORI.OPERATOREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AZIENDA() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_ACCESSI_OPERATORI.AZIENDAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'AZIENDA' nella tabella 'REPORT_ACCESSI_OPERATORI' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_ACCESSI_OPERATORI.AZIENDAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPOSTAZIONENull() As Boolean
            Return Me.IsNull(Me.tableREPORT_ACCESSI_OPERATORI.POSTAZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPOSTAZIONENull()
            Me(Me.tableREPORT_ACCESSI_OPERATORI.POSTAZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLOG_INNull() As Boolean
            Return Me.IsNull(Me.tableREPORT_ACCESSI_OPERATORI.LOG_INColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLOG_INNull()
            Me(Me.tableREPORT_ACCESSI_OPERATORI.LOG_INColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLOG_OUTNull() As Boolean
            Return Me.IsNull(Me.tableREPORT_ACCESSI_OPERATORI.LOG_OUTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLOG_OUTNull()
            Me(Me.tableREPORT_ACCESSI_OPERATORI.LOG_OUTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOPERATORENull() As Boolean
            Return Me.IsNull(Me.tableREPORT_ACCESSI_OPERATORI.OPERATOREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOPERATORENull()
            Me(Me.tableREPORT_ACCESSI_OPERATORI.OPERATOREColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAZIENDANull() As Boolean
            Return Me.IsNull(Me.tableREPORT_ACCESSI_OPERATORI.AZIENDAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAZIENDANull()
            Me(Me.tableREPORT_ACCESSI_OPERATORI.AZIENDAColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class REPORT_PARAMETRI_RIORDINORow
        Inherits Global.System.Data.DataRow
        
        Private tableREPORT_PARAMETRI_RIORDINO As REPORT_PARAMETRI_RIORDINODataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableREPORT_PARAMETRI_RIORDINO = CType(Me.Table,REPORT_PARAMETRI_RIORDINODataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODARTFORNITORE() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_PARAMETRI_RIORDINO.CODARTFORNITOREColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODARTFORNITORE' nella tabella 'REPORT_PARAMETRI_RIORDI"& _ 
                            "NO' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_PARAMETRI_RIORDINO.CODARTFORNITOREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCR() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_PARAMETRI_RIORDINO.DESCRColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DESCR' nella tabella 'REPORT_PARAMETRI_RIORDINO' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_PARAMETRI_RIORDINO.DESCRColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PARAMETRO() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_PARAMETRI_RIORDINO.PARAMETROColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PARAMETRO' nella tabella 'REPORT_PARAMETRI_RIORDINO' è D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_PARAMETRI_RIORDINO.PARAMETROColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODARTFORNITORENull() As Boolean
            Return Me.IsNull(Me.tableREPORT_PARAMETRI_RIORDINO.CODARTFORNITOREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODARTFORNITORENull()
            Me(Me.tableREPORT_PARAMETRI_RIORDINO.CODARTFORNITOREColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRNull() As Boolean
            Return Me.IsNull(Me.tableREPORT_PARAMETRI_RIORDINO.DESCRColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRNull()
            Me(Me.tableREPORT_PARAMETRI_RIORDINO.DESCRColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPARAMETRONull() As Boolean
            Return Me.IsNull(Me.tableREPORT_PARAMETRI_RIORDINO.PARAMETROColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPARAMETRONull()
            Me(Me.tableREPORT_PARAMETRI_RIORDINO.PARAMETROColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class REPORT_LISTINIRow
        Inherits Global.System.Data.DataRow
        
        Private tableREPORT_LISTINI As REPORT_LISTINIDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableREPORT_LISTINI = CType(Me.Table,REPORT_LISTINIDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODARTFORNITORE() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_LISTINI.CODARTFORNITOREColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODARTFORNITORE' nella tabella 'REPORT_LISTINI' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_LISTINI.CODARTFORNITOREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCR() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_LISTINI.DESCRColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DESCR' nella tabella 'REPORT_LISTINI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_LISTINI.DESCRColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LISTINI() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_LISTINI.LISTINIColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'LISTINI' nella tabella 'REPORT_LISTINI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_LISTINI.LISTINIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODARTFORNITORENull() As Boolean
            Return Me.IsNull(Me.tableREPORT_LISTINI.CODARTFORNITOREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODARTFORNITORENull()
            Me(Me.tableREPORT_LISTINI.CODARTFORNITOREColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRNull() As Boolean
            Return Me.IsNull(Me.tableREPORT_LISTINI.DESCRColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRNull()
            Me(Me.tableREPORT_LISTINI.DESCRColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLISTININull() As Boolean
            Return Me.IsNull(Me.tableREPORT_LISTINI.LISTINIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLISTININull()
            Me(Me.tableREPORT_LISTINI.LISTINIColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class REPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATARow
        Inherits Global.System.Data.DataRow
        
        Private tableREPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATA As REPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATADataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableREPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATA = CType(Me.Table,REPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATADataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AZIENDA() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATA.AZIENDAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'AZIENDA' nella tabella 'REPORT_SCONTI_MAGGIORAZIONI_DETT"& _ 
                            "AGLIATA' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATA.AZIENDAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODICE() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATA.CODICEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODICE' nella tabella 'REPORT_SCONTI_MAGGIORAZIONI_DETTA"& _ 
                            "GLIATA' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATA.CODICEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DENOMINAZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATA.DENOMINAZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DENOMINAZIONE' nella tabella 'REPORT_SCONTI_MAGGIORAZION"& _ 
                            "I_DETTAGLIATA' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATA.DENOMINAZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTAVENDUTA() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATA.QTAVENDUTAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QTAVENDUTA' nella tabella 'REPORT_SCONTI_MAGGIORAZIONI_DE"& _ 
                            "TTAGLIATA' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATA.QTAVENDUTAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VARIAZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATA.VARIAZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'VARIAZIONE' nella tabella 'REPORT_SCONTI_MAGGIORAZIONI_D"& _ 
                            "ETTAGLIATA' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATA.VARIAZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAZIENDANull() As Boolean
            Return Me.IsNull(Me.tableREPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATA.AZIENDAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAZIENDANull()
            Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATA.AZIENDAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODICENull() As Boolean
            Return Me.IsNull(Me.tableREPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATA.CODICEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODICENull()
            Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATA.CODICEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDENOMINAZIONENull() As Boolean
            Return Me.IsNull(Me.tableREPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATA.DENOMINAZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDENOMINAZIONENull()
            Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATA.DENOMINAZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTAVENDUTANull() As Boolean
            Return Me.IsNull(Me.tableREPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATA.QTAVENDUTAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTAVENDUTANull()
            Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATA.QTAVENDUTAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVARIAZIONENull() As Boolean
            Return Me.IsNull(Me.tableREPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATA.VARIAZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVARIAZIONENull()
            Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATA.VARIAZIONEColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE As SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATEDataTable
        
    End Class
    
End Class
