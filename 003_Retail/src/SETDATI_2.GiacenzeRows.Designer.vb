Partial Public Class SETDATI_2
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE = CType(Me.Table,SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATEDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODICE_PRODOTTO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.CODICE_PRODOTTOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODICE PRODOTTO' nella tabella 'SP_READ_VENDITA_ARTICOLICO"& _ 
                            "NFEZIONI_IN_RANGE_DATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.CODICE_PRODOTTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.DESCRIZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DESCRIZIONE' nella tabella 'SP_READ_VENDITA_ARTICOLICONFEZIO"& _ 
                            "NI_IN_RANGE_DATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.DESCRIZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property U_M__VENDITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.U_M__VENDITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'U_M_ VENDITA' nella tabella 'SP_READ_VENDITA_ARTICOLICONFEZI"& _ 
                            "ONI_IN_RANGE_DATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.U_M__VENDITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTAVENDUTA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.QTAVENDUTAColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QTAVENDUTA' nella tabella 'SP_READ_VENDITA_ARTICOLICONFEZION"& _ 
                            "I_IN_RANGE_DATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.QTAVENDUTAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZO_IVATO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.PREZZO_IVATOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZO IVATO' nella tabella 'SP_READ_VENDITA_ARTICOLICONFEZION"& _ 
                            "I_IN_RANGE_DATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.PREZZO_IVATOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZO_NETTO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.PREZZO_NETTOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZO NETTO' nella tabella 'SP_READ_VENDITA_ARTICOLICONFEZIO"& _ 
                            "NI_IN_RANGE_DATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.PREZZO_NETTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZO_QUANTITA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.PREZZO_QUANTITAColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZO QUANTITA' nella tabella 'SP_READ_VENDITA_ARTICOLICONFE"& _ 
                            "ZIONI_IN_RANGE_DATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.PREZZO_QUANTITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODICE_PRODOTTONull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.CODICE_PRODOTTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODICE_PRODOTTONull()
            Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.CODICE_PRODOTTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIZIONENull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.DESCRIZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIZIONENull()
            Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.DESCRIZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsU_M__VENDITANull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.U_M__VENDITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetU_M__VENDITANull()
            Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.U_M__VENDITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTAVENDUTANull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.QTAVENDUTAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTAVENDUTANull()
            Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.QTAVENDUTAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZO_IVATONull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.PREZZO_IVATOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZO_IVATONull()
            Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.PREZZO_IVATOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZO_NETTONull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.PREZZO_NETTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZO_NETTONull()
            Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.PREZZO_NETTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZO_QUANTITANull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.PREZZO_QUANTITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZO_QUANTITANull()
            Me(Me.tableSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE.PREZZO_QUANTITAColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SP_READ_GIACENZERow
        Inherits Global.System.Data.DataRow
        
        Private tableSP_READ_GIACENZE As SP_READ_GIACENZEDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSP_READ_GIACENZE = CType(Me.Table,SP_READ_GIACENZEDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODICE_PRODOTTO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_GIACENZE.CODICE_PRODOTTOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODICE PRODOTTO' nella tabella 'SP_READ_GIACENZE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_GIACENZE.CODICE_PRODOTTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_GIACENZE.DESCRIZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DESCRIZIONE' nella tabella 'SP_READ_GIACENZE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_GIACENZE.DESCRIZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOT_GIAC_IN_SINGOLI() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_GIACENZE.TOT_GIAC_IN_SINGOLIColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOT_GIAC_IN_SINGOLI' nella tabella 'SP_READ_GIACENZE' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_GIACENZE.TOT_GIAC_IN_SINGOLIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GIAC_SINGOLI() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_GIACENZE.GIAC_SINGOLIColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'GIAC_SINGOLI' nella tabella 'SP_READ_GIACENZE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_GIACENZE.GIAC_SINGOLIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GIAC_CONF() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_GIACENZE.GIAC_CONFColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'GIAC_CONF' nella tabella 'SP_READ_GIACENZE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_GIACENZE.GIAC_CONFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GIAC_SFUSO() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_GIACENZE.GIAC_SFUSOColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'GIAC_SFUSO' nella tabella 'SP_READ_GIACENZE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_GIACENZE.GIAC_SFUSOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GIAC_IN_PESO() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_GIACENZE.GIAC_IN_PESOColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'GIAC_IN_PESO' nella tabella 'SP_READ_GIACENZE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_GIACENZE.GIAC_IN_PESOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRZ_ACQ_NETTO() As Double
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_GIACENZE.PRZ_ACQ_NETTOColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PRZ_ACQ_NETTO' nella tabella 'SP_READ_GIACENZE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_GIACENZE.PRZ_ACQ_NETTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRZ_VEN_LORDO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_GIACENZE.PRZ_VEN_LORDOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PRZ_VEN_LORDO' nella tabella 'SP_READ_GIACENZE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_GIACENZE.PRZ_VEN_LORDOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRZ_ACQ_NETTOXQTA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_GIACENZE.PRZ_ACQ_NETTOXQTAColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PRZ_ACQ_NETTOXQTA' nella tabella 'SP_READ_GIACENZE' è DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_GIACENZE.PRZ_ACQ_NETTOXQTAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRZ_VEN_LORDOXQTA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_GIACENZE.PRZ_VEN_LORDOXQTAColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PRZ_VEN_LORDOXQTA' nella tabella 'SP_READ_GIACENZE' è DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_GIACENZE.PRZ_VEN_LORDOXQTAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODICE_ARTICOLO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSP_READ_GIACENZE.CODICE_ARTICOLOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODICE_ARTICOLO' nella tabella 'SP_READ_GIACENZE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSP_READ_GIACENZE.CODICE_ARTICOLOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODICE_PRODOTTONull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_GIACENZE.CODICE_PRODOTTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODICE_PRODOTTONull()
            Me(Me.tableSP_READ_GIACENZE.CODICE_PRODOTTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIZIONENull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_GIACENZE.DESCRIZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIZIONENull()
            Me(Me.tableSP_READ_GIACENZE.DESCRIZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOT_GIAC_IN_SINGOLINull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_GIACENZE.TOT_GIAC_IN_SINGOLIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOT_GIAC_IN_SINGOLINull()
            Me(Me.tableSP_READ_GIACENZE.TOT_GIAC_IN_SINGOLIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGIAC_SINGOLINull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_GIACENZE.GIAC_SINGOLIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGIAC_SINGOLINull()
            Me(Me.tableSP_READ_GIACENZE.GIAC_SINGOLIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGIAC_CONFNull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_GIACENZE.GIAC_CONFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGIAC_CONFNull()
            Me(Me.tableSP_READ_GIACENZE.GIAC_CONFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGIAC_SFUSONull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_GIACENZE.GIAC_SFUSOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGIAC_SFUSONull()
            Me(Me.tableSP_READ_GIACENZE.GIAC_SFUSOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGIAC_IN_PESONull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_GIACENZE.GIAC_IN_PESOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGIAC_IN_PESONull()
            Me(Me.tableSP_READ_GIACENZE.GIAC_IN_PESOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRZ_ACQ_NETTONull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_GIACENZE.PRZ_ACQ_NETTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRZ_ACQ_NETTONull()
            Me(Me.tableSP_READ_GIACENZE.PRZ_ACQ_NETTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRZ_VEN_LORDONull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_GIACENZE.PRZ_VEN_LORDOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRZ_VEN_LORDONull()
            Me(Me.tableSP_READ_GIACENZE.PRZ_VEN_LORDOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRZ_ACQ_NETTOXQTANull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_GIACENZE.PRZ_ACQ_NETTOXQTAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRZ_ACQ_NETTOXQTANull()
            Me(Me.tableSP_READ_GIACENZE.PRZ_ACQ_NETTOXQTAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRZ_VEN_LORDOXQTANull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_GIACENZE.PRZ_VEN_LORDOXQTAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRZ_VEN_LORDOXQTANull()
            Me(Me.tableSP_READ_GIACENZE.PRZ_VEN_LORDOXQTAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODICE_ARTICOLONull() As Boolean
            Return Me.IsNull(Me.tableSP_READ_GIACENZE.CODICE_ARTICOLOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODICE_ARTICOLONull()
            Me(Me.tableSP_READ_GIACENZE.CODICE_ARTICOLOColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class REPORT_MOVIMENTICAUSALIONDEMANDRow
        Inherits Global.System.Data.DataRow
        
        Private tableREPORT_MOVIMENTICAUSALIONDEMAND As REPORT_MOVIMENTICAUSALIONDEMANDDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableREPORT_MOVIMENTICAUSALIONDEMAND = CType(Me.Table,REPORT_MOVIMENTICAUSALIONDEMANDDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATAMOVIMENTO() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_MOVIMENTICAUSALIONDEMAND.DATAMOVIMENTOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DATAMOVIMENTO' nella tabella 'REPORT_MOVIMENTICAUSALIONDEMAND"& _ 
                            "' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_MOVIMENTICAUSALIONDEMAND.DATAMOVIMENTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VARIAZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_MOVIMENTICAUSALIONDEMAND.VARIAZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'VARIAZIONE' nella tabella 'REPORT_MOVIMENTICAUSALIONDEMAND' è"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_MOVIMENTICAUSALIONDEMAND.VARIAZIONEColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
