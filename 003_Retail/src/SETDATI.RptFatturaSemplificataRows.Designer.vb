Partial Public Class SETDATI
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RPT_ATT_EMESSIDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnCODARTICOLO As Global.System.Data.DataColumn
        
        Private columnDESCRIZIONE As Global.System.Data.DataColumn
        
        Private columnQUANTITA As Global.System.Data.DataColumn
        
        Private columnUNITA As Global.System.Data.DataColumn
        
        Private columnPREZZO As Global.System.Data.DataColumn
        
        Private columnVARIAZIONE As Global.System.Data.DataColumn
        
        Private columnRIGO As Global.System.Data.DataColumn
        
        Private columnPIVA As Global.System.Data.DataColumn
        
        Public Event RPT_ATT_EMESSIRowChanged As RPT_ATT_EMESSIRowChangeEventHandler
        
        Public Event RPT_ATT_EMESSIRowDeleting As RPT_ATT_EMESSIRowChangeEventHandler
        
        Public Event RPT_ATT_EMESSIRowDeleted As RPT_ATT_EMESSIRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddRPT_ATT_EMESSIRow(ByVal row As RPT_ATT_EMESSIRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddRPT_ATT_EMESSIRow(ByVal CODARTICOLO As String, ByVal DESCRIZIONE As String, ByVal QUANTITA As Double, ByVal UNITA As String, ByVal PREZZO As Double, ByVal VARIAZIONE As Double, ByVal RIGO As Double, ByVal PIVA As Double) As RPT_ATT_EMESSIRow
            Dim rowRPT_ATT_EMESSIRow As RPT_ATT_EMESSIRow = CType(Me.NewRow,RPT_ATT_EMESSIRow)
            Dim columnValuesArray() As Object = New Object() {CODARTICOLO, DESCRIZIONE, QUANTITA, UNITA, PREZZO, VARIAZIONE, RIGO, PIVA}
            rowRPT_ATT_EMESSIRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowRPT_ATT_EMESSIRow)
            Return rowRPT_ATT_EMESSIRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RPT_ATT_EMESSIDataTable = CType(MyBase.Clone,RPT_ATT_EMESSIDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RPT_ATT_EMESSIDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnCODARTICOLO = MyBase.Columns("CODARTICOLO")
            Me.columnDESCRIZIONE = MyBase.Columns("DESCRIZIONE")
            Me.columnQUANTITA = MyBase.Columns("QUANTITA")
            Me.columnUNITA = MyBase.Columns("UNITA")
            Me.columnPREZZO = MyBase.Columns("PREZZO")
            Me.columnVARIAZIONE = MyBase.Columns("VARIAZIONE")
            Me.columnRIGO = MyBase.Columns("RIGO")
            Me.columnPIVA = MyBase.Columns("PIVA")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnCODARTICOLO = New Global.System.Data.DataColumn("CODARTICOLO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODARTICOLO)
            Me.columnDESCRIZIONE = New Global.System.Data.DataColumn("DESCRIZIONE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIZIONE)
            Me.columnQUANTITA = New Global.System.Data.DataColumn("QUANTITA", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQUANTITA)
            Me.columnUNITA = New Global.System.Data.DataColumn("UNITA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUNITA)
            Me.columnPREZZO = New Global.System.Data.DataColumn("PREZZO", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPREZZO)
            Me.columnVARIAZIONE = New Global.System.Data.DataColumn("VARIAZIONE", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVARIAZIONE)
            Me.columnRIGO = New Global.System.Data.DataColumn("RIGO", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRIGO)
            Me.columnPIVA = New Global.System.Data.DataColumn("PIVA", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPIVA)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewRPT_ATT_EMESSIRow() As RPT_ATT_EMESSIRow
            Return CType(Me.NewRow,RPT_ATT_EMESSIRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RPT_ATT_EMESSIRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RPT_ATT_EMESSIRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.RPT_ATT_EMESSIRowChangedEvent) Is Nothing) Then
                RaiseEvent RPT_ATT_EMESSIRowChanged(Me, New RPT_ATT_EMESSIRowChangeEvent(CType(e.Row,RPT_ATT_EMESSIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.RPT_ATT_EMESSIRowChangingEvent) Is Nothing) Then
                RaiseEvent RPT_ATT_EMESSIRowChanging(Me, New RPT_ATT_EMESSIRowChangeEvent(CType(e.Row,RPT_ATT_EMESSIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.RPT_ATT_EMESSIRowDeletedEvent) Is Nothing) Then
                RaiseEvent RPT_ATT_EMESSIRowDeleted(Me, New RPT_ATT_EMESSIRowChangeEvent(CType(e.Row,RPT_ATT_EMESSIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.RPT_ATT_EMESSIRowDeletingEvent) Is Nothing) Then
                RaiseEvent RPT_ATT_EMESSIRowDeleting(Me, New RPT_ATT_EMESSIRowChangeEvent(CType(e.Row,RPT_ATT_EMESSIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveRPT_ATT_EMESSIRow(ByVal row As RPT_ATT_EMESSIRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As SETDATI = New SETDATI()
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
            attribute2.FixedValue = "RPT_ATT_EMESSIDataTable"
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
    Public Class RPT_FATTURASEMPLIFICATARow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_FATTURASEMPLIFICATA As RPT_FATTURASEMPLIFICATADataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_FATTURASEMPLIFICATA = CType(Me.Table,RPT_FATTURASEMPLIFICATADataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODICE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FATTURASEMPLIFICATA.CODICEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODICE' nella tabella 'RPT_FATTURASEMPLIFICATA' è DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FATTURASEMPLIFICATA.CODICEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FATTURASEMPLIFICATA.DESCRIZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DESCRIZIONE' nella tabella 'RPT_FATTURASEMPLIFICATA'"& _ 
                            " è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FATTURASEMPLIFICATA.DESCRIZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QUANTITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FATTURASEMPLIFICATA.QUANTITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QUANTITA' nella tabella 'RPT_FATTURASEMPLIFICATA' è D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FATTURASEMPLIFICATA.QUANTITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UDM() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FATTURASEMPLIFICATA.UDMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'UDM' nella tabella 'RPT_FATTURASEMPLIFICATA' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FATTURASEMPLIFICATA.UDMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREUNI() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FATTURASEMPLIFICATA.PREUNIColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREUNI' nella tabella 'RPT_FATTURASEMPLIFICATA' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FATTURASEMPLIFICATA.PREUNIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VARRIGO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FATTURASEMPLIFICATA.VARRIGOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'VARRIGO' nella tabella 'RPT_FATTURASEMPLIFICATA' è DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FATTURASEMPLIFICATA.VARRIGOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTRIGO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FATTURASEMPLIFICATA.TOTRIGOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTRIGO' nella tabella 'RPT_FATTURASEMPLIFICATA' è DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FATTURASEMPLIFICATA.TOTRIGOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IVA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FATTURASEMPLIFICATA.IVAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'IVA' nella tabella 'RPT_FATTURASEMPLIFICATA' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FATTURASEMPLIFICATA.IVAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NOTE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FATTURASEMPLIFICATA.NOTEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'NOTE' nella tabella 'RPT_FATTURASEMPLIFICATA' è DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FATTURASEMPLIFICATA.NOTEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODICENull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTURASEMPLIFICATA.CODICEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODICENull()
            Me(Me.tableRPT_FATTURASEMPLIFICATA.CODICEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIZIONENull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTURASEMPLIFICATA.DESCRIZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIZIONENull()
            Me(Me.tableRPT_FATTURASEMPLIFICATA.DESCRIZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQUANTITANull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTURASEMPLIFICATA.QUANTITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQUANTITANull()
            Me(Me.tableRPT_FATTURASEMPLIFICATA.QUANTITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUDMNull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTURASEMPLIFICATA.UDMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUDMNull()
            Me(Me.tableRPT_FATTURASEMPLIFICATA.UDMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREUNINull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTURASEMPLIFICATA.PREUNIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREUNINull()
            Me(Me.tableRPT_FATTURASEMPLIFICATA.PREUNIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVARRIGONull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTURASEMPLIFICATA.VARRIGOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVARRIGONull()
            Me(Me.tableRPT_FATTURASEMPLIFICATA.VARRIGOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTRIGONull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTURASEMPLIFICATA.TOTRIGOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTRIGONull()
            Me(Me.tableRPT_FATTURASEMPLIFICATA.TOTRIGOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIVANull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTURASEMPLIFICATA.IVAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIVANull()
            Me(Me.tableRPT_FATTURASEMPLIFICATA.IVAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNOTENull() As Boolean
            Return Me.IsNull(Me.tableRPT_FATTURASEMPLIFICATA.NOTEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNOTENull()
            Me(Me.tableRPT_FATTURASEMPLIFICATA.NOTEColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class RPT_FATTURADETTAGLIATARow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_FATTURADETTAGLIATA As RPT_FATTURADETTAGLIATADataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_FATTURADETTAGLIATA = CType(Me.Table,RPT_FATTURADETTAGLIATADataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODICE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FATTURADETTAGLIATA.CODICEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODICE' nella tabella 'RPT_FATTURADETTAGLIATA' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FATTURADETTAGLIATA.CODICEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FATTURADETTAGLIATA.DESCRIZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DESCRIZIONE' nella tabella 'RPT_FATTURADETTAGLIATA' "& _ 
                            "è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FATTURADETTAGLIATA.DESCRIZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QUANTITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FATTURADETTAGLIATA.QUANTITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QUANTITA' nella tabella 'RPT_FATTURADETTAGLIATA' è D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FATTURADETTAGLIATA.QUANTITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UDM() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FATTURADETTAGLIATA.UDMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'UDM' nella tabella 'RPT_FATTURADETTAGLIATA' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FATTURADETTAGLIATA.UDMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREUNI() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FATTURADETTAGLIATA.PREUNIColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREUNI' nella tabella 'RPT_FATTURADETTAGLIATA' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FATTURADETTAGLIATA.PREUNIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VARRIGO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FATTURADETTAGLIATA.VARRIGOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'VARRIGO' nella tabella 'RPT_FATTURADETTAGLIATA' è DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FATTURADETTAGLIATA.VARRIGOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTRIGO() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_FATTURADETTAGLIATA.TOTRIGOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTRIGO' nella tabella 'RPT_FATTURADETTAGLIATA' è DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_FATTURADETTAGLIATA.TOTRIGOColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
