Option Strict Off
Option Explicit On

Partial Public Class SETDATI
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RPT_REPORTU88PATENTINO_FOR_ORDINIRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDEN1Null()
            Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.DEN1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsKG1Null() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.KG1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetKG1Null()
            Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.KG1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIMP1Null() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.IMP1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIMP1Null()
            Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.IMP1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDEN2Null() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.DEN2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDEN2Null()
            Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.DEN2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsKG2Null() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.KG2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetKG2Null()
            Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.KG2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIMP2Null() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.IMP2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIMP2Null()
            Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.IMP2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDEN3Null() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.DEN3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDEN3Null()
            Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.DEN3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsKG3Null() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.KG3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetKG3Null()
            Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.KG3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIMP3Null() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.IMP3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIMP3Null()
            Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.IMP3Column) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_ACQUISTIRow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_ACQUISTI As RPT_ACQUISTIDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_ACQUISTI = CType(Me.Table,RPT_ACQUISTIDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property data() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_ACQUISTI.dataColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'data' nella tabella 'RPT_ACQUISTI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_ACQUISTI.dataColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property prodotto() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_ACQUISTI.prodottoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'prodotto' nella tabella 'RPT_ACQUISTI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_ACQUISTI.prodottoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property unita() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_ACQUISTI.unitaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'unita' nella tabella 'RPT_ACQUISTI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_ACQUISTI.unitaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property qta() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_ACQUISTI.qtaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'qta' nella tabella 'RPT_ACQUISTI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_ACQUISTI.qtaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property totale_riga() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_ACQUISTI.totale_rigaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'totale_riga' nella tabella 'RPT_ACQUISTI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_ACQUISTI.totale_rigaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property n_ordine() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_ACQUISTI.n_ordineColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'n_ordine' nella tabella 'RPT_ACQUISTI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_ACQUISTI.n_ordineColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fornitore() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_ACQUISTI.fornitoreColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'fornitore' nella tabella 'RPT_ACQUISTI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_ACQUISTI.fornitoreColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdataNull() As Boolean
            Return Me.IsNull(Me.tableRPT_ACQUISTI.dataColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdataNull()
            Me(Me.tableRPT_ACQUISTI.dataColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsprodottoNull() As Boolean
            Return Me.IsNull(Me.tableRPT_ACQUISTI.prodottoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetprodottoNull()
            Me(Me.tableRPT_ACQUISTI.prodottoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsunitaNull() As Boolean
            Return Me.IsNull(Me.tableRPT_ACQUISTI.unitaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetunitaNull()
            Me(Me.tableRPT_ACQUISTI.unitaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsqtaNull() As Boolean
            Return Me.IsNull(Me.tableRPT_ACQUISTI.qtaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetqtaNull()
            Me(Me.tableRPT_ACQUISTI.qtaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istotale_rigaNull() As Boolean
            Return Me.IsNull(Me.tableRPT_ACQUISTI.totale_rigaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settotale_rigaNull()
            Me(Me.tableRPT_ACQUISTI.totale_rigaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isn_ordineNull() As Boolean
            Return Me.IsNull(Me.tableRPT_ACQUISTI.n_ordineColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setn_ordineNull()
            Me(Me.tableRPT_ACQUISTI.n_ordineColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfornitoreNull() As Boolean
            Return Me.IsNull(Me.tableRPT_ACQUISTI.fornitoreColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfornitoreNull()
            Me(Me.tableRPT_ACQUISTI.fornitoreColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_ASPORTORow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_ASPORTO As RPT_ASPORTODataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_ASPORTO = CType(Me.Table,RPT_ASPORTODataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property denominazione() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_ASPORTO.denominazioneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'denominazione' nella tabella 'RPT_ASPORTO' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_ASPORTO.denominazioneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property qta() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_ASPORTO.qtaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'qta' nella tabella 'RPT_ASPORTO' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_ASPORTO.qtaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property totriga() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_ASPORTO.totrigaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'totriga' nella tabella 'RPT_ASPORTO' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_ASPORTO.totrigaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdenominazioneNull() As Boolean
            Return Me.IsNull(Me.tableRPT_ASPORTO.denominazioneColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdenominazioneNull()
            Me(Me.tableRPT_ASPORTO.denominazioneColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsqtaNull() As Boolean
            Return Me.IsNull(Me.tableRPT_ASPORTO.qtaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetqtaNull()
            Me(Me.tableRPT_ASPORTO.qtaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IstotrigaNull() As Boolean
            Return Me.IsNull(Me.tableRPT_ASPORTO.totrigaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SettotrigaNull()
            Me(Me.tableRPT_ASPORTO.totrigaColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_NEW_DOCUMENTORow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_NEW_DOCUMENTO As RPT_NEW_DOCUMENTODataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_NEW_DOCUMENTO = CType(Me.Table,RPT_NEW_DOCUMENTODataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODICE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_DOCUMENTO.CODICEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODICE' nella tabella 'RPT_NEW_DOCUMENTO' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_DOCUMENTO.CODICEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_DOCUMENTO.DESCRIZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DESCRIZIONE' nella tabella 'RPT_NEW_DOCUMENTO' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_DOCUMENTO.DESCRIZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QUANTITA() As Double
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_DOCUMENTO.QUANTITAColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QUANTITA' nella tabella 'RPT_NEW_DOCUMENTO' è DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_DOCUMENTO.QUANTITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UDM() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_DOCUMENTO.UDMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'UDM' nella tabella 'RPT_NEW_DOCUMENTO' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_DOCUMENTO.UDMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_DOCUMENTO.PREZZOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZO' nella tabella 'RPT_NEW_DOCUMENTO' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_DOCUMENTO.PREZZOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VARIAZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_DOCUMENTO.VARIAZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'VARIAZIONE' nella tabella 'RPT_NEW_DOCUMENTO' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_DOCUMENTO.VARIAZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RIGO() As Double
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_DOCUMENTO.RIGOColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'RIGO' nella tabella 'RPT_NEW_DOCUMENTO' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_DOCUMENTO.RIGOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PIVA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_DOCUMENTO.PIVAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PIVA' nella tabella 'RPT_NEW_DOCUMENTO' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_DOCUMENTO.PIVAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LOTTO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_DOCUMENTO.LOTTOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'LOTTO' nella tabella 'RPT_NEW_DOCUMENTO' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_DOCUMENTO.LOTTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SCADENZA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_DOCUMENTO.SCADENZAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'SCADENZA' nella tabella 'RPT_NEW_DOCUMENTO' è DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_DOCUMENTO.SCADENZAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODICENull() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_DOCUMENTO.CODICEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODICENull()
            Me(Me.tableRPT_NEW_DOCUMENTO.CODICEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIZIONENull() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_DOCUMENTO.DESCRIZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIZIONENull()
            Me(Me.tableRPT_NEW_DOCUMENTO.DESCRIZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQUANTITANull() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_DOCUMENTO.QUANTITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQUANTITANull()
            Me(Me.tableRPT_NEW_DOCUMENTO.QUANTITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUDMNull() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_DOCUMENTO.UDMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUDMNull()
            Me(Me.tableRPT_NEW_DOCUMENTO.UDMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZONull() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_DOCUMENTO.PREZZOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZONull()
            Me(Me.tableRPT_NEW_DOCUMENTO.PREZZOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVARIAZIONENull() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_DOCUMENTO.VARIAZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVARIAZIONENull()
            Me(Me.tableRPT_NEW_DOCUMENTO.VARIAZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRIGONull() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_DOCUMENTO.RIGOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRIGONull()
            Me(Me.tableRPT_NEW_DOCUMENTO.RIGOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPIVANull() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_DOCUMENTO.PIVAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPIVANull()
            Me(Me.tableRPT_NEW_DOCUMENTO.PIVAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLOTTONull() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_DOCUMENTO.LOTTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLOTTONull()
            Me(Me.tableRPT_NEW_DOCUMENTO.LOTTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSCADENZANull() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_DOCUMENTO.SCADENZAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSCADENZANull()
            Me(Me.tableRPT_NEW_DOCUMENTO.SCADENZAColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class RPT_MULTIAZ_ORDINERow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_MULTIAZ_ORDINE = CType(Me.Table,RPT_MULTIAZ_ORDINEDataTable)
        End Sub
        
    End Class
    
End Class
