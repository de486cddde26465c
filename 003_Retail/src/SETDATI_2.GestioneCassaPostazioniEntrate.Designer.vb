Option Strict Off
Option Explicit On

Partial Public Class SETDATI_2
            Inherits Global.System.Data.DataSet
            
            Partial Public Class REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIDataTable
                Inherits Global.System.Data.DataTable
                Implements Global.System.Collections.IEnumerable
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Friend Sub New(ByVal table As Global.System.Data.DataTable)
                    MyBase.New
                    Me.TableName = table.TableName
                    If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                        Me.CaseSensitive = table.CaseSensitive
                    End If
                    If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                        Me.Locale = table.Locale
                    End If
                    If (table.Namespace <> table.DataSet.Namespace) Then
                        Me.Namespace = table.Namespace
                    End If
                    Me.Prefix = table.Prefix
                    Me.MinimumCapacity = table.MinimumCapacity
                End Sub
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
                    MyBase.New(info, context)
                    Me.InitVars
                End Sub
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Public ReadOnly Property NOMEPOSColumn() As Global.System.Data.DataColumn
                    Get
                        Return Me.columnNOMEPOS
                    End Get
                End Property
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Public ReadOnly Property NOMEOPColumn() As Global.System.Data.DataColumn
                    Get
                        Return Me.columnNOMEOP
                    End Get
                End Property
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Public ReadOnly Property CODPOSTAZIONEColumn() As Global.System.Data.DataColumn
                    Get
                        Return Me.columnCODPOSTAZIONE
                    End Get
                End Property
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Public ReadOnly Property CODOPERATOREColumn() As Global.System.Data.DataColumn
                    Get
                        Return Me.columnCODOPERATORE
                    End Get
                End Property
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Public ReadOnly Property TOTALEColumn() As Global.System.Data.DataColumn
                    Get
                        Return Me.columnTOTALE
                    End Get
                End Property
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
                 Global.System.ComponentModel.Browsable(false)>  _
                Public ReadOnly Property Count() As Integer
                    Get
                        Return Me.Rows.Count
                    End Get
                End Property
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Public Default ReadOnly Property Item(ByVal index As Integer) As REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIRow
                    Get
                        Return CType(Me.Rows(index),REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIRow)
                    End Get
                End Property
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Public Overloads Sub AddREPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIRow(ByVal row As REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIRow)
                    Me.Rows.Add(row)
                End Sub
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Public Overloads Function AddREPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIRow(ByVal NOMEPOS As String, ByVal NOMEOP As String, ByVal CODPOSTAZIONE As String, ByVal CODOPERATORE As String, ByVal TOTALE As String) As REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIRow
                    Dim rowREPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIRow As REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIRow = CType(Me.NewRow,REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIRow)
                    Dim columnValuesArray() As Object = New Object() {NOMEPOS, NOMEOP, CODPOSTAZIONE, CODOPERATORE, TOTALE}
                    rowREPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIRow.ItemArray = columnValuesArray
                    Me.Rows.Add(rowREPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIRow)
                    Return rowREPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIRow
                End Function
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
                    Return Me.Rows.GetEnumerator
                End Function
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Public Overrides Function Clone() As Global.System.Data.DataTable
                    Dim cln As REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIDataTable = CType(MyBase.Clone,REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIDataTable)
                    cln.InitVars
                    Return cln
                End Function
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
                    Return New REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIDataTable
                End Function
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Friend Sub InitVars()
                    Me.columnNOMEPOS = MyBase.Columns("NOMEPOS")
                    Me.columnNOMEOP = MyBase.Columns("NOMEOP")
                    Me.columnCODPOSTAZIONE = MyBase.Columns("CODPOSTAZIONE")
                    Me.columnCODOPERATORE = MyBase.Columns("CODOPERATORE")
                    Me.columnTOTALE = MyBase.Columns("TOTALE")
                End Sub
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Private Sub InitClass()
                    Me.columnNOMEPOS = New Global.System.Data.DataColumn("NOMEPOS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
                    MyBase.Columns.Add(Me.columnNOMEPOS)
                    Me.columnNOMEOP = New Global.System.Data.DataColumn("NOMEOP", GetType(String), Nothing, Global.System.Data.MappingType.Element)
                    MyBase.Columns.Add(Me.columnNOMEOP)
                    Me.columnCODPOSTAZIONE = New Global.System.Data.DataColumn("CODPOSTAZIONE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
                    MyBase.Columns.Add(Me.columnCODPOSTAZIONE)
                    Me.columnCODOPERATORE = New Global.System.Data.DataColumn("CODOPERATORE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
                    MyBase.Columns.Add(Me.columnCODOPERATORE)
                    Me.columnTOTALE = New Global.System.Data.DataColumn("TOTALE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
                    MyBase.Columns.Add(Me.columnTOTALE)
                End Sub
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Public Function NewREPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIRow() As REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIRow
                    Return CType(Me.NewRow,REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIRow)
                End Function
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
                    Return New REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIRow(builder)
                End Function
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Protected Overrides Function GetRowType() As Global.System.Type
                    Return GetType(REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIRow)
                End Function
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
                    MyBase.OnRowChanged(e)
                    RaiseEvent REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIRowChanged(Me, New REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIRowChangeEvent(CType(e.Row,REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIRow), e.Action))
                End Sub
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
                    MyBase.OnRowChanging(e)
                    RaiseEvent REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIRowChanging(Me, New REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIRowChangeEvent(CType(e.Row,REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIRow), e.Action))
                End Sub
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
                    MyBase.OnRowDeleted(e)
                    RaiseEvent REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIRowDeleted(Me, New REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIRowChangeEvent(CType(e.Row,REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIRow), e.Action))
                End Sub
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
                    MyBase.OnRowDeleting(e)
                    RaiseEvent REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIRowDeleting(Me, New REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIRowChangeEvent(CType(e.Row,REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIRow), e.Action))
                End Sub
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Public Sub RemoveREPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIRow(ByVal row As REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIRow)
                    Me.Rows.Remove(row)
                End Sub
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
                    Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
                    Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
                    Dim ds As SETDATI_2 = New SETDATI_2
                    Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
                    any1.Namespace = "http://www.w3.org/2001/XMLSchema"
                    any1.MinOccurs = New Decimal(0)
                    any1.MaxOccurs = Decimal.MaxValue
                    any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
                    sequence.Items.Add(any1)
                    Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
                    any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
                    any2.MinOccurs = New Decimal(1)
                    any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
                    sequence.Items.Add(any2)
                    Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
                    attribute1.Name = "namespace"
                    attribute1.FixedValue = ds.Namespace
                    type.Attributes.Add(attribute1)
                    Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
                    attribute2.Name = "tableTypeName"
                    attribute2.FixedValue = "REPORT_GESTIONE_CASSA_POSTAZIONI_OPERATORIDataTable"
                    type.Attributes.Add(attribute2)
                    type.Particle = sequence
                    Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
                    If xs.Contains(dsSchema.TargetNamespace) Then
                        Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                        Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
            '''Represents the strongly named DataTable class.
            '''</summary>
            <Global.System.Serializable(),  _
             Global.System.CodeDom.Compiler.GeneratedCode("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
             Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
            Partial Public Class REPORT_GESTIONE_CASSA_ENTRATEDataTable
                Inherits Global.System.Data.DataTable
                Implements Global.System.Collections.IEnumerable
                
                Private columnA As Global.System.Data.DataColumn
                
                Private columnB As Global.System.Data.DataColumn
                
                Private columnC As Global.System.Data.DataColumn
                
                Private columnD As Global.System.Data.DataColumn
                
                Private columnCODPOSTAZIONE As Global.System.Data.DataColumn
                
                Private columnCODOPERATORE As Global.System.Data.DataColumn
                
                Private columnI As Global.System.Data.DataColumn
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Public Sub New()
                    MyBase.New
                    Me.TableName = "REPORT_GESTIONE_CASSA_ENTRATE"
                    Me.BeginInit
                    Me.InitClass
                    Me.EndInit
                End Sub
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Friend Sub New(ByVal table As Global.System.Data.DataTable)
                    MyBase.New
                    Me.TableName = table.TableName
                    If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                        Me.CaseSensitive = table.CaseSensitive
                    End If
                    If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                        Me.Locale = table.Locale
                    End If
                    If (table.Namespace <> table.DataSet.Namespace) Then
                        Me.Namespace = table.Namespace
                    End If
                    Me.Prefix = table.Prefix
                    Me.MinimumCapacity = table.MinimumCapacity
                End Sub
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
                    MyBase.New(info, context)
                    Me.InitVars
                End Sub
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Public ReadOnly Property AColumn() As Global.System.Data.DataColumn
                    Get
                        Return Me.columnA
                    End Get
                End Property
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Public ReadOnly Property BColumn() As Global.System.Data.DataColumn
                    Get
                        Return Me.columnB
                    End Get
                End Property
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Public ReadOnly Property CColumn() As Global.System.Data.DataColumn
                    Get
                        Return Me.columnC
                    End Get
                End Property
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Public ReadOnly Property DColumn() As Global.System.Data.DataColumn
                    Get
                        Return Me.columnD
                    End Get
                End Property
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Public ReadOnly Property CODPOSTAZIONEColumn() As Global.System.Data.DataColumn
                    Get
                        Return Me.columnCODPOSTAZIONE
                    End Get
                End Property
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Public ReadOnly Property CODOPERATOREColumn() As Global.System.Data.DataColumn
                    Get
                        Return Me.columnCODOPERATORE
                    End Get
                End Property
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Public ReadOnly Property IColumn() As Global.System.Data.DataColumn
                    Get
                        Return Me.columnI
                    End Get
                End Property
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
                 Global.System.ComponentModel.Browsable(false)>  _
                Public ReadOnly Property Count() As Integer
                    Get
                        Return Me.Rows.Count
                    End Get
                End Property
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Public Default ReadOnly Property Item(ByVal index As Integer) As REPORT_GESTIONE_CASSA_ENTRATERow
                    Get
                        Return CType(Me.Rows(index),REPORT_GESTIONE_CASSA_ENTRATERow)
                    End Get
                End Property
                
                Public Event REPORT_GESTIONE_CASSA_ENTRATERowChanging As REPORT_GESTIONE_CASSA_ENTRATERowChangeEventHandler
                
                Public Event REPORT_GESTIONE_CASSA_ENTRATERowChanged As REPORT_GESTIONE_CASSA_ENTRATERowChangeEventHandler
                
                Public Event REPORT_GESTIONE_CASSA_ENTRATERowDeleting As REPORT_GESTIONE_CASSA_ENTRATERowChangeEventHandler
                
                Public Event REPORT_GESTIONE_CASSA_ENTRATERowDeleted As REPORT_GESTIONE_CASSA_ENTRATERowChangeEventHandler
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Public Overloads Sub AddREPORT_GESTIONE_CASSA_ENTRATERow(ByVal row As REPORT_GESTIONE_CASSA_ENTRATERow)
                    Me.Rows.Add(row)
                End Sub
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Public Overloads Function AddREPORT_GESTIONE_CASSA_ENTRATERow(ByVal A As String, ByVal B As String, ByVal C As String, ByVal D As String, ByVal CODPOSTAZIONE As String, ByVal CODOPERATORE As String, ByVal I As Integer) As REPORT_GESTIONE_CASSA_ENTRATERow
                    Dim rowREPORT_GESTIONE_CASSA_ENTRATERow As REPORT_GESTIONE_CASSA_ENTRATERow = CType(Me.NewRow,REPORT_GESTIONE_CASSA_ENTRATERow)
                    Dim columnValuesArray() As Object = New Object() {A, B, C, D, CODPOSTAZIONE, CODOPERATORE, I}
                    rowREPORT_GESTIONE_CASSA_ENTRATERow.ItemArray = columnValuesArray
                    Me.Rows.Add(rowREPORT_GESTIONE_CASSA_ENTRATERow)
                    Return rowREPORT_GESTIONE_CASSA_ENTRATERow
                End Function
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
                    Return Me.Rows.GetEnumerator
                End Function
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Public Overrides Function Clone() As Global.System.Data.DataTable
                    Dim cln As REPORT_GESTIONE_CASSA_ENTRATEDataTable = CType(MyBase.Clone,REPORT_GESTIONE_CASSA_ENTRATEDataTable)
                    cln.InitVars
                    Return cln
                End Function
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
                    Return New REPORT_GESTIONE_CASSA_ENTRATEDataTable
                End Function
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Friend Sub InitVars()
                    Me.columnA = MyBase.Columns("A")
                    Me.columnB = MyBase.Columns("B")
                    Me.columnC = MyBase.Columns("C")
                    Me.columnD = MyBase.Columns("D")
                    Me.columnCODPOSTAZIONE = MyBase.Columns("CODPOSTAZIONE")
                    Me.columnCODOPERATORE = MyBase.Columns("CODOPERATORE")
                    Me.columnI = MyBase.Columns("I")
                End Sub
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Private Sub InitClass()
                    Me.columnA = New Global.System.Data.DataColumn("A", GetType(String), Nothing, Global.System.Data.MappingType.Element)
                    MyBase.Columns.Add(Me.columnA)
                    Me.columnB = New Global.System.Data.DataColumn("B", GetType(String), Nothing, Global.System.Data.MappingType.Element)
                    MyBase.Columns.Add(Me.columnB)
                    Me.columnC = New Global.System.Data.DataColumn("C", GetType(String), Nothing, Global.System.Data.MappingType.Element)
                    MyBase.Columns.Add(Me.columnC)
                    Me.columnD = New Global.System.Data.DataColumn("D", GetType(String), Nothing, Global.System.Data.MappingType.Element)
                    MyBase.Columns.Add(Me.columnD)
                    Me.columnCODPOSTAZIONE = New Global.System.Data.DataColumn("CODPOSTAZIONE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
                    MyBase.Columns.Add(Me.columnCODPOSTAZIONE)
                    Me.columnCODOPERATORE = New Global.System.Data.DataColumn("CODOPERATORE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
                    MyBase.Columns.Add(Me.columnCODOPERATORE)
                    Me.columnI = New Global.System.Data.DataColumn("I", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
                    MyBase.Columns.Add(Me.columnI)
                End Sub
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Public Function NewREPORT_GESTIONE_CASSA_ENTRATERow() As REPORT_GESTIONE_CASSA_ENTRATERow
                    Return CType(Me.NewRow,REPORT_GESTIONE_CASSA_ENTRATERow)
                End Function
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
                    Return New REPORT_GESTIONE_CASSA_ENTRATERow(builder)
                End Function
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Protected Overrides Function GetRowType() As Global.System.Type
                    Return GetType(REPORT_GESTIONE_CASSA_ENTRATERow)
                End Function
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
                    MyBase.OnRowChanged(e)
                    RaiseEvent REPORT_GESTIONE_CASSA_ENTRATERowChanged(Me, New REPORT_GESTIONE_CASSA_ENTRATERowChangeEvent(CType(e.Row,REPORT_GESTIONE_CASSA_ENTRATERow), e.Action))
                End Sub
                
                <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
                Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
                    MyBase.OnRowChanging(e)
                    RaiseEvent REPORT_GESTIONE_CASSA_ENTRATERowChanging(Me, New REPORT_GESTIONE_CASSA_ENTRATERowChangeEvent(CType(e.Row,REPORT_GESTIONE_CASSA_ENTRATERow), e.Action))
                End Sub
                
            End Class
            
End Class
