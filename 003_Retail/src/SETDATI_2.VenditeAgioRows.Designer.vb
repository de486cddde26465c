Option Strict Off
Option Explicit On

Partial Public Class SETDATI_2
    Inherits Global.System.Data.DataSet
    
    Partial Public Class REPORT_MOVIMENTICAUSALIONDEMANDRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VARIAZIONESFUSO() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_MOVIMENTICAUSALIONDEMAND.VARIAZIONESFUSOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'VARIAZIONESFUSO' nella tabella 'REPORT_MOVIMENTICAUSALIONDEMAND'"& _ 
                            " è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_MOVIMENTICAUSALIONDEMAND.VARIAZIONESFUSOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PERSONA() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_MOVIMENTICAUSALIONDEMAND.PERSONAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PERSONA' nella tabella 'REPORT_MOVIMENTICAUSALIONDEMAND' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_MOVIMENTICAUSALIONDEMAND.PERSONAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CAUSALE_O_PRODOTTO() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_MOVIMENTICAUSALIONDEMAND.CAUSALE_O_PRODOTTOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CAUSALE_O_PRODOTTO' nella tabella 'REPORT_MOVIMENTICAUSALIONDE"& _ 
                            "MAND' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_MOVIMENTICAUSALIONDEMAND.CAUSALE_O_PRODOTTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property INFO() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_MOVIMENTICAUSALIONDEMAND.INFOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'INFO' nella tabella 'REPORT_MOVIMENTICAUSALIONDEMAND' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_MOVIMENTICAUSALIONDEMAND.INFOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATAMOVIMENTONull() As Boolean
            Return Me.IsNull(Me.tableREPORT_MOVIMENTICAUSALIONDEMAND.DATAMOVIMENTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATAMOVIMENTONull()
            Me(Me.tableREPORT_MOVIMENTICAUSALIONDEMAND.DATAMOVIMENTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVARIAZIONENull() As Boolean
            Return Me.IsNull(Me.tableREPORT_MOVIMENTICAUSALIONDEMAND.VARIAZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVARIAZIONENull()
            Me(Me.tableREPORT_MOVIMENTICAUSALIONDEMAND.VARIAZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVARIAZIONESFUSONull() As Boolean
            Return Me.IsNull(Me.tableREPORT_MOVIMENTICAUSALIONDEMAND.VARIAZIONESFUSOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVARIAZIONESFUSONull()
            Me(Me.tableREPORT_MOVIMENTICAUSALIONDEMAND.VARIAZIONESFUSOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPERSONANull() As Boolean
            Return Me.IsNull(Me.tableREPORT_MOVIMENTICAUSALIONDEMAND.PERSONAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPERSONANull()
            Me(Me.tableREPORT_MOVIMENTICAUSALIONDEMAND.PERSONAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCAUSALE_O_PRODOTTONull() As Boolean
            Return Me.IsNull(Me.tableREPORT_MOVIMENTICAUSALIONDEMAND.CAUSALE_O_PRODOTTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCAUSALE_O_PRODOTTONull()
            Me(Me.tableREPORT_MOVIMENTICAUSALIONDEMAND.CAUSALE_O_PRODOTTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsINFONull() As Boolean
            Return Me.IsNull(Me.tableREPORT_MOVIMENTICAUSALIONDEMAND.INFOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetINFONull()
            Me(Me.tableREPORT_MOVIMENTICAUSALIONDEMAND.INFOColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class REPORT_VENDITE_AGIORow
        Inherits Global.System.Data.DataRow
        
        Private tableREPORT_VENDITE_AGIO As REPORT_VENDITE_AGIODataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableREPORT_VENDITE_AGIO = CType(Me.Table,REPORT_VENDITE_AGIODataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODICE() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_VENDITE_AGIO.CODICEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODICE' nella tabella 'REPORT_VENDITE_AGIO' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_VENDITE_AGIO.CODICEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_VENDITE_AGIO.DESCRIZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DESCRIZIONE' nella tabella 'REPORT_VENDITE_AGIO' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_VENDITE_AGIO.DESCRIZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PESO() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_VENDITE_AGIO.PESOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PESO' nella tabella 'REPORT_VENDITE_AGIO' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_VENDITE_AGIO.PESOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UNITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_VENDITE_AGIO.UNITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'UNITA' nella tabella 'REPORT_VENDITE_AGIO' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_VENDITE_AGIO.UNITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRZXQTA() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_VENDITE_AGIO.PRZXQTAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PRZXQTA' nella tabella 'REPORT_VENDITE_AGIO' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_VENDITE_AGIO.PRZXQTAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTLORDO() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_VENDITE_AGIO.TOTLORDOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTLORDO' nella tabella 'REPORT_VENDITE_AGIO' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_VENDITE_AGIO.TOTLORDOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AGIO() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_VENDITE_AGIO.AGIOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'AGIO' nella tabella 'REPORT_VENDITE_AGIO' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_VENDITE_AGIO.AGIOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AGIO_POS() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_VENDITE_AGIO.AGIO_POSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'AGIO_POS' nella tabella 'REPORT_VENDITE_AGIO' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_VENDITE_AGIO.AGIO_POSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODICENull() As Boolean
            Return Me.IsNull(Me.tableREPORT_VENDITE_AGIO.CODICEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODICENull()
            Me(Me.tableREPORT_VENDITE_AGIO.CODICEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIZIONENull() As Boolean
            Return Me.IsNull(Me.tableREPORT_VENDITE_AGIO.DESCRIZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIZIONENull()
            Me(Me.tableREPORT_VENDITE_AGIO.DESCRIZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPESONull() As Boolean
            Return Me.IsNull(Me.tableREPORT_VENDITE_AGIO.PESOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPESONull()
            Me(Me.tableREPORT_VENDITE_AGIO.PESOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUNITANull() As Boolean
            Return Me.IsNull(Me.tableREPORT_VENDITE_AGIO.UNITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUNITANull()
            Me(Me.tableREPORT_VENDITE_AGIO.UNITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRZXQTANull() As Boolean
            Return Me.IsNull(Me.tableREPORT_VENDITE_AGIO.PRZXQTAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRZXQTANull()
            Me(Me.tableREPORT_VENDITE_AGIO.PRZXQTAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTLORDONull() As Boolean
            Return Me.IsNull(Me.tableREPORT_VENDITE_AGIO.TOTLORDOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTLORDONull()
            Me(Me.tableREPORT_VENDITE_AGIO.TOTLORDOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAGIONull() As Boolean
            Return Me.IsNull(Me.tableREPORT_VENDITE_AGIO.AGIOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAGIONull()
            Me(Me.tableREPORT_VENDITE_AGIO.AGIOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAGIO_POSNull() As Boolean
            Return Me.IsNull(Me.tableREPORT_VENDITE_AGIO.AGIO_POSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAGIO_POSNull()
            Me(Me.tableREPORT_VENDITE_AGIO.AGIO_POSColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_ORDINE_CLIENTERow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_ORDINE_CLIENTE As RPT_ORDINE_CLIENTEDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_ORDINE_CLIENTE = CType(Me.Table,RPT_ORDINE_CLIENTEDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property descrizione() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_ORDINE_CLIENTE.descrizioneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'descrizione' nella tabella 'RPT_ORDINE_CLIENTE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_ORDINE_CLIENTE.descrizioneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property qtaEvasa() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_ORDINE_CLIENTE.qtaEvasaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'qtaEvasa' nella tabella 'RPT_ORDINE_CLIENTE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_ORDINE_CLIENTE.qtaEvasaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property udm() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_ORDINE_CLIENTE.udmColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'udm' nella tabella 'RPT_ORDINE_CLIENTE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_ORDINE_CLIENTE.udmColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property prezzoVen() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_ORDINE_CLIENTE.prezzoVenColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'prezzoVen' nella tabella 'RPT_ORDINE_CLIENTE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_ORDINE_CLIENTE.prezzoVenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property rigoVendita() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_ORDINE_CLIENTE.rigoVenditaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'rigoVendita' nella tabella 'RPT_ORDINE_CLIENTE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_ORDINE_CLIENTE.rigoVenditaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdescrizioneNull() As Boolean
            Return Me.IsNull(Me.tableRPT_ORDINE_CLIENTE.descrizioneColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdescrizioneNull()
            Me(Me.tableRPT_ORDINE_CLIENTE.descrizioneColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsqtaEvasaNull() As Boolean
            Return Me.IsNull(Me.tableRPT_ORDINE_CLIENTE.qtaEvasaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetqtaEvasaNull()
            Me(Me.tableRPT_ORDINE_CLIENTE.qtaEvasaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsudmNull() As Boolean
            Return Me.IsNull(Me.tableRPT_ORDINE_CLIENTE.udmColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetudmNull()
            Me(Me.tableRPT_ORDINE_CLIENTE.udmColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsprezzoVenNull() As Boolean
            Return Me.IsNull(Me.tableRPT_ORDINE_CLIENTE.prezzoVenColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetprezzoVenNull()
            Me(Me.tableRPT_ORDINE_CLIENTE.prezzoVenColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsrigoVenditaNull() As Boolean
            Return Me.IsNull(Me.tableRPT_ORDINE_CLIENTE.rigoVenditaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetrigoVenditaNull()
            Me(Me.tableRPT_ORDINE_CLIENTE.rigoVenditaColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class ADE_FT_ORDINARIA_DETTAGLIO_LINEERow
        Inherits Global.System.Data.DataRow
        
        Private tableADE_FT_ORDINARIA_DETTAGLIO_LINEE As ADE_FT_ORDINARIA_DETTAGLIO_LINEEDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableADE_FT_ORDINARIA_DETTAGLIO_LINEE = CType(Me.Table,ADE_FT_ORDINARIA_DETTAGLIO_LINEEDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NUMEROLINEA() As String
            Get
                Try 
                    Return CType(Me(Me.tableADE_FT_ORDINARIA_DETTAGLIO_LINEE.NUMEROLINEAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'NUMEROLINEA' nella tabella 'ADE_FT_ORDINARIA_DETTAGLIO_LINEE' è"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableADE_FT_ORDINARIA_DETTAGLIO_LINEE.NUMEROLINEAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TIPOCESSIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableADE_FT_ORDINARIA_DETTAGLIO_LINEE.TIPOCESSIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TIPOCESSIONE' nella tabella 'ADE_FT_ORDINARIA_DETTAGLIO_LINEE' è"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableADE_FT_ORDINARIA_DETTAGLIO_LINEE.TIPOCESSIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODICETIPO() As String
            Get
                Try 
                    Return CType(Me(Me.tableADE_FT_ORDINARIA_DETTAGLIO_LINEE.CODICETIPOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODICETIPO' nella tabella 'ADE_FT_ORDINARIA_DETTAGLIO_LINEE' è "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableADE_FT_ORDINARIA_DETTAGLIO_LINEE.CODICETIPOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODICEVALORE() As String
            Get
                Try 
                    Return CType(Me(Me.tableADE_FT_ORDINARIA_DETTAGLIO_LINEE.CODICEVALOREColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODICEVALORE' nella tabella 'ADE_FT_ORDINARIA_DETTAGLIO_LINEE'"& _ 
                            " è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableADE_FT_ORDINARIA_DETTAGLIO_LINEE.CODICEVALOREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableADE_FT_ORDINARIA_DETTAGLIO_LINEE.DESCRIZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DESCRIZIONE' nella tabella 'ADE_FT_ORDINARIA_DETTAGLIO_LINEE' "& _ 
                            "è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableADE_FT_ORDINARIA_DETTAGLIO_LINEE.DESCRIZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QUANTITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableADE_FT_ORDINARIA_DETTAGLIO_LINEE.QUANTITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QUANTITA' nella tabella 'ADE_FT_ORDINARIA_DETTAGLIO_LINEE' è D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableADE_FT_ORDINARIA_DETTAGLIO_LINEE.QUANTITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UNITAMISURA() As String
            Get
                Try 
                    Return CType(Me(Me.tableADE_FT_ORDINARIA_DETTAGLIO_LINEE.UNITAMISURAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'UNITAMISURA' nella tabella 'ADE_FT_ORDINARIA_DETTAGLIO_LINEE' "& _ 
                            "è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableADE_FT_ORDINARIA_DETTAGLIO_LINEE.UNITAMISURAColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
