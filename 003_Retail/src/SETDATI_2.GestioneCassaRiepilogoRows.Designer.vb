Option Strict Off
Option Explicit On

Partial Public Class SETDATI_2
    Inherits Global.System.Data.DataSet
    
    Partial Public Class REPORT_GESTIONE_CASSA_USCITERow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property I() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_GESTIONE_CASSA_USCITE.IColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'I' nella tabella 'REPORT_GESTIONE_CASSA_USCITE' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_GESTIONE_CASSA_USCITE.IColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsANull() As Boolean
            Return Me.IsNull(Me.tableREPORT_GESTIONE_CASSA_USCITE.AColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetANull()
            Me(Me.tableREPORT_GESTIONE_CASSA_USCITE.AColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBNull() As Boolean
            Return Me.IsNull(Me.tableREPORT_GESTIONE_CASSA_USCITE.BColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBNull()
            Me(Me.tableREPORT_GESTIONE_CASSA_USCITE.BColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCNull() As Boolean
            Return Me.IsNull(Me.tableREPORT_GESTIONE_CASSA_USCITE.CColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCNull()
            Me(Me.tableREPORT_GESTIONE_CASSA_USCITE.CColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDNull() As Boolean
            Return Me.IsNull(Me.tableREPORT_GESTIONE_CASSA_USCITE.DColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDNull()
            Me(Me.tableREPORT_GESTIONE_CASSA_USCITE.DColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODPOSTAZIONENull() As Boolean
            Return Me.IsNull(Me.tableREPORT_GESTIONE_CASSA_USCITE.CODPOSTAZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODPOSTAZIONENull()
            Me(Me.tableREPORT_GESTIONE_CASSA_USCITE.CODPOSTAZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODOPERATORENull() As Boolean
            Return Me.IsNull(Me.tableREPORT_GESTIONE_CASSA_USCITE.CODOPERATOREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODOPERATORENull()
            Me(Me.tableREPORT_GESTIONE_CASSA_USCITE.CODOPERATOREColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsINull() As Boolean
            Return Me.IsNull(Me.tableREPORT_GESTIONE_CASSA_USCITE.IColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetINull()
            Me(Me.tableREPORT_GESTIONE_CASSA_USCITE.IColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORow
        Inherits Global.System.Data.DataRow
        
        Private tableREPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGO As REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGODataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableREPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGO = CType(Me.Table,REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGODataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property A() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGO.AColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'A' nella tabella 'REPORT_GESTIONE_CASSA_ENTRATE_RIEPILO"& _ 
                            "GO' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGO.AColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property B() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGO.BColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'B' nella tabella 'REPORT_GESTIONE_CASSA_ENTRATE_RIEPILO"& _ 
                            "GO' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGO.BColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGO.CColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'C' nella tabella 'REPORT_GESTIONE_CASSA_ENTRATE_RIEPILO"& _ 
                            "GO' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGO.CColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property D() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGO.DColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'D' nella tabella 'REPORT_GESTIONE_CASSA_ENTRATE_RIEPILO"& _ 
                            "GO' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGO.DColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property I() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGO.IColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'I' nella tabella 'REPORT_GESTIONE_CASSA_ENTRATE_RIEPILO"& _ 
                            "GO' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGO.IColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsANull() As Boolean
            Return Me.IsNull(Me.tableREPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGO.AColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetANull()
            Me(Me.tableREPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGO.AColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBNull() As Boolean
            Return Me.IsNull(Me.tableREPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGO.BColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBNull()
            Me(Me.tableREPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGO.BColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCNull() As Boolean
            Return Me.IsNull(Me.tableREPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGO.CColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCNull()
            Me(Me.tableREPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGO.CColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDNull() As Boolean
            Return Me.IsNull(Me.tableREPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGO.DColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDNull()
            Me(Me.tableREPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGO.DColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsINull() As Boolean
            Return Me.IsNull(Me.tableREPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGO.IColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetINull()
            Me(Me.tableREPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGO.IColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class REPORT_GESTIONE_CASSA_USCITE_RIEPILOGORow
        Inherits Global.System.Data.DataRow
        
        Private tableREPORT_GESTIONE_CASSA_USCITE_RIEPILOGO As REPORT_GESTIONE_CASSA_USCITE_RIEPILOGODataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableREPORT_GESTIONE_CASSA_USCITE_RIEPILOGO = CType(Me.Table,REPORT_GESTIONE_CASSA_USCITE_RIEPILOGODataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property A() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_GESTIONE_CASSA_USCITE_RIEPILOGO.AColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'A' nella tabella 'REPORT_GESTIONE_CASSA_USCITE_RIEPILOGO"& _ 
                            "' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_GESTIONE_CASSA_USCITE_RIEPILOGO.AColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property B() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_GESTIONE_CASSA_USCITE_RIEPILOGO.BColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'B' nella tabella 'REPORT_GESTIONE_CASSA_USCITE_RIEPILOGO"& _ 
                            "' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_GESTIONE_CASSA_USCITE_RIEPILOGO.BColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_GESTIONE_CASSA_USCITE_RIEPILOGO.CColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'C' nella tabella 'REPORT_GESTIONE_CASSA_USCITE_RIEPILOGO"& _ 
                            "' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_GESTIONE_CASSA_USCITE_RIEPILOGO.CColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property D() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_GESTIONE_CASSA_USCITE_RIEPILOGO.DColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'D' nella tabella 'REPORT_GESTIONE_CASSA_USCITE_RIEPILOGO"& _ 
                            "' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_GESTIONE_CASSA_USCITE_RIEPILOGO.DColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property I() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_GESTIONE_CASSA_USCITE_RIEPILOGO.IColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'I' nella tabella 'REPORT_GESTIONE_CASSA_USCITE_RIEPILOGO"& _ 
                            "' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_GESTIONE_CASSA_USCITE_RIEPILOGO.IColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsANull() As Boolean
            Return Me.IsNull(Me.tableREPORT_GESTIONE_CASSA_USCITE_RIEPILOGO.AColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetANull()
            Me(Me.tableREPORT_GESTIONE_CASSA_USCITE_RIEPILOGO.AColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBNull() As Boolean
            Return Me.IsNull(Me.tableREPORT_GESTIONE_CASSA_USCITE_RIEPILOGO.BColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBNull()
            Me(Me.tableREPORT_GESTIONE_CASSA_USCITE_RIEPILOGO.BColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCNull() As Boolean
            Return Me.IsNull(Me.tableREPORT_GESTIONE_CASSA_USCITE_RIEPILOGO.CColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCNull()
            Me(Me.tableREPORT_GESTIONE_CASSA_USCITE_RIEPILOGO.CColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDNull() As Boolean
            Return Me.IsNull(Me.tableREPORT_GESTIONE_CASSA_USCITE_RIEPILOGO.DColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDNull()
            Me(Me.tableREPORT_GESTIONE_CASSA_USCITE_RIEPILOGO.DColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsINull() As Boolean
            Return Me.IsNull(Me.tableREPORT_GESTIONE_CASSA_USCITE_RIEPILOGO.IColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetINull()
            Me(Me.tableREPORT_GESTIONE_CASSA_USCITE_RIEPILOGO.IColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class REPORT_SCONTI_MAGGIORAZIONIRow
        Inherits Global.System.Data.DataRow
        
        Private tableREPORT_SCONTI_MAGGIORAZIONI As REPORT_SCONTI_MAGGIORAZIONIDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableREPORT_SCONTI_MAGGIORAZIONI = CType(Me.Table,REPORT_SCONTI_MAGGIORAZIONIDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AZIENDA() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI.AZIENDAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'AZIENDA' nella tabella 'REPORT_SCONTI_MAGGIORAZIONI' è DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI.AZIENDAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SCS() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI.SCSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'SCS' nella tabella 'REPORT_SCONTI_MAGGIORAZIONI' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI.SCSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MGS() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI.MGSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'MGS' nella tabella 'REPORT_SCONTI_MAGGIORAZIONI' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI.MGSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SCT() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI.SCTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'SCT' nella tabella 'REPORT_SCONTI_MAGGIORAZIONI' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI.SCTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MGT() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI.MGTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'MGT' nella tabella 'REPORT_SCONTI_MAGGIORAZIONI' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI.MGTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OMG() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI.OMGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'OMG' nella tabella 'REPORT_SCONTI_MAGGIORAZIONI' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI.OMGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SPC() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI.SPCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'SPC' nella tabella 'REPORT_SCONTI_MAGGIORAZIONI' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI.SPCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTSC() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI.TOTSCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTSC' nella tabella 'REPORT_SCONTI_MAGGIORAZIONI' è DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI.TOTSCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTOMG() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI.TOTOMGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTOMG' nella tabella 'REPORT_SCONTI_MAGGIORAZIONI' è DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI.TOTOMGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTMG() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI.TOTMGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTMG' nella tabella 'REPORT_SCONTI_MAGGIORAZIONI' è DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI.TOTMGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property POSTAZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI.POSTAZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'POSTAZIONE' nella tabella 'REPORT_SCONTI_MAGGIORAZIONI"& _ 
                            "' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI.POSTAZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAZIENDANull() As Boolean
            Return Me.IsNull(Me.tableREPORT_SCONTI_MAGGIORAZIONI.AZIENDAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAZIENDANull()
            Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI.AZIENDAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSCSNull() As Boolean
            Return Me.IsNull(Me.tableREPORT_SCONTI_MAGGIORAZIONI.SCSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSCSNull()
            Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI.SCSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMGSNull() As Boolean
            Return Me.IsNull(Me.tableREPORT_SCONTI_MAGGIORAZIONI.MGSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMGSNull()
            Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI.MGSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSCTNull() As Boolean
            Return Me.IsNull(Me.tableREPORT_SCONTI_MAGGIORAZIONI.SCTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSCTNull()
            Me(Me.tableREPORT_SCONTI_MAGGIORAZIONI.SCTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMGTNull() As Boolean
            Return Me.IsNull(Me.tableREPORT_SCONTI_MAGGIORAZIONI.MGTColumn)
        End Function
        
    End Class
    
End Class
