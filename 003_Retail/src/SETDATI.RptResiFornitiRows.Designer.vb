Option Strict Off
Option Explicit On

Partial Public Class SETDATI
    Inherits Global.System.Data.DataSet
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class RPT_AGG_TABACCHIRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_AGG_TABACCHI.PREZZOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZO' nella tabella 'RPT_AGG_TABACCHI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_AGG_TABACCHI.PREZZOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property STATO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_AGG_TABACCHI.STATOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'STATO' nella tabella 'RPT_AGG_TABACCHI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_AGG_TABACCHI.STATOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODARTICOLO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_AGG_TABACCHI.CODARTICOLOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODARTICOLO' nella tabella 'RPT_AGG_TABACCHI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_AGG_TABACCHI.CODARTICOLOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ARTICOLO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_AGG_TABACCHI.ARTICOLOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ARTICOLO' nella tabella 'RPT_AGG_TABACCHI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_AGG_TABACCHI.ARTICOLOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODCATEGORIA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_AGG_TABACCHI.CODCATEGORIAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODCATEGORIA' nella tabella 'RPT_AGG_TABACCHI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_AGG_TABACCHI.CODCATEGORIAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CATEGORIA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_AGG_TABACCHI.CATEGORIAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CATEGORIA' nella tabella 'RPT_AGG_TABACCHI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_AGG_TABACCHI.CATEGORIAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATANull() As Boolean
            Return Me.IsNull(Me.tableRPT_AGG_TABACCHI.DATAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATANull()
            Me(Me.tableRPT_AGG_TABACCHI.DATAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODARTFORNull() As Boolean
            Return Me.IsNull(Me.tableRPT_AGG_TABACCHI.CODARTFORColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODARTFORNull()
            Me(Me.tableRPT_AGG_TABACCHI.CODARTFORColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZONull() As Boolean
            Return Me.IsNull(Me.tableRPT_AGG_TABACCHI.PREZZOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZONull()
            Me(Me.tableRPT_AGG_TABACCHI.PREZZOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSTATONull() As Boolean
            Return Me.IsNull(Me.tableRPT_AGG_TABACCHI.STATOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSTATONull()
            Me(Me.tableRPT_AGG_TABACCHI.STATOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODARTICOLONull() As Boolean
            Return Me.IsNull(Me.tableRPT_AGG_TABACCHI.CODARTICOLOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODARTICOLONull()
            Me(Me.tableRPT_AGG_TABACCHI.CODARTICOLOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsARTICOLONull() As Boolean
            Return Me.IsNull(Me.tableRPT_AGG_TABACCHI.ARTICOLOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetARTICOLONull()
            Me(Me.tableRPT_AGG_TABACCHI.ARTICOLOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODCATEGORIANull() As Boolean
            Return Me.IsNull(Me.tableRPT_AGG_TABACCHI.CODCATEGORIAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODCATEGORIANull()
            Me(Me.tableRPT_AGG_TABACCHI.CODCATEGORIAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCATEGORIANull() As Boolean
            Return Me.IsNull(Me.tableRPT_AGG_TABACCHI.CATEGORIAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCATEGORIANull()
            Me(Me.tableRPT_AGG_TABACCHI.CATEGORIAColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_RESI_FORNITIRow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_RESI_FORNITI As RPT_RESI_FORNITIDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_RESI_FORNITI = CType(Me.Table,RPT_RESI_FORNITIDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TITOLO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_RESI_FORNITI.TITOLOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TITOLO' nella tabella 'RPT_RESI_FORNITI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_RESI_FORNITI.TITOLOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NUMERO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_RESI_FORNITI.NUMEROColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'NUMERO' nella tabella 'RPT_RESI_FORNITI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_RESI_FORNITI.NUMEROColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATAUSCITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_RESI_FORNITI.DATAUSCITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DATAUSCITA' nella tabella 'RPT_RESI_FORNITI' è DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_RESI_FORNITI.DATAUSCITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZONETTO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_RESI_FORNITI.PREZZONETTOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZONETTO' nella tabella 'RPT_RESI_FORNITI' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_RESI_FORNITI.PREZZONETTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COPIERESE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_RESI_FORNITI.COPIERESEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'COPIERESE' nella tabella 'RPT_RESI_FORNITI' è DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_RESI_FORNITI.COPIERESEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZOVENDITA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_RESI_FORNITI.PREZZOVENDITAColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZOVENDITA' nella tabella 'RPT_RESI_FORNITI' è DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_RESI_FORNITI.PREZZOVENDITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FORNITO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_RESI_FORNITI.FORNITOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'FORNITO' nella tabella 'RPT_RESI_FORNITI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_RESI_FORNITI.FORNITOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTITOLONull() As Boolean
            Return Me.IsNull(Me.tableRPT_RESI_FORNITI.TITOLOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTITOLONull()
            Me(Me.tableRPT_RESI_FORNITI.TITOLOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNUMERONull() As Boolean
            Return Me.IsNull(Me.tableRPT_RESI_FORNITI.NUMEROColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNUMERONull()
            Me(Me.tableRPT_RESI_FORNITI.NUMEROColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATAUSCITANull() As Boolean
            Return Me.IsNull(Me.tableRPT_RESI_FORNITI.DATAUSCITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATAUSCITANull()
            Me(Me.tableRPT_RESI_FORNITI.DATAUSCITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZONETTONull() As Boolean
            Return Me.IsNull(Me.tableRPT_RESI_FORNITI.PREZZONETTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZONETTONull()
            Me(Me.tableRPT_RESI_FORNITI.PREZZONETTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOPIERESENull() As Boolean
            Return Me.IsNull(Me.tableRPT_RESI_FORNITI.COPIERESEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOPIERESENull()
            Me(Me.tableRPT_RESI_FORNITI.COPIERESEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZOVENDITANull() As Boolean
            Return Me.IsNull(Me.tableRPT_RESI_FORNITI.PREZZOVENDITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZOVENDITANull()
            Me(Me.tableRPT_RESI_FORNITI.PREZZOVENDITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFORNITONull() As Boolean
            Return Me.IsNull(Me.tableRPT_RESI_FORNITI.FORNITOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFORNITONull()
            Me(Me.tableRPT_RESI_FORNITI.FORNITOColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class STAMPA_PRENOTAZIONI_SPIAGGIARow
        Inherits Global.System.Data.DataRow
        
        Private tableSTAMPA_PRENOTAZIONI_SPIAGGIA As STAMPA_PRENOTAZIONI_SPIAGGIADataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA = CType(Me.Table,STAMPA_PRENOTAZIONI_SPIAGGIADataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA.DESCRIZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DESCRIZIONE' nella tabella 'STAMPA_PRENOTAZIONI_SPIAGGI"& _ 
                            "A' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA.DESCRIZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OGGETTO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA.OGGETTOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'OGGETTO' nella tabella 'STAMPA_PRENOTAZIONI_SPIAGGIA' è"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA.OGGETTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ACCESSORIO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA.ACCESSORIOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ACCESSORIO' nella tabella 'STAMPA_PRENOTAZIONI_SPIAGGIA"& _ 
                            "' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA.ACCESSORIOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RAGSOC() As String
            Get
                Try 
                    Return CType(Me(Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA.RAGSOCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'RAGSOC' nella tabella 'STAMPA_PRENOTAZIONI_SPIAGGIA' è "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA.RAGSOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATAFINE() As String
            Get
                Try 
                    Return CType(Me(Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA.DATAFINEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DATAFINE' nella tabella 'STAMPA_PRENOTAZIONI_SPIAGGIA' è"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA.DATAFINEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIZIONENull() As Boolean
            Return Me.IsNull(Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA.DESCRIZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIZIONENull()
            Me(Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA.DESCRIZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOGGETTONull() As Boolean
            Return Me.IsNull(Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA.OGGETTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOGGETTONull()
            Me(Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA.OGGETTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsACCESSORIONull() As Boolean
            Return Me.IsNull(Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA.ACCESSORIOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetACCESSORIONull()
            Me(Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA.ACCESSORIOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRAGSOCNull() As Boolean
            Return Me.IsNull(Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA.RAGSOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRAGSOCNull()
            Me(Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA.RAGSOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATAFINENull() As Boolean
            Return Me.IsNull(Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA.DATAFINEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATAFINENull()
            Me(Me.tableSTAMPA_PRENOTAZIONI_SPIAGGIA.DATAFINEColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class RPT_DOC_EMESSIRow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_DOC_EMESSI As RPT_DOC_EMESSIDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_DOC_EMESSI = CType(Me.Table,RPT_DOC_EMESSIDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Documento() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_DOC_EMESSI.__Documento_Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[Documento]' nella tabella 'RPT_DOC_EMESSI' è DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_DOC_EMESSI.__Documento_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property __Del__data_pc__() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_DOC_EMESSI.__Del__data_pc__Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[Del (data pc)]' nella tabella 'RPT_DOC_EMESSI' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_DOC_EMESSI.__Del__data_pc__Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Importo() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_DOC_EMESSI.ImportoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'Importo' nella tabella 'RPT_DOC_EMESSI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_DOC_EMESSI.ImportoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property __N__D_d_t__() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_DOC_EMESSI.__N__D_d_t__Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[N° D.d.t.]' nella tabella 'RPT_DOC_EMESSI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_DOC_EMESSI.__N__D_d_t__Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Del() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_DOC_EMESSI.__Del_Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[Del]' nella tabella 'RPT_DOC_EMESSI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_DOC_EMESSI.__Del_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property __Fattura_N__() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_DOC_EMESSI.__Fattura_N__Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[Fattura N°]' nella tabella 'RPT_DOC_EMESSI' è DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_DOC_EMESSI.__Fattura_N__Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property __Del__() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_DOC_EMESSI.__Del__Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[Del.]' nella tabella 'RPT_DOC_EMESSI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_DOC_EMESSI.__Del__Column) = value
            End Set
        End Property
        
    End Class
    
End Class
