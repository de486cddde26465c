Option Strict Off
Option Explicit On

Partial Public Class SETDATI
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RPT_DOC_EMESSIRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function _Is_Documento_Null() As Boolean
            Return Me.IsNull(Me.tableRPT_DOC_EMESSI.__Documento_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub _Set_Documento_Null()
            Me(Me.tableRPT_DOC_EMESSI.__Documento_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is__Del__data_pc__Null() As Boolean
            Return Me.IsNull(Me.tableRPT_DOC_EMESSI.__Del__data_pc__Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set__Del__data_pc__Null()
            Me(Me.tableRPT_DOC_EMESSI.__Del__data_pc__Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsImportoNull() As Boolean
            Return Me.IsNull(Me.tableRPT_DOC_EMESSI.ImportoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetImportoNull()
            Me(Me.tableRPT_DOC_EMESSI.ImportoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is__N__D_d_t__Null() As Boolean
            Return Me.IsNull(Me.tableRPT_DOC_EMESSI.__N__D_d_t__Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set__N__D_d_t__Null()
            Me(Me.tableRPT_DOC_EMESSI.__N__D_d_t__Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function _Is_Del_Null() As Boolean
            Return Me.IsNull(Me.tableRPT_DOC_EMESSI.__Del_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub _Set_Del_Null()
            Me(Me.tableRPT_DOC_EMESSI.__Del_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is__Fattura_N__Null() As Boolean
            Return Me.IsNull(Me.tableRPT_DOC_EMESSI.__Fattura_N__Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set__Fattura_N__Null()
            Me(Me.tableRPT_DOC_EMESSI.__Fattura_N__Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is__Del__Null() As Boolean
            Return Me.IsNull(Me.tableRPT_DOC_EMESSI.__Del__Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set__Del__Null()
            Me(Me.tableRPT_DOC_EMESSI.__Del__Column) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_STAMPA_MAPPERow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_STAMPA_MAPPE As RPT_STAMPA_MAPPEDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_STAMPA_MAPPE = CType(Me.Table,RPT_STAMPA_MAPPEDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NOMEPRENOTAZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_STAMPA_MAPPE.NOMEPRENOTAZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'NOMEPRENOTAZIONE' nella tabella 'RPT_STAMPA_MAPPE' è D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_STAMPA_MAPPE.NOMEPRENOTAZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NUMEROTAVOLO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_STAMPA_MAPPE.NUMEROTAVOLOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'NUMEROTAVOLO' nella tabella 'RPT_STAMPA_MAPPE' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_STAMPA_MAPPE.NUMEROTAVOLOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property POSTIPRENOTATI() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_STAMPA_MAPPE.POSTIPRENOTATIColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'POSTIPRENOTATI' nella tabella 'RPT_STAMPA_MAPPE' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_STAMPA_MAPPE.POSTIPRENOTATIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATAPRENOTAZIONE() As Date
            Get
                Try 
                    Return CType(Me(Me.tableRPT_STAMPA_MAPPE.DATAPRENOTAZIONEColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DATAPRENOTAZIONE' nella tabella 'RPT_STAMPA_MAPPE' è "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_STAMPA_MAPPE.DATAPRENOTAZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property STATO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_STAMPA_MAPPE.STATOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'STATO' nella tabella 'RPT_STAMPA_MAPPE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_STAMPA_MAPPE.STATOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNOMEPRENOTAZIONENull() As Boolean
            Return Me.IsNull(Me.tableRPT_STAMPA_MAPPE.NOMEPRENOTAZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNOMEPRENOTAZIONENull()
            Me(Me.tableRPT_STAMPA_MAPPE.NOMEPRENOTAZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNUMEROTAVOLONull() As Boolean
            Return Me.IsNull(Me.tableRPT_STAMPA_MAPPE.NUMEROTAVOLOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNUMEROTAVOLONull()
            Me(Me.tableRPT_STAMPA_MAPPE.NUMEROTAVOLOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPOSTIPRENOTATINull() As Boolean
            Return Me.IsNull(Me.tableRPT_STAMPA_MAPPE.POSTIPRENOTATIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPOSTIPRENOTATINull()
            Me(Me.tableRPT_STAMPA_MAPPE.POSTIPRENOTATIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATAPRENOTAZIONENull() As Boolean
            Return Me.IsNull(Me.tableRPT_STAMPA_MAPPE.DATAPRENOTAZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATAPRENOTAZIONENull()
            Me(Me.tableRPT_STAMPA_MAPPE.DATAPRENOTAZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSTATONull() As Boolean
            Return Me.IsNull(Me.tableRPT_STAMPA_MAPPE.STATOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSTATONull()
            Me(Me.tableRPT_STAMPA_MAPPE.STATOColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_PASSAGGI_OPERATORIRow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_PASSAGGI_OPERATORI As RPT_PASSAGGI_OPERATORIDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_PASSAGGI_OPERATORI = CType(Me.Table,RPT_PASSAGGI_OPERATORIDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OPERATORE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_PASSAGGI_OPERATORI.OPERATOREColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'OPERATORE' nella tabella 'RPT_PASSAGGI_OPERATORI' è D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_PASSAGGI_OPERATORI.OPERATOREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_PASSAGGI_OPERATORI.DATAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DATA' nella tabella 'RPT_PASSAGGI_OPERATORI' è DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_PASSAGGI_OPERATORI.DATAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_PASSAGGI_OPERATORI.DESCRIZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DESCRIZIONE' nella tabella 'RPT_PASSAGGI_OPERATORI' è D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_PASSAGGI_OPERATORI.DESCRIZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_PASSAGGI_OPERATORI.QTAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QTA' nella tabella 'RPT_PASSAGGI_OPERATORI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_PASSAGGI_OPERATORI.QTAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZOUNITARIO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_PASSAGGI_OPERATORI.PREZZOUNITARIOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZOUNITARIO' nella tabella 'RPT_PASSAGGI_OPERATORI"& _ 
                            "' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_PASSAGGI_OPERATORI.PREZZOUNITARIOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTRIGA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_PASSAGGI_OPERATORI.TOTRIGAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTRIGA' nella tabella 'RPT_PASSAGGI_OPERATORI' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_PASSAGGI_OPERATORI.TOTRIGAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property POSTAZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_PASSAGGI_OPERATORI.POSTAZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'POSTAZIONE' nella tabella 'RPT_PASSAGGI_OPERATORI' è D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_PASSAGGI_OPERATORI.POSTAZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TURNO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_PASSAGGI_OPERATORI.TURNOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TURNO' nella tabella 'RPT_PASSAGGI_OPERATORI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_PASSAGGI_OPERATORI.TURNOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTALE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_PASSAGGI_OPERATORI.TOTALEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTALE' nella tabella 'RPT_PASSAGGI_OPERATORI' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_PASSAGGI_OPERATORI.TOTALEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOPERATORENull() As Boolean
            Return Me.IsNull(Me.tableRPT_PASSAGGI_OPERATORI.OPERATOREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOPERATORENull()
            Me(Me.tableRPT_PASSAGGI_OPERATORI.OPERATOREColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATANull() As Boolean
            Return Me.IsNull(Me.tableRPT_PASSAGGI_OPERATORI.DATAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATANull()
            Me(Me.tableRPT_PASSAGGI_OPERATORI.DATAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIZIONENull() As Boolean
            Return Me.IsNull(Me.tableRPT_PASSAGGI_OPERATORI.DESCRIZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIZIONENull()
            Me(Me.tableRPT_PASSAGGI_OPERATORI.DESCRIZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTANull() As Boolean
            Return Me.IsNull(Me.tableRPT_PASSAGGI_OPERATORI.QTAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTANull()
            Me(Me.tableRPT_PASSAGGI_OPERATORI.QTAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZOUNITARIONull() As Boolean
            Return Me.IsNull(Me.tableRPT_PASSAGGI_OPERATORI.PREZZOUNITARIOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZOUNITARIONull()
            Me(Me.tableRPT_PASSAGGI_OPERATORI.PREZZOUNITARIOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTRIGANull() As Boolean
            Return Me.IsNull(Me.tableRPT_PASSAGGI_OPERATORI.TOTRIGAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTRIGANull()
            Me(Me.tableRPT_PASSAGGI_OPERATORI.TOTRIGAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPOSTAZIONENull() As Boolean
            Return Me.IsNull(Me.tableRPT_PASSAGGI_OPERATORI.POSTAZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPOSTAZIONENull()
            Me(Me.tableRPT_PASSAGGI_OPERATORI.POSTAZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTURNONull() As Boolean
            Return Me.IsNull(Me.tableRPT_PASSAGGI_OPERATORI.TURNOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTURNONull()
            Me(Me.tableRPT_PASSAGGI_OPERATORI.TURNOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTALENull() As Boolean
            Return Me.IsNull(Me.tableRPT_PASSAGGI_OPERATORI.TOTALEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTALENull()
            Me(Me.tableRPT_PASSAGGI_OPERATORI.TOTALEColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLRow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL As RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL = CType(Me.Table,RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property codicefornitore() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL.codicefornitoreColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'codicefornitore' nella tabella 'RPT_STAMPA_MODIFICHE_ORD"& _ 
                            "INI_EASYCONTROL' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL.codicefornitoreColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property descrizione() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL.descrizioneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'descrizione' nella tabella 'RPT_STAMPA_MODIFICHE_ORDINI"& _ 
                            "_EASYCONTROL' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL.descrizioneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QtaRichiesta() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL.QtaRichiestaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QtaRichiesta' nella tabella 'RPT_STAMPA_MODIFICHE_ORDINI_"& _ 
                            "EASYCONTROL' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL.QtaRichiestaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QtaArrivata() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL.QtaArrivataColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QtaArrivata' nella tabella 'RPT_STAMPA_MODIFICHE_ORDINI_"& _ 
                            "EASYCONTROL' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL.QtaArrivataColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property cliente() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL.clienteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'cliente' nella tabella 'RPT_STAMPA_MODIFICHE_ORDINI_EASY"& _ 
                            "CONTROL' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL.clienteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscodicefornitoreNull() As Boolean
            Return Me.IsNull(Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL.codicefornitoreColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcodicefornitoreNull()
            Me(Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL.codicefornitoreColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdescrizioneNull() As Boolean
            Return Me.IsNull(Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL.descrizioneColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdescrizioneNull()
            Me(Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL.descrizioneColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQtaRichiestaNull() As Boolean
            Return Me.IsNull(Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL.QtaRichiestaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQtaRichiestaNull()
            Me(Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL.QtaRichiestaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQtaArrivataNull() As Boolean
            Return Me.IsNull(Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL.QtaArrivataColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQtaArrivataNull()
            Me(Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL.QtaArrivataColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsclienteNull() As Boolean
            Return Me.IsNull(Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL.clienteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetclienteNull()
            Me(Me.tableRPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL.clienteColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class RPT_REPORTVALORIBOLLATIRow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_REPORTVALORIBOLLATI As RPT_REPORTVALORIBOLLATIDataTable
        
    End Class
    
End Class
