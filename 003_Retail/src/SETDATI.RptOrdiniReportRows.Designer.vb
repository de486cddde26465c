Option Strict Off
Option Explicit On

Partial Public Class SETDATI
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RPT_REPORT_MOVIMENTI_ANAGRAFICARow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZONull() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORT_MOVIMENTI_ANAGRAFICA.PREZZOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZONull()
            Me(Me.tableRPT_REPORT_MOVIMENTI_ANAGRAFICA.PREZZOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZOVENDITANull() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORT_MOVIMENTI_ANAGRAFICA.PREZZOVENDITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZOVENDITANull()
            Me(Me.tableRPT_REPORT_MOVIMENTI_ANAGRAFICA.PREZZOVENDITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTALEACQUISTONull() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORT_MOVIMENTI_ANAGRAFICA.TOTALEACQUISTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTALEACQUISTONull()
            Me(Me.tableRPT_REPORT_MOVIMENTI_ANAGRAFICA.TOTALEACQUISTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTALEVENDITANull() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORT_MOVIMENTI_ANAGRAFICA.TOTALEVENDITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTALEVENDITANull()
            Me(Me.tableRPT_REPORT_MOVIMENTI_ANAGRAFICA.TOTALEVENDITAColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class RPT_GLORYRow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_GLORY As RPT_GLORYDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_GLORY = CType(Me.Table,RPT_GLORYDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TIPOOP() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_GLORY.TIPOOPColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TIPOOP' nella tabella 'RPT_GLORY' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_GLORY.TIPOOPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VALOREOP() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableRPT_GLORY.VALOREOPColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'VALOREOP' nella tabella 'RPT_GLORY' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_GLORY.VALOREOPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATAOP() As Date
            Get
                Try 
                    Return CType(Me(Me.tableRPT_GLORY.DATAOPColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DATAOP' nella tabella 'RPT_GLORY' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_GLORY.DATAOPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UTENTEOP() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_GLORY.UTENTEOPColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'UTENTEOP' nella tabella 'RPT_GLORY' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_GLORY.UTENTEOPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTIPOOPNull() As Boolean
            Return Me.IsNull(Me.tableRPT_GLORY.TIPOOPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTIPOOPNull()
            Me(Me.tableRPT_GLORY.TIPOOPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVALOREOPNull() As Boolean
            Return Me.IsNull(Me.tableRPT_GLORY.VALOREOPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVALOREOPNull()
            Me(Me.tableRPT_GLORY.VALOREOPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATAOPNull() As Boolean
            Return Me.IsNull(Me.tableRPT_GLORY.DATAOPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATAOPNull()
            Me(Me.tableRPT_GLORY.DATAOPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUTENTEOPNull() As Boolean
            Return Me.IsNull(Me.tableRPT_GLORY.UTENTEOPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUTENTEOPNull()
            Me(Me.tableRPT_GLORY.UTENTEOPColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class RPT_CATEGORIE_SOLO_TOTALI_NEWRow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_CATEGORIE_SOLO_TOTALI_NEW As RPT_CATEGORIE_SOLO_TOTALI_NEWDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_CATEGORIE_SOLO_TOTALI_NEW = CType(Me.Table,RPT_CATEGORIE_SOLO_TOTALI_NEWDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property A() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_CATEGORIE_SOLO_TOTALI_NEW.AColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'A' nella tabella 'RPT_CATEGORIE_SOLO_TOTALI_NEW' è DB" & _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_CATEGORIE_SOLO_TOTALI_NEW.AColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property B() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_CATEGORIE_SOLO_TOTALI_NEW.BColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'B' nella tabella 'RPT_CATEGORIE_SOLO_TOTALI_NEW' è DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_CATEGORIE_SOLO_TOTALI_NEW.BColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_CATEGORIE_SOLO_TOTALI_NEW.CColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'C' nella tabella 'RPT_CATEGORIE_SOLO_TOTALI_NEW' è DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_CATEGORIE_SOLO_TOTALI_NEW.CColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property D() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_CATEGORIE_SOLO_TOTALI_NEW.DColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'D' nella tabella 'RPT_CATEGORIE_SOLO_TOTALI_NEW' è DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_CATEGORIE_SOLO_TOTALI_NEW.DColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsANull() As Boolean
            Return Me.IsNull(Me.tableRPT_CATEGORIE_SOLO_TOTALI_NEW.AColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetANull()
            Me(Me.tableRPT_CATEGORIE_SOLO_TOTALI_NEW.AColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBNull() As Boolean
            Return Me.IsNull(Me.tableRPT_CATEGORIE_SOLO_TOTALI_NEW.BColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBNull()
            Me(Me.tableRPT_CATEGORIE_SOLO_TOTALI_NEW.BColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCNull() As Boolean
            Return Me.IsNull(Me.tableRPT_CATEGORIE_SOLO_TOTALI_NEW.CColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCNull()
            Me(Me.tableRPT_CATEGORIE_SOLO_TOTALI_NEW.CColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDNull() As Boolean
            Return Me.IsNull(Me.tableRPT_CATEGORIE_SOLO_TOTALI_NEW.DColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDNull()
            Me(Me.tableRPT_CATEGORIE_SOLO_TOTALI_NEW.DColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class RPT_CATEGORIE_SOLO_TOTALIRow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_CATEGORIE_SOLO_TOTALI As RPT_CATEGORIE_SOLO_TOTALIDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_CATEGORIE_SOLO_TOTALI = CType(Me.Table,RPT_CATEGORIE_SOLO_TOTALIDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property categoria() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_CATEGORIE_SOLO_TOTALI.categoriaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'categoria' nella tabella 'RPT_CATEGORIE_SOLO_TOTALI'"& _ 
                            " è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_CATEGORIE_SOLO_TOTALI.categoriaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property valore() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_CATEGORIE_SOLO_TOTALI.valoreColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'valore' nella tabella 'RPT_CATEGORIE_SOLO_TOTALI' è D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_CATEGORIE_SOLO_TOTALI.valoreColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscategoriaNull() As Boolean
            Return Me.IsNull(Me.tableRPT_CATEGORIE_SOLO_TOTALI.categoriaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcategoriaNull()
            Me(Me.tableRPT_CATEGORIE_SOLO_TOTALI.categoriaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsvaloreNull() As Boolean
            Return Me.IsNull(Me.tableRPT_CATEGORIE_SOLO_TOTALI.valoreColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetvaloreNull()
            Me(Me.tableRPT_CATEGORIE_SOLO_TOTALI.valoreColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class RPT_NEW_ORDINI_REPORTRow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_NEW_ORDINI_REPORT As RPT_NEW_ORDINI_REPORTDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_NEW_ORDINI_REPORT = CType(Me.Table,RPT_NEW_ORDINI_REPORTDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODICE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_REPORT.CODICEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODICE' nella tabella 'RPT_NEW_ORDINI_REPORT' è DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_REPORT.CODICEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_REPORT.DESCRIZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DESCRIZIONE' nella tabella 'RPT_NEW_ORDINI_REPORT' è D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_REPORT.DESCRIZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QUANTITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_REPORT.QUANTITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QUANTITA' nella tabella 'RPT_NEW_ORDINI_REPORT' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_REPORT.QUANTITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UDM() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_REPORT.UDMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'UDM' nella tabella 'RPT_NEW_ORDINI_REPORT' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_REPORT.UDMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZOLORDO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_REPORT.PREZZOLORDOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZOLORDO' nella tabella 'RPT_NEW_ORDINI_REPORT' è"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_REPORT.PREZZOLORDOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SCONTOASSOLUTO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_REPORT.SCONTOASSOLUTOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'SCONTOASSOLUTO' nella tabella 'RPT_NEW_ORDINI_REPORT' "& _ 
                            "è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_REPORT.SCONTOASSOLUTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SCONTOPERC() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_REPORT.SCONTOPERCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'SCONTOPERC' nella tabella 'RPT_NEW_ORDINI_REPORT' è D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_REPORT.SCONTOPERCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_REPORT.PREZZOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZO' nella tabella 'RPT_NEW_ORDINI_REPORT' è DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_REPORT.PREZZOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RIGO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_REPORT.RIGOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'RIGO' nella tabella 'RPT_NEW_ORDINI_REPORT' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_REPORT.RIGOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EAN() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_REPORT.EANColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'EAN' nella tabella 'RPT_NEW_ORDINI_REPORT' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_REPORT.EANColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODICENull() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_REPORT.CODICEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODICENull()
            Me(Me.tableRPT_NEW_ORDINI_REPORT.CODICEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIZIONENull() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_REPORT.DESCRIZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIZIONENull()
            Me(Me.tableRPT_NEW_ORDINI_REPORT.DESCRIZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQUANTITANull() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_REPORT.QUANTITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQUANTITANull()
            Me(Me.tableRPT_NEW_ORDINI_REPORT.QUANTITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUDMNull() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_REPORT.UDMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUDMNull()
            Me(Me.tableRPT_NEW_ORDINI_REPORT.UDMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZOLORDONull() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_REPORT.PREZZOLORDOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZOLORDONull()
            Me(Me.tableRPT_NEW_ORDINI_REPORT.PREZZOLORDOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSCONTOASSOLUTONull() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_REPORT.SCONTOASSOLUTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSCONTOASSOLUTONull()
            Me(Me.tableRPT_NEW_ORDINI_REPORT.SCONTOASSOLUTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSCONTOPERCNull() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_REPORT.SCONTOPERCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSCONTOPERCNull()
            Me(Me.tableRPT_NEW_ORDINI_REPORT.SCONTOPERCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZONull() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_REPORT.PREZZOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZONull()
            Me(Me.tableRPT_NEW_ORDINI_REPORT.PREZZOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRIGONull() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_REPORT.RIGOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRIGONull()
            Me(Me.tableRPT_NEW_ORDINI_REPORT.RIGOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEANNull() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_REPORT.EANColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEANNull()
            Me(Me.tableRPT_NEW_ORDINI_REPORT.EANColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class RPT_DDT_EMESSIRow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_DDT_EMESSI As RPT_DDT_EMESSIDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_DDT_EMESSI = CType(Me.Table,RPT_DDT_EMESSIDataTable)
        End Sub
        
    End Class
    
End Class
