Partial Public Class SETDATI_2
    Inherits Global.System.Data.DataSet
    
    Partial Public Class FATTURADIFF_RAGGRUPPATADataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New FATTURADIFF_RAGGRUPPATARow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(FATTURADIFF_RAGGRUPPATARow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.FATTURADIFF_RAGGRUPPATARowChangedEvent) Is Nothing) Then
                RaiseEvent FATTURADIFF_RAGGRUPPATARowChanged(Me, New FATTURADIFF_RAGGRUPPATARowChangeEvent(CType(e.Row,FATTURADIFF_RAGGRUPPATARow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.FATTURADIFF_RAGGRUPPATARowChangingEvent) Is Nothing) Then
                RaiseEvent FATTURADIFF_RAGGRUPPATARowChanging(Me, New FATTURADIFF_RAGGRUPPATARowChangeEvent(CType(e.Row,FATTURADIFF_RAGGRUPPATARow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.FATTURADIFF_RAGGRUPPATARowDeletedEvent) Is Nothing) Then
                RaiseEvent FATTURADIFF_RAGGRUPPATARowDeleted(Me, New FATTURADIFF_RAGGRUPPATARowChangeEvent(CType(e.Row,FATTURADIFF_RAGGRUPPATARow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.FATTURADIFF_RAGGRUPPATARowDeletingEvent) Is Nothing) Then
                RaiseEvent FATTURADIFF_RAGGRUPPATARowDeleting(Me, New FATTURADIFF_RAGGRUPPATARowChangeEvent(CType(e.Row,FATTURADIFF_RAGGRUPPATARow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveFATTURADIFF_RAGGRUPPATARow(ByVal row As FATTURADIFF_RAGGRUPPATARow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As SETDATI_2 = New SETDATI_2()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "FATTURADIFF_RAGGRUPPATADataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIRow
        Inherits Global.System.Data.DataRow
        
        Private tableREPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORI As REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableREPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORI = CType(Me.Table,REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NOMEPOS() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORI.NOMEPOSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'NOMEPOS' nella tabella 'REPORT_GESTIONE_CASSA_POSTAZIONI_OPERA"& _ 
                            "TORI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORI.NOMEPOSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NOMEOP() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORI.NOMEOPColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'NOMEOP' nella tabella 'REPORT_GESTIONE_CASSA_POSTAZIONI_OPERA"& _ 
                            "TORI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORI.NOMEOPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODPOSTAZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORI.CODPOSTAZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODPOSTAZIONE' nella tabella 'REPORT_GESTIONE_CASSA_POSTAZIONI"& _ 
                            "_OPERATORI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORI.CODPOSTAZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODOPERATORE() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORI.CODOPERATOREColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODOPERATORE' nella tabella 'REPORT_GESTIONE_CASSA_POSTAZIONI_"& _ 
                            "OPERATORI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORI.CODOPERATOREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTALE() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORI.TOTALEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTALE' nella tabella 'REPORT_GESTIONE_CASSA_POSTAZIONI_OPERAT"& _ 
                            "ORI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORI.TOTALEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNOMEPOSNull() As Boolean
            Return Me.IsNull(Me.tableREPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORI.NOMEPOSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNOMEPOSNull()
            Me(Me.tableREPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORI.NOMEPOSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNOMEOPNull() As Boolean
            Return Me.IsNull(Me.tableREPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORI.NOMEOPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNOMEOPNull()
            Me(Me.tableREPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORI.NOMEOPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODPOSTAZIONENull() As Boolean
            Return Me.IsNull(Me.tableREPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORI.CODPOSTAZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODPOSTAZIONENull()
            Me(Me.tableREPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORI.CODPOSTAZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODOPERATORENull() As Boolean
            Return Me.IsNull(Me.tableREPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORI.CODOPERATOREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODOPERATORENull()
            Me(Me.tableREPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORI.CODOPERATOREColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTALENull() As Boolean
            Return Me.IsNull(Me.tableREPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORI.TOTALEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTALENull()
            Me(Me.tableREPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORI.TOTALEColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class REPORT_GESTIONE_CASSA_ENTRATERow
        Inherits Global.System.Data.DataRow
        
        Private tableREPORT_GESTIONE_CASSA_ENTRATE As REPORT_GESTIONE_CASSA_ENTRATEDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableREPORT_GESTIONE_CASSA_ENTRATE = CType(Me.Table,REPORT_GESTIONE_CASSA_ENTRATEDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property A() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_GESTIONE_CASSA_ENTRATE.AColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'A' nella tabella 'REPORT_GESTIONE_CASSA_ENTRATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_GESTIONE_CASSA_ENTRATE.AColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property B() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_GESTIONE_CASSA_ENTRATE.BColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'B' nella tabella 'REPORT_GESTIONE_CASSA_ENTRATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_GESTIONE_CASSA_ENTRATE.BColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_GESTIONE_CASSA_ENTRATE.CColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'C' nella tabella 'REPORT_GESTIONE_CASSA_ENTRATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_GESTIONE_CASSA_ENTRATE.CColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property D() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_GESTIONE_CASSA_ENTRATE.DColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'D' nella tabella 'REPORT_GESTIONE_CASSA_ENTRATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_GESTIONE_CASSA_ENTRATE.DColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODPOSTAZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_GESTIONE_CASSA_ENTRATE.CODPOSTAZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODPOSTAZIONE' nella tabella 'REPORT_GESTIONE_CASSA_ENTRATE' è DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_GESTIONE_CASSA_ENTRATE.CODPOSTAZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODOPERATORE() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_GESTIONE_CASSA_ENTRATE.CODOPERATOREColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODOPERATORE' nella tabella 'REPORT_GESTIONE_CASSA_ENTRATE' è "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_GESTIONE_CASSA_ENTRATE.CODOPERATOREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property I() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_GESTIONE_CASSA_ENTRATE.IColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'I' nella tabella 'REPORT_GESTIONE_CASSA_ENTRATE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_GESTIONE_CASSA_ENTRATE.IColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsANull() As Boolean
            Return Me.IsNull(Me.tableREPORT_GESTIONE_CASSA_ENTRATE.AColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetANull()
            Me(Me.tableREPORT_GESTIONE_CASSA_ENTRATE.AColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBNull() As Boolean
            Return Me.IsNull(Me.tableREPORT_GESTIONE_CASSA_ENTRATE.BColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBNull()
            Me(Me.tableREPORT_GESTIONE_CASSA_ENTRATE.BColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCNull() As Boolean
            Return Me.IsNull(Me.tableREPORT_GESTIONE_CASSA_ENTRATE.CColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCNull()
            Me(Me.tableREPORT_GESTIONE_CASSA_ENTRATE.CColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDNull() As Boolean
            Return Me.IsNull(Me.tableREPORT_GESTIONE_CASSA_ENTRATE.DColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDNull()
            Me(Me.tableREPORT_GESTIONE_CASSA_ENTRATE.DColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODPOSTAZIONENull() As Boolean
            Return Me.IsNull(Me.tableREPORT_GESTIONE_CASSA_ENTRATE.CODPOSTAZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODPOSTAZIONENull()
            Me(Me.tableREPORT_GESTIONE_CASSA_ENTRATE.CODPOSTAZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODOPERATORENull() As Boolean
            Return Me.IsNull(Me.tableREPORT_GESTIONE_CASSA_ENTRATE.CODOPERATOREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODOPERATORENull()
            Me(Me.tableREPORT_GESTIONE_CASSA_ENTRATE.CODOPERATOREColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsINull() As Boolean
            Return Me.IsNull(Me.tableREPORT_GESTIONE_CASSA_ENTRATE.IColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetINull()
            Me(Me.tableREPORT_GESTIONE_CASSA_ENTRATE.IColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class REPORT_GESTIONE_CASSA_USCITERow
        Inherits Global.System.Data.DataRow
        
        Private tableREPORT_GESTIONE_CASSA_USCITE As REPORT_GESTIONE_CASSA_USCITEDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableREPORT_GESTIONE_CASSA_USCITE = CType(Me.Table,REPORT_GESTIONE_CASSA_USCITEDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property A() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_GESTIONE_CASSA_USCITE.AColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'A' nella tabella 'REPORT_GESTIONE_CASSA_USCITE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_GESTIONE_CASSA_USCITE.AColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property B() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_GESTIONE_CASSA_USCITE.BColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'B' nella tabella 'REPORT_GESTIONE_CASSA_USCITE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_GESTIONE_CASSA_USCITE.BColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property C() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_GESTIONE_CASSA_USCITE.CColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'C' nella tabella 'REPORT_GESTIONE_CASSA_USCITE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_GESTIONE_CASSA_USCITE.CColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property D() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_GESTIONE_CASSA_USCITE.DColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'D' nella tabella 'REPORT_GESTIONE_CASSA_USCITE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_GESTIONE_CASSA_USCITE.DColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODPOSTAZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_GESTIONE_CASSA_USCITE.CODPOSTAZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODPOSTAZIONE' nella tabella 'REPORT_GESTIONE_CASSA_USCITE' è"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_GESTIONE_CASSA_USCITE.CODPOSTAZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODOPERATORE() As String
            Get
                Try 
                    Return CType(Me(Me.tableREPORT_GESTIONE_CASSA_USCITE.CODOPERATOREColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODOPERATORE' nella tabella 'REPORT_GESTIONE_CASSA_USCITE' è "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableREPORT_GESTIONE_CASSA_USCITE.CODOPERATOREColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
