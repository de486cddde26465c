Partial Public Class SETDATI
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RPT_LISTARALRETORRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZOVENDITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_LISTARALRETOR.PREZZOVENDITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZOVENDITA' nella tabella 'RPT_LISTARALRETOR' è D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_LISTARALRETOR.PREZZOVENDITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATAIMPORT() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_LISTARALRETOR.DATAIMPORTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DATAIMPORT' nella tabella 'RPT_LISTARALRETOR' è DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_LISTARALRETOR.DATAIMPORTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGIACENZAINIZIALENull() As Boolean
            Return Me.IsNull(Me.tableRPT_LISTARALRETOR.GIACENZAINIZIALEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGIACENZAINIZIALENull()
            Me(Me.tableRPT_LISTARALRETOR.GIACENZAINIZIALEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTITOLONull() As Boolean
            Return Me.IsNull(Me.tableRPT_LISTARALRETOR.TITOLOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTITOLONull()
            Me(Me.tableRPT_LISTARALRETOR.TITOLOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBARCODENull() As Boolean
            Return Me.IsNull(Me.tableRPT_LISTARALRETOR.BARCODEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBARCODENull()
            Me(Me.tableRPT_LISTARALRETOR.BARCODEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBARCODEUSCITANull() As Boolean
            Return Me.IsNull(Me.tableRPT_LISTARALRETOR.BARCODEUSCITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBARCODEUSCITANull()
            Me(Me.tableRPT_LISTARALRETOR.BARCODEUSCITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZOVENDITANull() As Boolean
            Return Me.IsNull(Me.tableRPT_LISTARALRETOR.PREZZOVENDITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZOVENDITANull()
            Me(Me.tableRPT_LISTARALRETOR.PREZZOVENDITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATAIMPORTNull() As Boolean
            Return Me.IsNull(Me.tableRPT_LISTARALRETOR.DATAIMPORTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATAIMPORTNull()
            Me(Me.tableRPT_LISTARALRETOR.DATAIMPORTColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_MARGINIRow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_MARGINI As RPT_MARGINIDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_MARGINI = CType(Me.Table,RPT_MARGINIDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODICE_PRODOTTO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_MARGINI.__CODICE_PRODOTTO_Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[CODICE PRODOTTO]' nella tabella 'RPT_MARGINI' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_MARGINI.__CODICE_PRODOTTO_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODICE_FORNITORE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_MARGINI.__CODICE_FORNITORE_Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[CODICE FORNITORE]' nella tabella 'RPT_MARGINI' è DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_MARGINI.__CODICE_FORNITORE_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_MARGINI.__DESCRIZIONE_Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[DESCRIZIONE]' nella tabella 'RPT_MARGINI' è DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_MARGINI.__DESCRIZIONE_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZO_VENDITA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_MARGINI.__PREZZO_VENDITA_Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[PREZZO VENDITA]' nella tabella 'RPT_MARGINI' è DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_MARGINI.__PREZZO_VENDITA_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZO_ACQUISTO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_MARGINI.__PREZZO_ACQUISTO_Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[PREZZO ACQUISTO]' nella tabella 'RPT_MARGINI' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_MARGINI.__PREZZO_ACQUISTO_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MARGINE_IVATO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_MARGINI.__MARGINE_IVATO_Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[MARGINE IVATO]' nella tabella 'RPT_MARGINI' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_MARGINI.__MARGINE_IVATO_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MARGINE_NON_IVATO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_MARGINI.__MARGINE_NON_IVATO_Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[MARGINE NON IVATO]' nella tabella 'RPT_MARGINI' è D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_MARGINI.__MARGINE_NON_IVATO_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTA_VENDUTA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_MARGINI.__QTA_VENDUTA_Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[QTA VENDUTA]' nella tabella 'RPT_MARGINI' è DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_MARGINI.__QTA_VENDUTA_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOT_PREZZOVENDITA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_MARGINI.__TOT_PREZZOVENDITA_Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[TOT_PREZZOVENDITA]' nella tabella 'RPT_MARGINI' è DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_MARGINI.__TOT_PREZZOVENDITA_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOT_PREZZOACQUISTO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_MARGINI.__TOT_PREZZOACQUISTO_Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[TOT_PREZZOACQUISTO]' nella tabella 'RPT_MARGINI' è"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_MARGINI.__TOT_PREZZOACQUISTO_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function _Is_CODICE_PRODOTTO_Null() As Boolean
            Return Me.IsNull(Me.tableRPT_MARGINI.__CODICE_PRODOTTO_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub _Set_CODICE_PRODOTTO_Null()
            Me(Me.tableRPT_MARGINI.__CODICE_PRODOTTO_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function _Is_CODICE_FORNITORE_Null() As Boolean
            Return Me.IsNull(Me.tableRPT_MARGINI.__CODICE_FORNITORE_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub _Set_CODICE_FORNITORE_Null()
            Me(Me.tableRPT_MARGINI.__CODICE_FORNITORE_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function _Is_DESCRIZIONE_Null() As Boolean
            Return Me.IsNull(Me.tableRPT_MARGINI.__DESCRIZIONE_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub _Set_DESCRIZIONE_Null()
            Me(Me.tableRPT_MARGINI.__DESCRIZIONE_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function _Is_PREZZO_VENDITA_Null() As Boolean
            Return Me.IsNull(Me.tableRPT_MARGINI.__PREZZO_VENDITA_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub _Set_PREZZO_VENDITA_Null()
            Me(Me.tableRPT_MARGINI.__PREZZO_VENDITA_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function _Is_PREZZO_ACQUISTO_Null() As Boolean
            Return Me.IsNull(Me.tableRPT_MARGINI.__PREZZO_ACQUISTO_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub _Set_PREZZO_ACQUISTO_Null()
            Me(Me.tableRPT_MARGINI.__PREZZO_ACQUISTO_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function _Is_MARGINE_IVATO_Null() As Boolean
            Return Me.IsNull(Me.tableRPT_MARGINI.__MARGINE_IVATO_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub _Set_MARGINE_IVATO_Null()
            Me(Me.tableRPT_MARGINI.__MARGINE_IVATO_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function _Is_MARGINE_NON_IVATO_Null() As Boolean
            Return Me.IsNull(Me.tableRPT_MARGINI.__MARGINE_NON_IVATO_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub _Set_MARGINE_NON_IVATO_Null()
            Me(Me.tableRPT_MARGINI.__MARGINE_NON_IVATO_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function _Is_QTA_VENDUTA_Null() As Boolean
            Return Me.IsNull(Me.tableRPT_MARGINI.__QTA_VENDUTA_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub _Set_QTA_VENDUTA_Null()
            Me(Me.tableRPT_MARGINI.__QTA_VENDUTA_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function _Is_TOT_PREZZOVENDITA_Null() As Boolean
            Return Me.IsNull(Me.tableRPT_MARGINI.__TOT_PREZZOVENDITA_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub _Set_TOT_PREZZOVENDITA_Null()
            Me(Me.tableRPT_MARGINI.__TOT_PREZZOVENDITA_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function _Is_TOT_PREZZOACQUISTO_Null() As Boolean
            Return Me.IsNull(Me.tableRPT_MARGINI.__TOT_PREZZOACQUISTO_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub _Set_TOT_PREZZOACQUISTO_Null()
            Me(Me.tableRPT_MARGINI.__TOT_PREZZOACQUISTO_Column) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_DISTRIBUZIONERow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_DISTRIBUZIONE As RPT_DISTRIBUZIONEDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_DISTRIBUZIONE = CType(Me.Table,RPT_DISTRIBUZIONEDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TITOLO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_DISTRIBUZIONE.TITOLOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TITOLO' nella tabella 'RPT_DISTRIBUZIONE' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_DISTRIBUZIONE.TITOLOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SOTTOTITOLO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_DISTRIBUZIONE.SOTTOTITOLOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'SOTTOTITOLO' nella tabella 'RPT_DISTRIBUZIONE' è D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_DISTRIBUZIONE.SOTTOTITOLOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BARCODE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_DISTRIBUZIONE.BARCODEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'BARCODE' nella tabella 'RPT_DISTRIBUZIONE' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_DISTRIBUZIONE.BARCODEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BARCODEUSCITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_DISTRIBUZIONE.BARCODEUSCITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'BARCODEUSCITA' nella tabella 'RPT_DISTRIBUZIONE' è D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_DISTRIBUZIONE.BARCODEUSCITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZOACQUISTO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_DISTRIBUZIONE.PREZZOACQUISTOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZOACQUISTO' nella tabella 'RPT_DISTRIBUZIONE' è"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_DISTRIBUZIONE.PREZZOACQUISTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZOVENDITA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_DISTRIBUZIONE.PREZZOVENDITAColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZOVENDITA' nella tabella 'RPT_DISTRIBUZIONE' è "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_DISTRIBUZIONE.PREZZOVENDITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTAEVASA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_DISTRIBUZIONE.QTAEVASAColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QTAEVASA' nella tabella 'RPT_DISTRIBUZIONE' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_DISTRIBUZIONE.QTAEVASAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTARESA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableRPT_DISTRIBUZIONE.QTARESAColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QTARESA' nella tabella 'RPT_DISTRIBUZIONE' è DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_DISTRIBUZIONE.QTARESAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTITOLONull() As Boolean
            Return Me.IsNull(Me.tableRPT_DISTRIBUZIONE.TITOLOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTITOLONull()
            Me(Me.tableRPT_DISTRIBUZIONE.TITOLOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSOTTOTITOLONull() As Boolean
            Return Me.IsNull(Me.tableRPT_DISTRIBUZIONE.SOTTOTITOLOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSOTTOTITOLONull()
            Me(Me.tableRPT_DISTRIBUZIONE.SOTTOTITOLOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBARCODENull() As Boolean
            Return Me.IsNull(Me.tableRPT_DISTRIBUZIONE.BARCODEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBARCODENull()
            Me(Me.tableRPT_DISTRIBUZIONE.BARCODEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBARCODEUSCITANull() As Boolean
            Return Me.IsNull(Me.tableRPT_DISTRIBUZIONE.BARCODEUSCITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBARCODEUSCITANull()
            Me(Me.tableRPT_DISTRIBUZIONE.BARCODEUSCITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZOACQUISTONull() As Boolean
            Return Me.IsNull(Me.tableRPT_DISTRIBUZIONE.PREZZOACQUISTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZOACQUISTONull()
            Me(Me.tableRPT_DISTRIBUZIONE.PREZZOACQUISTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZOVENDITANull() As Boolean
            Return Me.IsNull(Me.tableRPT_DISTRIBUZIONE.PREZZOVENDITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZOVENDITANull()
            Me(Me.tableRPT_DISTRIBUZIONE.PREZZOVENDITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTAEVASANull() As Boolean
            Return Me.IsNull(Me.tableRPT_DISTRIBUZIONE.QTAEVASAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTAEVASANull()
            Me(Me.tableRPT_DISTRIBUZIONE.QTAEVASAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTARESANull() As Boolean
            Return Me.IsNull(Me.tableRPT_DISTRIBUZIONE.QTARESAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTARESANull()
            Me(Me.tableRPT_DISTRIBUZIONE.QTARESAColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class RPT_AGG_TABACCHIRow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_AGG_TABACCHI As RPT_AGG_TABACCHIDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_AGG_TABACCHI = CType(Me.Table,RPT_AGG_TABACCHIDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_AGG_TABACCHI.DATAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DATA' nella tabella 'RPT_AGG_TABACCHI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_AGG_TABACCHI.DATAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODARTFOR() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_AGG_TABACCHI.CODARTFORColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODARTFOR' nella tabella 'RPT_AGG_TABACCHI' è DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_AGG_TABACCHI.CODARTFORColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
