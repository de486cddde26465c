Partial Public Class SETDATI
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RPT_GIACVENDITERow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_GIACVENDITE As RPT_GIACVENDITEDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UDMA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_GIACVENDITE.UDMAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'UDMA' nella tabella 'RPT_GIACVENDITE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_GIACVENDITE.UDMAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODICENull() As Boolean
            Return Me.IsNull(Me.tableRPT_GIACVENDITE.CODICEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODICENull()
            Me(Me.tableRPT_GIACVENDITE.CODICEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIZIONENull() As Boolean
            Return Me.IsNull(Me.tableRPT_GIACVENDITE.DESCRIZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIZIONENull()
            Me(Me.tableRPT_GIACVENDITE.DESCRIZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVENDUTO_ARTNull() As Boolean
            Return Me.IsNull(Me.tableRPT_GIACVENDITE.VENDUTO_ARTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVENDUTO_ARTNull()
            Me(Me.tableRPT_GIACVENDITE.VENDUTO_ARTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsART_VNull() As Boolean
            Return Me.IsNull(Me.tableRPT_GIACVENDITE.ART_VColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetART_VNull()
            Me(Me.tableRPT_GIACVENDITE.ART_VColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVENDUTO_CONFNull() As Boolean
            Return Me.IsNull(Me.tableRPT_GIACVENDITE.VENDUTO_CONFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVENDUTO_CONFNull()
            Me(Me.tableRPT_GIACVENDITE.VENDUTO_CONFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCONF_VNull() As Boolean
            Return Me.IsNull(Me.tableRPT_GIACVENDITE.CONF_VColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCONF_VNull()
            Me(Me.tableRPT_GIACVENDITE.CONF_VColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGIACENZA_ARTNull() As Boolean
            Return Me.IsNull(Me.tableRPT_GIACVENDITE.GIACENZA_ARTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGIACENZA_ARTNull()
            Me(Me.tableRPT_GIACVENDITE.GIACENZA_ARTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsART_GNull() As Boolean
            Return Me.IsNull(Me.tableRPT_GIACVENDITE.ART_GColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetART_GNull()
            Me(Me.tableRPT_GIACVENDITE.ART_GColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGIACENZA_CONFNull() As Boolean
            Return Me.IsNull(Me.tableRPT_GIACVENDITE.GIACENZA_CONFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGIACENZA_CONFNull()
            Me(Me.tableRPT_GIACVENDITE.GIACENZA_CONFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCONF_GNull() As Boolean
            Return Me.IsNull(Me.tableRPT_GIACVENDITE.CONF_GColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCONF_GNull()
            Me(Me.tableRPT_GIACVENDITE.CONF_GColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPESONull() As Boolean
            Return Me.IsNull(Me.tableRPT_GIACVENDITE.PESOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPESONull()
            Me(Me.tableRPT_GIACVENDITE.PESOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUDMANull() As Boolean
            Return Me.IsNull(Me.tableRPT_GIACVENDITE.UDMAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUDMANull()
            Me(Me.tableRPT_GIACVENDITE.UDMAColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_BPRow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_BP As RPT_BPDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_BP = CType(Me.Table,RPT_BPDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EMITTENTE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_BP.EMITTENTEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'EMITTENTE' nella tabella 'RPT_BP' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_BP.EMITTENTEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_BP.QTAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QTA' nella tabella 'RPT_BP' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_BP.QTAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TAGLIO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_BP.TAGLIOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TAGLIO' nella tabella 'RPT_BP' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_BP.TAGLIOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RIGO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_BP.RIGOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'RIGO' nella tabella 'RPT_BP' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_BP.RIGOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEMITTENTENull() As Boolean
            Return Me.IsNull(Me.tableRPT_BP.EMITTENTEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEMITTENTENull()
            Me(Me.tableRPT_BP.EMITTENTEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTANull() As Boolean
            Return Me.IsNull(Me.tableRPT_BP.QTAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTANull()
            Me(Me.tableRPT_BP.QTAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTAGLIONull() As Boolean
            Return Me.IsNull(Me.tableRPT_BP.TAGLIOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTAGLIONull()
            Me(Me.tableRPT_BP.TAGLIOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRIGONull() As Boolean
            Return Me.IsNull(Me.tableRPT_BP.RIGOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRIGONull()
            Me(Me.tableRPT_BP.RIGOColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_NEWORDINIRow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_NEWORDINI As RPT_NEWORDINIDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_NEWORDINI = CType(Me.Table,RPT_NEWORDINIDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NORDINE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEWORDINI.NORDINEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'NORDINE' nella tabella 'RPT_NEWORDINI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEWORDINI.NORDINEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODICE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEWORDINI.CODICEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODICE' nella tabella 'RPT_NEWORDINI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEWORDINI.CODICEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESC() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEWORDINI.DESCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DESC' nella tabella 'RPT_NEWORDINI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEWORDINI.DESCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEWORDINI.QTAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QTA' nella tabella 'RPT_NEWORDINI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEWORDINI.QTAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UDM() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEWORDINI.UDMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'UDM' nella tabella 'RPT_NEWORDINI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEWORDINI.UDMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRZACQ() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEWORDINI.PRZACQColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PRZACQ' nella tabella 'RPT_NEWORDINI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEWORDINI.PRZACQColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRZACQRIGO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEWORDINI.PRZACQRIGOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PRZACQRIGO' nella tabella 'RPT_NEWORDINI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEWORDINI.PRZACQRIGOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CLIENTE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEWORDINI.CLIENTEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CLIENTE' nella tabella 'RPT_NEWORDINI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEWORDINI.CLIENTEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNORDINENull() As Boolean
            Return Me.IsNull(Me.tableRPT_NEWORDINI.NORDINEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNORDINENull()
            Me(Me.tableRPT_NEWORDINI.NORDINEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODICENull() As Boolean
            Return Me.IsNull(Me.tableRPT_NEWORDINI.CODICEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODICENull()
            Me(Me.tableRPT_NEWORDINI.CODICEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCNull() As Boolean
            Return Me.IsNull(Me.tableRPT_NEWORDINI.DESCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCNull()
            Me(Me.tableRPT_NEWORDINI.DESCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTANull() As Boolean
            Return Me.IsNull(Me.tableRPT_NEWORDINI.QTAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTANull()
            Me(Me.tableRPT_NEWORDINI.QTAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUDMNull() As Boolean
            Return Me.IsNull(Me.tableRPT_NEWORDINI.UDMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUDMNull()
            Me(Me.tableRPT_NEWORDINI.UDMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRZACQNull() As Boolean
            Return Me.IsNull(Me.tableRPT_NEWORDINI.PRZACQColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRZACQNull()
            Me(Me.tableRPT_NEWORDINI.PRZACQColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRZACQRIGONull() As Boolean
            Return Me.IsNull(Me.tableRPT_NEWORDINI.PRZACQRIGOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRZACQRIGONull()
            Me(Me.tableRPT_NEWORDINI.PRZACQRIGOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCLIENTENull() As Boolean
            Return Me.IsNull(Me.tableRPT_NEWORDINI.CLIENTEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCLIENTENull()
            Me(Me.tableRPT_NEWORDINI.CLIENTEColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_VENDITEFASCIARow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_VENDITEFASCIA As RPT_VENDITEFASCIADataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_VENDITEFASCIA = CType(Me.Table,RPT_VENDITEFASCIADataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FASCIA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_VENDITEFASCIA.FASCIAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'FASCIA' nella tabella 'RPT_VENDITEFASCIA' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_VENDITEFASCIA.FASCIAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTNETTOFASCIA_() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_VENDITEFASCIA.TOTNETTOFASCIA_Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTNETTOFASCIA ' nella tabella 'RPT_VENDITEFASCIA' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_VENDITEFASCIA.TOTNETTOFASCIA_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTFASCIANSCONTRINI() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_VENDITEFASCIA.TOTFASCIANSCONTRINIColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTFASCIANSCONTRINI' nella tabella 'RPT_VENDITEFASCIA' è" & _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_VENDITEFASCIA.TOTFASCIANSCONTRINIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFASCIANull() As Boolean
            Return Me.IsNull(Me.tableRPT_VENDITEFASCIA.FASCIAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFASCIANull()
            Me(Me.tableRPT_VENDITEFASCIA.FASCIAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTNETTOFASCIA_Null() As Boolean
            Return Me.IsNull(Me.tableRPT_VENDITEFASCIA.TOTNETTOFASCIA_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTNETTOFASCIA_Null()
            Me(Me.tableRPT_VENDITEFASCIA.TOTNETTOFASCIA_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTFASCIANSCONTRININull() As Boolean
            Return Me.IsNull(Me.tableRPT_VENDITEFASCIA.TOTFASCIANSCONTRINIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTFASCIANSCONTRININull()
            Me(Me.tableRPT_VENDITEFASCIA.TOTFASCIANSCONTRINIColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class SELRILIA_VENDITE_SEMPLIFICATERow
        Inherits Global.System.Data.DataRow
        
        Private tableSELRILIA_VENDITE_SEMPLIFICATE As SELRILIA_VENDITE_SEMPLIFICATEDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSELRILIA_VENDITE_SEMPLIFICATE = CType(Me.Table,SELRILIA_VENDITE_SEMPLIFICATEDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTALE_OMBRELLONI() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSELRILIA_VENDITE_SEMPLIFICATE.TOTALE_OMBRELLONIColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTALE_OMBRELLONI' nella tabella 'SELRILIA_VENDITE_SEMPLIFIC"& _ 
                            "ATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSELRILIA_VENDITE_SEMPLIFICATE.TOTALE_OMBRELLONIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTALE_TENDE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSELRILIA_VENDITE_SEMPLIFICATE.TOTALE_TENDEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTALE_TENDE' nella tabella 'SELRILIA_VENDITE_SEMPLIFICATE' "& _ 
                            "è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSELRILIA_VENDITE_SEMPLIFICATE.TOTALE_TENDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTALE_CABINE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSELRILIA_VENDITE_SEMPLIFICATE.TOTALE_CABINEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTALE_CABINE' nella tabella 'SELRILIA_VENDITE_SEMPLIFICATE' "& _ 
                            "è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSELRILIA_VENDITE_SEMPLIFICATE.TOTALE_CABINEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTALE_PARCHEGGI() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSELRILIA_VENDITE_SEMPLIFICATE.TOTALE_PARCHEGGIColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTALE_PARCHEGGI' nella tabella 'SELRILIA_VENDITE_SEMPLIFICAT"& _ 
                            "E' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSELRILIA_VENDITE_SEMPLIFICATE.TOTALE_PARCHEGGIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTALE_SDRAIO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSELRILIA_VENDITE_SEMPLIFICATE.TOTALE_SDRAIOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTALE_SDRAIO' nella tabella 'SELRILIA_VENDITE_SEMPLIFICATE' è"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSELRILIA_VENDITE_SEMPLIFICATE.TOTALE_SDRAIOColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
