Partial Public Class SETDATI
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RPT_NEW_ORDINI_REPORT_U88_DATA_FAXRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R23() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R23Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R23' nella tabella 'RPT_NEW_ORDINI_REPORT_U88_DATA_FAX' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R23Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R13() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R13Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R13' nella tabella 'RPT_NEW_ORDINI_REPORT_U88_DATA_FAX' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R14() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R14Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R14' nella tabella 'RPT_NEW_ORDINI_REPORT_U88_DATA_FAX' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R14Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R15() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R15Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R15' nella tabella 'RPT_NEW_ORDINI_REPORT_U88_DATA_FAX' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R15Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R16() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R16Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R16' nella tabella 'RPT_NEW_ORDINI_REPORT_U88_DATA_FAX' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R17() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R17Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R17' nella tabella 'RPT_NEW_ORDINI_REPORT_U88_DATA_FAX' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R17Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R18() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R18Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R18' nella tabella 'RPT_NEW_ORDINI_REPORT_U88_DATA_FAX' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R18Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R19() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R19Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R19' nella tabella 'RPT_NEW_ORDINI_REPORT_U88_DATA_FAX' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R19Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R20() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R20Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R20' nella tabella 'RPT_NEW_ORDINI_REPORT_U88_DATA_FAX' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R20Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R21() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R21Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R21' nella tabella 'RPT_NEW_ORDINI_REPORT_U88_DATA_FAX' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R21Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property R22() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R22Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R22' nella tabella 'RPT_NEW_ORDINI_REPORT_U88_DATA_FAX' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R22Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR01Null() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R01Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR01Null()
            Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R01Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR24Null() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R24Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR24Null()
            Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R24Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR02Null() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R02Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR02Null()
            Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R02Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR03Null() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R03Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR03Null()
            Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R03Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR04Null() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R04Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR04Null()
            Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R04Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR05Null() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R05Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR05Null()
            Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R05Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR06Null() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R06Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR06Null()
            Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R06Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR07Null() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R07Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR07Null()
            Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R07Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR08Null() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R08Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR08Null()
            Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R08Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR09Null() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R09Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR09Null()
            Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R09Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR10Null() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R10Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR10Null()
            Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R10Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR11Null() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R11Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR11Null()
            Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R11Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR12Null() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R12Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR12Null()
            Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R12Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR23Null() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R23Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR23Null()
            Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R23Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR13Null() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R13Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR13Null()
            Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R13Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR14Null() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R14Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR14Null()
            Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R14Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR15Null() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R15Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR15Null()
            Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R15Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR16Null() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R16Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR16Null()
            Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R16Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR17Null() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R17Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR17Null()
            Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R17Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR18Null() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R18Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR18Null()
            Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R18Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR19Null() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R19Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR19Null()
            Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R19Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR20Null() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R20Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR20Null()
            Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R20Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR21Null() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R21Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR21Null()
            Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R21Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsR22Null() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R22Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetR22Null()
            Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R22Column) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_NEW_ORDINI_NOTERow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_NEW_ORDINI_NOTE As RPT_NEW_ORDINI_NOTEDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_NEW_ORDINI_NOTE = CType(Me.Table,RPT_NEW_ORDINI_NOTEDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_NOTE.DESCRIZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DESCRIZIONE' nella tabella 'RPT_NEW_ORDINI_NOTE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_NOTE.DESCRIZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VALORE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_NOTE.VALOREColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'VALORE' nella tabella 'RPT_NEW_ORDINI_NOTE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_NOTE.VALOREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIZIONENull() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_NOTE.DESCRIZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIZIONENull()
            Me(Me.tableRPT_NEW_ORDINI_NOTE.DESCRIZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVALORENull() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_NOTE.VALOREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVALORENull()
            Me(Me.tableRPT_NEW_ORDINI_NOTE.VALOREColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_NEW_ORDINI_BUGSRow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_NEW_ORDINI_BUGS As RPT_NEW_ORDINI_BUGSDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_NEW_ORDINI_BUGS = CType(Me.Table,RPT_NEW_ORDINI_BUGSDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TESTO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_BUGS.TESTOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TESTO' nella tabella 'RPT_NEW_ORDINI_BUGS' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_BUGS.TESTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTESTONull() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_BUGS.TESTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTESTONull()
            Me(Me.tableRPT_NEW_ORDINI_BUGS.TESTOColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class RPT_NEW_ORDINI_EASYRow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_NEW_ORDINI_EASY As RPT_NEW_ORDINI_EASYDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_NEW_ORDINI_EASY = CType(Me.Table,RPT_NEW_ORDINI_EASYDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property codProdottoFornitore() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_EASY.codProdottoFornitoreColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'codProdottoFornitore' nella tabella 'RPT_NEW_ORDINI_EASY' è"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_EASY.codProdottoFornitoreColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_EASY.DESCRIZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'descrizione' nella tabella 'RPT_NEW_ORDINI_EASY' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_EASY.DESCRIZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTARIC() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_EASY.QTARICColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'qtaRic' nella tabella 'RPT_NEW_ORDINI_EASY' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_EASY.QTARICColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTAARR() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_EASY.QTAARRColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'qtaArr' nella tabella 'RPT_NEW_ORDINI_EASY' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_EASY.QTAARRColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property differenza() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_EASY.differenzaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'differenza' nella tabella 'RPT_NEW_ORDINI_EASY' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_EASY.differenzaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscodProdottoFornitoreNull() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_EASY.codProdottoFornitoreColumn)
        End Function
        
    End Class
    
End Class
