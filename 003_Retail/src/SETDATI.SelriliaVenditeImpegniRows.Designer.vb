Option Strict Off
Option Explicit On

Partial Public Class SETDATI
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SELRILIA_VENDITE_SEMPLIFICATERow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTALE_SEDIE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSELRILIA_VENDITE_SEMPLIFICATE.TOTALE_SEDIEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTALE_SEDIE' nella tabella 'SELRILIA_VENDITE_SEMPLIFICATE'"& _ 
                            " è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSELRILIA_VENDITE_SEMPLIFICATE.TOTALE_SEDIEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTALE_POLTRONE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSELRILIA_VENDITE_SEMPLIFICATE.TOTALE_POLTRONEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTALE_POLTRONE' nella tabella 'SELRILIA_VENDITE_SEMPLIFICATE"& _ 
                            "' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSELRILIA_VENDITE_SEMPLIFICATE.TOTALE_POLTRONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTALE_ACCONTI() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSELRILIA_VENDITE_SEMPLIFICATE.TOTALE_ACCONTIColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTALE_ACCONTI' nella tabella 'SELRILIA_VENDITE_SEMPLIFICATE"& _ 
                            "' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSELRILIA_VENDITE_SEMPLIFICATE.TOTALE_ACCONTIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTALE_CONVENZIONI() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSELRILIA_VENDITE_SEMPLIFICATE.TOTALE_CONVENZIONIColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTALE_CONVENZIONI' nella tabella 'SELRILIA_VENDITE_SEMPLIFI"& _ 
                            "CATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSELRILIA_VENDITE_SEMPLIFICATE.TOTALE_CONVENZIONIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTALE_NOCONVENZIONI() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSELRILIA_VENDITE_SEMPLIFICATE.TOTALE_NOCONVENZIONIColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTALE_NOCONVENZIONI' nella tabella 'SELRILIA_VENDITE_SEMPLI"& _ 
                            "FICATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSELRILIA_VENDITE_SEMPLIFICATE.TOTALE_NOCONVENZIONIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTALE_INCASSATO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableSELRILIA_VENDITE_SEMPLIFICATE.TOTALE_INCASSATOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTALE_INCASSATO' nella tabella 'SELRILIA_VENDITE_SEMPLIFI"& _ 
                            "CATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSELRILIA_VENDITE_SEMPLIFICATE.TOTALE_INCASSATOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTALE_OMBRELLONINull() As Boolean
            Return Me.IsNull(Me.tableSELRILIA_VENDITE_SEMPLIFICATE.TOTALE_OMBRELLONIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTALE_OMBRELLONINull()
            Me(Me.tableSELRILIA_VENDITE_SEMPLIFICATE.TOTALE_OMBRELLONIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTALE_TENDENull() As Boolean
            Return Me.IsNull(Me.tableSELRILIA_VENDITE_SEMPLIFICATE.TOTALE_TENDEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTALE_TENDENull()
            Me(Me.tableSELRILIA_VENDITE_SEMPLIFICATE.TOTALE_TENDEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTALE_CABINENull() As Boolean
            Return Me.IsNull(Me.tableSELRILIA_VENDITE_SEMPLIFICATE.TOTALE_CABINEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTALE_CABINENull()
            Me(Me.tableSELRILIA_VENDITE_SEMPLIFICATE.TOTALE_CABINEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTALE_PARCHEGGINull() As Boolean
            Return Me.IsNull(Me.tableSELRILIA_VENDITE_SEMPLIFICATE.TOTALE_PARCHEGGIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTALE_PARCHEGGINull()
            Me(Me.tableSELRILIA_VENDITE_SEMPLIFICATE.TOTALE_PARCHEGGIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTALE_SDRAIONull() As Boolean
            Return Me.IsNull(Me.tableSELRILIA_VENDITE_SEMPLIFICATE.TOTALE_SDRAIOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTALE_SDRAIONull()
            Me(Me.tableSELRILIA_VENDITE_SEMPLIFICATE.TOTALE_SDRAIOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTALE_SEDIENull() As Boolean
            Return Me.IsNull(Me.tableSELRILIA_VENDITE_SEMPLIFICATE.TOTALE_SEDIEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTALE_SEDIENull()
            Me(Me.tableSELRILIA_VENDITE_SEMPLIFICATE.TOTALE_SEDIEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTALE_POLTRONENull() As Boolean
            Return Me.IsNull(Me.tableSELRILIA_VENDITE_SEMPLIFICATE.TOTALE_POLTRONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTALE_POLTRONENull()
            Me(Me.tableSELRILIA_VENDITE_SEMPLIFICATE.TOTALE_POLTRONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTALE_ACCONTINull() As Boolean
            Return Me.IsNull(Me.tableSELRILIA_VENDITE_SEMPLIFICATE.TOTALE_ACCONTIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTALE_ACCONTINull()
            Me(Me.tableSELRILIA_VENDITE_SEMPLIFICATE.TOTALE_ACCONTIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTALE_CONVENZIONINull() As Boolean
            Return Me.IsNull(Me.tableSELRILIA_VENDITE_SEMPLIFICATE.TOTALE_CONVENZIONIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTALE_CONVENZIONINull()
            Me(Me.tableSELRILIA_VENDITE_SEMPLIFICATE.TOTALE_CONVENZIONIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTALE_NOCONVENZIONINull() As Boolean
            Return Me.IsNull(Me.tableSELRILIA_VENDITE_SEMPLIFICATE.TOTALE_NOCONVENZIONIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTALE_NOCONVENZIONINull()
            Me(Me.tableSELRILIA_VENDITE_SEMPLIFICATE.TOTALE_NOCONVENZIONIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTALE_INCASSATONull() As Boolean
            Return Me.IsNull(Me.tableSELRILIA_VENDITE_SEMPLIFICATE.TOTALE_INCASSATOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTALE_INCASSATONull()
            Me(Me.tableSELRILIA_VENDITE_SEMPLIFICATE.TOTALE_INCASSATOColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SELRILIA_ELENCO_IMPEGNIRow
        Inherits Global.System.Data.DataRow
        
        Private tableSELRILIA_ELENCO_IMPEGNI As SELRILIA_ELENCO_IMPEGNIDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSELRILIA_ELENCO_IMPEGNI = CType(Me.Table,SELRILIA_ELENCO_IMPEGNIDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DENOMINAZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSELRILIA_ELENCO_IMPEGNI.DENOMINAZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DENOMINAZIONE' nella tabella 'SELRILIA_ELENCO_IMPEGNI' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableSELRILIA_ELENCO_IMPEGNI.DENOMINAZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DAL() As String
            Get
                Try 
                    Return CType(Me(Me.tableSELRILIA_ELENCO_IMPEGNI.DALColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DAL' nella tabella 'SELRILIA_ELENCO_IMPEGNI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSELRILIA_ELENCO_IMPEGNI.DALColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AL() As String
            Get
                Try 
                    Return CType(Me(Me.tableSELRILIA_ELENCO_IMPEGNI.ALColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'AL' nella tabella 'SELRILIA_ELENCO_IMPEGNI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSELRILIA_ELENCO_IMPEGNI.ALColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CONVENZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSELRILIA_ELENCO_IMPEGNI.CONVENZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CONVENZIONE' nella tabella 'SELRILIA_ELENCO_IMPEGNI' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableSELRILIA_ELENCO_IMPEGNI.CONVENZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property STATO_IMPEGNO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSELRILIA_ELENCO_IMPEGNI.STATO_IMPEGNOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'STATO IMPEGNO' nella tabella 'SELRILIA_ELENCO_IMPEGNI' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSELRILIA_ELENCO_IMPEGNI.STATO_IMPEGNOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ACCONTI() As String
            Get
                Try 
                    Return CType(Me(Me.tableSELRILIA_ELENCO_IMPEGNI.ACCONTIColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ACCONTI' nella tabella 'SELRILIA_ELENCO_IMPEGNI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSELRILIA_ELENCO_IMPEGNI.ACCONTIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property STATO_CONTO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSELRILIA_ELENCO_IMPEGNI.STATO_CONTOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'STATO CONTO' nella tabella 'SELRILIA_ELENCO_IMPEGNI' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableSELRILIA_ELENCO_IMPEGNI.STATO_CONTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDENOMINAZIONENull() As Boolean
            Return Me.IsNull(Me.tableSELRILIA_ELENCO_IMPEGNI.DENOMINAZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDENOMINAZIONENull()
            Me(Me.tableSELRILIA_ELENCO_IMPEGNI.DENOMINAZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDALNull() As Boolean
            Return Me.IsNull(Me.tableSELRILIA_ELENCO_IMPEGNI.DALColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDALNull()
            Me(Me.tableSELRILIA_ELENCO_IMPEGNI.DALColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsALNull() As Boolean
            Return Me.IsNull(Me.tableSELRILIA_ELENCO_IMPEGNI.ALColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetALNull()
            Me(Me.tableSELRILIA_ELENCO_IMPEGNI.ALColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCONVENZIONENull() As Boolean
            Return Me.IsNull(Me.tableSELRILIA_ELENCO_IMPEGNI.CONVENZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCONVENZIONENull()
            Me(Me.tableSELRILIA_ELENCO_IMPEGNI.CONVENZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSTATO_IMPEGNONull() As Boolean
            Return Me.IsNull(Me.tableSELRILIA_ELENCO_IMPEGNI.STATO_IMPEGNOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSTATO_IMPEGNONull()
            Me(Me.tableSELRILIA_ELENCO_IMPEGNI.STATO_IMPEGNOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsACCONTINull() As Boolean
            Return Me.IsNull(Me.tableSELRILIA_ELENCO_IMPEGNI.ACCONTIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetACCONTINull()
            Me(Me.tableSELRILIA_ELENCO_IMPEGNI.ACCONTIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSTATO_CONTONull() As Boolean
            Return Me.IsNull(Me.tableSELRILIA_ELENCO_IMPEGNI.STATO_CONTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSTATO_CONTONull()
            Me(Me.tableSELRILIA_ELENCO_IMPEGNI.STATO_CONTOColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class RPT_REPORT_MOVIMENTI_ANAGRAFICARow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_REPORT_MOVIMENTI_ANAGRAFICA As RPT_REPORT_MOVIMENTI_ANAGRAFICADataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_REPORT_MOVIMENTI_ANAGRAFICA = CType(Me.Table,RPT_REPORT_MOVIMENTI_ANAGRAFICADataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NOTE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_REPORT_MOVIMENTI_ANAGRAFICA.NOTEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'NOTE' nella tabella 'RPT_REPORT_MOVIMENTI_ANAGRAFICA' è DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_REPORT_MOVIMENTI_ANAGRAFICA.NOTEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_REPORT_MOVIMENTI_ANAGRAFICA.DATAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DATA' nella tabella 'RPT_REPORT_MOVIMENTI_ANAGRAFICA' è DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_REPORT_MOVIMENTI_ANAGRAFICA.DATAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_REPORT_MOVIMENTI_ANAGRAFICA.QTAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QTA' nella tabella 'RPT_REPORT_MOVIMENTI_ANAGRAFICA' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_REPORT_MOVIMENTI_ANAGRAFICA.QTAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UNITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_REPORT_MOVIMENTI_ANAGRAFICA.UNITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'UNITA' nella tabella 'RPT_REPORT_MOVIMENTI_ANAGRAFICA' è D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_REPORT_MOVIMENTI_ANAGRAFICA.UNITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_REPORT_MOVIMENTI_ANAGRAFICA.PREZZOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZO' nella tabella 'RPT_REPORT_MOVIMENTI_ANAGRAFICA' è "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_REPORT_MOVIMENTI_ANAGRAFICA.PREZZOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZOVENDITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_REPORT_MOVIMENTI_ANAGRAFICA.PREZZOVENDITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZOVENDITA' nella tabella 'RPT_REPORT_MOVIMENTI_ANAGRAF"& _ 
                            "ICA' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_REPORT_MOVIMENTI_ANAGRAFICA.PREZZOVENDITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTALEACQUISTO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_REPORT_MOVIMENTI_ANAGRAFICA.TOTALEACQUISTOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTALEACQUISTO' nella tabella 'RPT_REPORT_MOVIMENTI_ANAGR"& _ 
                            "AFICA' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_REPORT_MOVIMENTI_ANAGRAFICA.TOTALEACQUISTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTALEVENDITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_REPORT_MOVIMENTI_ANAGRAFICA.TOTALEVENDITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTALEVENDITA' nella tabella 'RPT_REPORT_MOVIMENTI_ANAGRA"& _ 
                            "FICA' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_REPORT_MOVIMENTI_ANAGRAFICA.TOTALEVENDITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNOTENull() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORT_MOVIMENTI_ANAGRAFICA.NOTEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNOTENull()
            Me(Me.tableRPT_REPORT_MOVIMENTI_ANAGRAFICA.NOTEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATANull() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORT_MOVIMENTI_ANAGRAFICA.DATAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATANull()
            Me(Me.tableRPT_REPORT_MOVIMENTI_ANAGRAFICA.DATAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTANull() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORT_MOVIMENTI_ANAGRAFICA.QTAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTANull()
            Me(Me.tableRPT_REPORT_MOVIMENTI_ANAGRAFICA.QTAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUNITANull() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORT_MOVIMENTI_ANAGRAFICA.UNITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUNITANull()
            Me(Me.tableRPT_REPORT_MOVIMENTI_ANAGRAFICA.UNITAColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
End Class
