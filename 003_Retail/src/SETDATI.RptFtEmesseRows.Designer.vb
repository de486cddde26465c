Partial Public Class SETDATI
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RPT_DDT_EMESSIRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODARTICOLO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_DDT_EMESSI.CODARTICOLOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODARTICOLO' nella tabella 'RPT_DDT_EMESSI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_DDT_EMESSI.CODARTICOLOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_DDT_EMESSI.DESCRIZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DESCRIZIONE' nella tabella 'RPT_DDT_EMESSI' è DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_DDT_EMESSI.DESCRIZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QUANTITA() As Double
            Get
                Try 
                    Return CType(Me(Me.tableRPT_DDT_EMESSI.QUANTITAColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QUANTITA' nella tabella 'RPT_DDT_EMESSI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_DDT_EMESSI.QUANTITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UNITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_DDT_EMESSI.UNITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'UNITA' nella tabella 'RPT_DDT_EMESSI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_DDT_EMESSI.UNITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZO() As Double
            Get
                Try 
                    Return CType(Me(Me.tableRPT_DDT_EMESSI.PREZZOColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZO' nella tabella 'RPT_DDT_EMESSI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_DDT_EMESSI.PREZZOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VARIAZIONE() As Double
            Get
                Try 
                    Return CType(Me(Me.tableRPT_DDT_EMESSI.VARIAZIONEColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'VARIAZIONE' nella tabella 'RPT_DDT_EMESSI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_DDT_EMESSI.VARIAZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RIGO() As Double
            Get
                Try 
                    Return CType(Me(Me.tableRPT_DDT_EMESSI.RIGOColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'RIGO' nella tabella 'RPT_DDT_EMESSI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_DDT_EMESSI.RIGOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PIVA() As Double
            Get
                Try 
                    Return CType(Me(Me.tableRPT_DDT_EMESSI.PIVAColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PIVA' nella tabella 'RPT_DDT_EMESSI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_DDT_EMESSI.PIVAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODARTICOLONull() As Boolean
            Return Me.IsNull(Me.tableRPT_DDT_EMESSI.CODARTICOLOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODARTICOLONull()
            Me(Me.tableRPT_DDT_EMESSI.CODARTICOLOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIZIONENull() As Boolean
            Return Me.IsNull(Me.tableRPT_DDT_EMESSI.DESCRIZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIZIONENull()
            Me(Me.tableRPT_DDT_EMESSI.DESCRIZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQUANTITANull() As Boolean
            Return Me.IsNull(Me.tableRPT_DDT_EMESSI.QUANTITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQUANTITANull()
            Me(Me.tableRPT_DDT_EMESSI.QUANTITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUNITANull() As Boolean
            Return Me.IsNull(Me.tableRPT_DDT_EMESSI.UNITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUNITANull()
            Me(Me.tableRPT_DDT_EMESSI.UNITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZONull() As Boolean
            Return Me.IsNull(Me.tableRPT_DDT_EMESSI.PREZZOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZONull()
            Me(Me.tableRPT_DDT_EMESSI.PREZZOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVARIAZIONENull() As Boolean
            Return Me.IsNull(Me.tableRPT_DDT_EMESSI.VARIAZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVARIAZIONENull()
            Me(Me.tableRPT_DDT_EMESSI.VARIAZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRIGONull() As Boolean
            Return Me.IsNull(Me.tableRPT_DDT_EMESSI.RIGOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRIGONull()
            Me(Me.tableRPT_DDT_EMESSI.RIGOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPIVANull() As Boolean
            Return Me.IsNull(Me.tableRPT_DDT_EMESSI.PIVAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPIVANull()
            Me(Me.tableRPT_DDT_EMESSI.PIVAColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_FT_EMESSERow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_FT_EMESSE As RPT_FT_EMESSEDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_FT_EMESSE = CType(Me.Table,RPT_FT_EMESSEDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODARTICOLO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FT_EMESSE.CODARTICOLOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODARTICOLO' nella tabella 'RPT_FT_EMESSE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FT_EMESSE.CODARTICOLOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FT_EMESSE.DESCRIZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DESCRIZIONE' nella tabella 'RPT_FT_EMESSE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FT_EMESSE.DESCRIZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QUANTITA() As Double
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FT_EMESSE.QUANTITAColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QUANTITA' nella tabella 'RPT_FT_EMESSE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FT_EMESSE.QUANTITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UNITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FT_EMESSE.UNITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'UNITA' nella tabella 'RPT_FT_EMESSE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FT_EMESSE.UNITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZO() As Double
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FT_EMESSE.PREZZOColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZO' nella tabella 'RPT_FT_EMESSE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FT_EMESSE.PREZZOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VARIAZIONE() As Double
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FT_EMESSE.VARIAZIONEColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'VARIAZIONE' nella tabella 'RPT_FT_EMESSE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FT_EMESSE.VARIAZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RIGO() As Double
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FT_EMESSE.RIGOColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'RIGO' nella tabella 'RPT_FT_EMESSE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FT_EMESSE.RIGOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PIVA() As Double
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FT_EMESSE.PIVAColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PIVA' nella tabella 'RPT_FT_EMESSE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FT_EMESSE.PIVAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ALFA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FT_EMESSE.ALFAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ALFA' nella tabella 'RPT_FT_EMESSE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FT_EMESSE.ALFAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BETA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FT_EMESSE.BETAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'BETA' nella tabella 'RPT_FT_EMESSE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FT_EMESSE.BETAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODARTICOLONull() As Boolean
            Return Me.IsNull(Me.tableRPT_FT_EMESSE.CODARTICOLOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODARTICOLONull()
            Me(Me.tableRPT_FT_EMESSE.CODARTICOLOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIZIONENull() As Boolean
            Return Me.IsNull(Me.tableRPT_FT_EMESSE.DESCRIZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIZIONENull()
            Me(Me.tableRPT_FT_EMESSE.DESCRIZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQUANTITANull() As Boolean
            Return Me.IsNull(Me.tableRPT_FT_EMESSE.QUANTITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQUANTITANull()
            Me(Me.tableRPT_FT_EMESSE.QUANTITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUNITANull() As Boolean
            Return Me.IsNull(Me.tableRPT_FT_EMESSE.UNITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUNITANull()
            Me(Me.tableRPT_FT_EMESSE.UNITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZONull() As Boolean
            Return Me.IsNull(Me.tableRPT_FT_EMESSE.PREZZOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZONull()
            Me(Me.tableRPT_FT_EMESSE.PREZZOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVARIAZIONENull() As Boolean
            Return Me.IsNull(Me.tableRPT_FT_EMESSE.VARIAZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVARIAZIONENull()
            Me(Me.tableRPT_FT_EMESSE.VARIAZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRIGONull() As Boolean
            Return Me.IsNull(Me.tableRPT_FT_EMESSE.RIGOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRIGONull()
            Me(Me.tableRPT_FT_EMESSE.RIGOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPIVANull() As Boolean
            Return Me.IsNull(Me.tableRPT_FT_EMESSE.PIVAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPIVANull()
            Me(Me.tableRPT_FT_EMESSE.PIVAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsALFANull() As Boolean
            Return Me.IsNull(Me.tableRPT_FT_EMESSE.ALFAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetALFANull()
            Me(Me.tableRPT_FT_EMESSE.ALFAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBETANull() As Boolean
            Return Me.IsNull(Me.tableRPT_FT_EMESSE.BETAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBETANull()
            Me(Me.tableRPT_FT_EMESSE.BETAColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class RPT_RV_EMESSERow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_RV_EMESSE As RPT_RV_EMESSEDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_RV_EMESSE = CType(Me.Table,RPT_RV_EMESSEDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODARTICOLO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_RV_EMESSE.CODARTICOLOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODARTICOLO' nella tabella 'RPT_RV_EMESSE' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_RV_EMESSE.CODARTICOLOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_RV_EMESSE.DESCRIZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DESCRIZIONE' nella tabella 'RPT_RV_EMESSE' è DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_RV_EMESSE.DESCRIZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QUANTITA() As Double
            Get
                Try 
                    Return CType(Me(Me.tableRPT_RV_EMESSE.QUANTITAColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QUANTITA' nella tabella 'RPT_RV_EMESSE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_RV_EMESSE.QUANTITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UNITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_RV_EMESSE.UNITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'UNITA' nella tabella 'RPT_RV_EMESSE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_RV_EMESSE.UNITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZO() As Double
            Get
                Try 
                    Return CType(Me(Me.tableRPT_RV_EMESSE.PREZZOColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZO' nella tabella 'RPT_RV_EMESSE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_RV_EMESSE.PREZZOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VARIAZIONE() As Double
            Get
                Try 
                    Return CType(Me(Me.tableRPT_RV_EMESSE.VARIAZIONEColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'VARIAZIONE' nella tabella 'RPT_RV_EMESSE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_RV_EMESSE.VARIAZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RIGO() As Double
            Get
                Try 
                    Return CType(Me(Me.tableRPT_RV_EMESSE.RIGOColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'RIGO' nella tabella 'RPT_RV_EMESSE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_RV_EMESSE.RIGOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PIVA() As Double
            Get
                Try 
                    Return CType(Me(Me.tableRPT_RV_EMESSE.PIVAColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PIVA' nella tabella 'RPT_RV_EMESSE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_RV_EMESSE.PIVAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODARTICOLONull() As Boolean
            Return Me.IsNull(Me.tableRPT_RV_EMESSE.CODARTICOLOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODARTICOLONull()
            Me(Me.tableRPT_RV_EMESSE.CODARTICOLOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIZIONENull() As Boolean
            Return Me.IsNull(Me.tableRPT_RV_EMESSE.DESCRIZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIZIONENull()
            Me(Me.tableRPT_RV_EMESSE.DESCRIZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQUANTITANull() As Boolean
            Return Me.IsNull(Me.tableRPT_RV_EMESSE.QUANTITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQUANTITANull()
            Me(Me.tableRPT_RV_EMESSE.QUANTITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUNITANull() As Boolean
            Return Me.IsNull(Me.tableRPT_RV_EMESSE.UNITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUNITANull()
            Me(Me.tableRPT_RV_EMESSE.UNITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZONull() As Boolean
            Return Me.IsNull(Me.tableRPT_RV_EMESSE.PREZZOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZONull()
            Me(Me.tableRPT_RV_EMESSE.PREZZOColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
