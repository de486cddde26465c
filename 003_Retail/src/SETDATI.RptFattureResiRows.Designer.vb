Partial Public Class SETDATI
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RPT_FATTURADETTAGLIATARow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IVA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FATTURADETTAGLIATA.IVAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'IVA' nella tabella 'RPT_FATTURADETTAGLIATA' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FATTURADETTAGLIATA.IVAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NOTE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FATTURADETTAGLIATA.NOTEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'NOTE' nella tabella 'RPT_FATTURADETTAGLIATA' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FATTURADETTAGLIATA.NOTEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODICENull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTURADETTAGLIATA.CODICEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODICENull()
            Me(Me.tableRPT_FATTURADETTAGLIATA.CODICEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIZIONENull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTURADETTAGLIATA.DESCRIZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIZIONENull()
            Me(Me.tableRPT_FATTURADETTAGLIATA.DESCRIZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQUANTITANull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTURADETTAGLIATA.QUANTITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQUANTITANull()
            Me(Me.tableRPT_FATTURADETTAGLIATA.QUANTITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUDMNull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTURADETTAGLIATA.UDMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUDMNull()
            Me(Me.tableRPT_FATTURADETTAGLIATA.UDMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREUNINull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTURADETTAGLIATA.PREUNIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREUNINull()
            Me(Me.tableRPT_FATTURADETTAGLIATA.PREUNIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVARRIGONull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTURADETTAGLIATA.VARRIGOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVARRIGONull()
            Me(Me.tableRPT_FATTURADETTAGLIATA.VARRIGOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTRIGONull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTURADETTAGLIATA.TOTRIGOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTRIGONull()
            Me(Me.tableRPT_FATTURADETTAGLIATA.TOTRIGOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIVANull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTURADETTAGLIATA.IVAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIVANull()
            Me(Me.tableRPT_FATTURADETTAGLIATA.IVAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNOTENull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTURADETTAGLIATA.NOTEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNOTENull()
            Me(Me.tableRPT_FATTURADETTAGLIATA.NOTEColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_RESIRow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_RESI As RPT_RESIDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_RESI = CType(Me.Table,RPT_RESIDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODICE_PRODOTTO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_RESI.CODICE_PRODOTTOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODICE PRODOTTO' nella tabella 'RPT_RESI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_RESI.CODICE_PRODOTTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_RESI.DESCRIZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DESCRIZIONE' nella tabella 'RPT_RESI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_RESI.DESCRIZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _U_M__VENDITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_RESI._U_M__VENDITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'U.M. VENDITA' nella tabella 'RPT_RESI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_RESI._U_M__VENDITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTAVENDUTA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_RESI.QTAVENDUTAColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QTAVENDUTA' nella tabella 'RPT_RESI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_RESI.QTAVENDUTAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZO_IVATO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_RESI.PREZZO_IVATOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZO IVATO' nella tabella 'RPT_RESI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_RESI.PREZZO_IVATOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZO_NETTO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_RESI.PREZZO_NETTOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZO NETTO' nella tabella 'RPT_RESI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_RESI.PREZZO_NETTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZO_QUANTITA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_RESI.PREZZO_QUANTITAColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZO QUANTITA' nella tabella 'RPT_RESI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_RESI.PREZZO_QUANTITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODICE_PRODOTTONull() As Boolean
            Return Me.IsNull(Me.tableRPT_RESI.CODICE_PRODOTTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODICE_PRODOTTONull()
            Me(Me.tableRPT_RESI.CODICE_PRODOTTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIZIONENull() As Boolean
            Return Me.IsNull(Me.tableRPT_RESI.DESCRIZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIZIONENull()
            Me(Me.tableRPT_RESI.DESCRIZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_U_M__VENDITANull() As Boolean
            Return Me.IsNull(Me.tableRPT_RESI._U_M__VENDITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_U_M__VENDITANull()
            Me(Me.tableRPT_RESI._U_M__VENDITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTAVENDUTANull() As Boolean
            Return Me.IsNull(Me.tableRPT_RESI.QTAVENDUTAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTAVENDUTANull()
            Me(Me.tableRPT_RESI.QTAVENDUTAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZO_IVATONull() As Boolean
            Return Me.IsNull(Me.tableRPT_RESI.PREZZO_IVATOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZO_IVATONull()
            Me(Me.tableRPT_RESI.PREZZO_IVATOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZO_NETTONull() As Boolean
            Return Me.IsNull(Me.tableRPT_RESI.PREZZO_NETTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZO_NETTONull()
            Me(Me.tableRPT_RESI.PREZZO_NETTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZO_QUANTITANull() As Boolean
            Return Me.IsNull(Me.tableRPT_RESI.PREZZO_QUANTITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZO_QUANTITANull()
            Me(Me.tableRPT_RESI.PREZZO_QUANTITAColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_FATTUREEMESSERow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_FATTUREEMESSE As RPT_FATTUREEMESSEDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_FATTUREEMESSE = CType(Me.Table,RPT_FATTUREEMESSEDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NUMERO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FATTUREEMESSE.NUMEROColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'NUMERO' nella tabella 'RPT_FATTUREEMESSE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FATTUREEMESSE.NUMEROColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FATTUREEMESSE.DATAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DATA' nella tabella 'RPT_FATTUREEMESSE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FATTUREEMESSE.DATAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTALE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FATTUREEMESSE.TOTALEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTALE' nella tabella 'RPT_FATTUREEMESSE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FATTUREEMESSE.TOTALEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CLIENTE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FATTUREEMESSE.CLIENTEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CLIENTE' nella tabella 'RPT_FATTUREEMESSE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FATTUREEMESSE.CLIENTEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNUMERONull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTUREEMESSE.NUMEROColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNUMERONull()
            Me(Me.tableRPT_FATTUREEMESSE.NUMEROColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATANull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTUREEMESSE.DATAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATANull()
            Me(Me.tableRPT_FATTUREEMESSE.DATAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTALENull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTUREEMESSE.TOTALEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTALENull()
            Me(Me.tableRPT_FATTUREEMESSE.TOTALEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCLIENTENull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTUREEMESSE.CLIENTEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCLIENTENull()
            Me(Me.tableRPT_FATTUREEMESSE.CLIENTEColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_REPORTTABACCHIRow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_REPORTTABACCHI As RPT_REPORTTABACCHIDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_REPORTTABACCHI = CType(Me.Table,RPT_REPORTTABACCHIDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_REPORTTABACCHI.DESCRIZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DESCRIZIONE' nella tabella 'RPT_REPORTTABACCHI' è DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_REPORTTABACCHI.DESCRIZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODARTFOR() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_REPORTTABACCHI.CODARTFORColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODARTFOR' nella tabella 'RPT_REPORTTABACCHI' è DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_REPORTTABACCHI.CODARTFORColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QUANTITA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_REPORTTABACCHI.QUANTITAColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QUANTITA' nella tabella 'RPT_REPORTTABACCHI' è DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_REPORTTABACCHI.QUANTITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZOVENDITA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_REPORTTABACCHI.PREZZOVENDITAColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZOVENDITA' nella tabella 'RPT_REPORTTABACCHI' è D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_REPORTTABACCHI.PREZZOVENDITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTRIGA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_REPORTTABACCHI.TOTRIGAColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTRIGA' nella tabella 'RPT_REPORTTABACCHI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_REPORTTABACCHI.TOTRIGAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIZIONENull() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORTTABACCHI.DESCRIZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIZIONENull()
            Me(Me.tableRPT_REPORTTABACCHI.DESCRIZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODARTFORNull() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORTTABACCHI.CODARTFORColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODARTFORNull()
            Me(Me.tableRPT_REPORTTABACCHI.CODARTFORColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQUANTITANull() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORTTABACCHI.QUANTITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQUANTITANull()
            Me(Me.tableRPT_REPORTTABACCHI.QUANTITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZOVENDITANull() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORTTABACCHI.PREZZOVENDITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZOVENDITANull()
            Me(Me.tableRPT_REPORTTABACCHI.PREZZOVENDITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTRIGANull() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORTTABACCHI.TOTRIGAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTRIGANull()
            Me(Me.tableRPT_REPORTTABACCHI.TOTRIGAColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class RPT_LISTARALRETORRow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_LISTARALRETOR As RPT_LISTARALRETORDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_LISTARALRETOR = CType(Me.Table,RPT_LISTARALRETORDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GIACENZAINIZIALE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_LISTARALRETOR.GIACENZAINIZIALEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'GIACENZAINIZIALE' nella tabella 'RPT_LISTARALRETOR' è "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_LISTARALRETOR.GIACENZAINIZIALEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TITOLO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_LISTARALRETOR.TITOLOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TITOLO' nella tabella 'RPT_LISTARALRETOR' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_LISTARALRETOR.TITOLOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BARCODE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_LISTARALRETOR.BARCODEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'BARCODE' nella tabella 'RPT_LISTARALRETOR' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_LISTARALRETOR.BARCODEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BARCODEUSCITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_LISTARALRETOR.BARCODEUSCITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'BARCODEUSCITA' nella tabella 'RPT_LISTARALRETOR' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_LISTARALRETOR.BARCODEUSCITAColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
