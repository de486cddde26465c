Option Strict Off
Option Explicit On

Partial Public Class SETDATI_2
    Inherits Global.System.Data.DataSet
    
    Partial Public Class REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGODataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnA As Global.System.Data.DataColumn
        
        Private columnB As Global.System.Data.DataColumn
        
        Private columnC As Global.System.Data.DataColumn
        
        Private columnD As Global.System.Data.DataColumn
        
        Private columnI As Global.System.Data.DataColumn
        
        Public Event REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORowChanging As REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORowChangeEventHandler
        
        Public Event REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORowChanged As REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORowChangeEventHandler
        
        Public Event REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORowDeleting As REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORowChangeEventHandler
        
        Public Event REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORowDeleted As REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddREPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORow(ByVal row As REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddREPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORow(ByVal A As String, ByVal B As String, ByVal C As String, ByVal D As String, ByVal I As Integer) As REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORow
            Dim rowREPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORow As REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORow = CType(Me.NewRow,REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORow)
            Dim columnValuesArray() As Object = New Object() {A, B, C, D, I}
            rowREPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORow.ItemArray = columnValuesArray
            Me.Rows.Add(rowREPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORow)
            Return rowREPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGODataTable = CType(MyBase.Clone,REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGODataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGODataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnA = MyBase.Columns("A")
            Me.columnB = MyBase.Columns("B")
            Me.columnC = MyBase.Columns("C")
            Me.columnD = MyBase.Columns("D")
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
            Me.columnI = New Global.System.Data.DataColumn("I", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnI)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewREPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORow() As REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORow
            Return CType(Me.NewRow,REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORowChangedEvent) Is Nothing) Then
                RaiseEvent REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORowChanged(Me, New REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORowChangeEvent(CType(e.Row,REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORowChangingEvent) Is Nothing) Then
                RaiseEvent REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORowChanging(Me, New REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORowChangeEvent(CType(e.Row,REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORowDeletedEvent) Is Nothing) Then
                RaiseEvent REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORowDeleted(Me, New REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORowChangeEvent(CType(e.Row,REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORowDeletingEvent) Is Nothing) Then
                RaiseEvent REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORowDeleting(Me, New REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORowChangeEvent(CType(e.Row,REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveREPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORow(ByVal row As REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORow)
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
            attribute2.FixedValue = "REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGODataTable"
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
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class REPORT_GESTIONE_CASSA_USCITE_RIEPILOGODataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnA As Global.System.Data.DataColumn
        
        Private columnB As Global.System.Data.DataColumn
        
        Private columnC As Global.System.Data.DataColumn
        
        Private columnD As Global.System.Data.DataColumn
        
        Private columnI As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "REPORT_GESTIONE_CASSA_USCITE_RIEPILOGO"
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As REPORT_GESTIONE_CASSA_USCITE_RIEPILOGORow
            Get
                Return CType(Me.Rows(index),REPORT_GESTIONE_CASSA_USCITE_RIEPILOGORow)
            End Get
        End Property
        
        Public Event REPORT_GESTIONE_CASSA_USCITE_RIEPILOGORowChanging As REPORT_GESTIONE_CASSA_USCITE_RIEPILOGORowChangeEventHandler
        
        Public Event REPORT_GESTIONE_CASSA_USCITE_RIEPILOGORowChanged As REPORT_GESTIONE_CASSA_USCITE_RIEPILOGORowChangeEventHandler
        
        Public Event REPORT_GESTIONE_CASSA_USCITE_RIEPILOGORowDeleting As REPORT_GESTIONE_CASSA_USCITE_RIEPILOGORowChangeEventHandler
        
        Public Event REPORT_GESTIONE_CASSA_USCITE_RIEPILOGORowDeleted As REPORT_GESTIONE_CASSA_USCITE_RIEPILOGORowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddREPORT_GESTIONE_CASSA_USCITE_RIEPILOGORow(ByVal row As REPORT_GESTIONE_CASSA_USCITE_RIEPILOGORow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddREPORT_GESTIONE_CASSA_USCITE_RIEPILOGORow(ByVal A As String, ByVal B As String, ByVal C As String, ByVal D As String, ByVal I As Integer) As REPORT_GESTIONE_CASSA_USCITE_RIEPILOGORow
            Dim rowREPORT_GESTIONE_CASSA_USCITE_RIEPILOGORow As REPORT_GESTIONE_CASSA_USCITE_RIEPILOGORow = CType(Me.NewRow,REPORT_GESTIONE_CASSA_USCITE_RIEPILOGORow)
            Dim columnValuesArray() As Object = New Object() {A, B, C, D, I}
            rowREPORT_GESTIONE_CASSA_USCITE_RIEPILOGORow.ItemArray = columnValuesArray
            Me.Rows.Add(rowREPORT_GESTIONE_CASSA_USCITE_RIEPILOGORow)
            Return rowREPORT_GESTIONE_CASSA_USCITE_RIEPILOGORow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As REPORT_GESTIONE_CASSA_USCITE_RIEPILOGODataTable = CType(MyBase.Clone,REPORT_GESTIONE_CASSA_USCITE_RIEPILOGODataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New REPORT_GESTIONE_CASSA_USCITE_RIEPILOGODataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnA = MyBase.Columns("A")
            Me.columnB = MyBase.Columns("B")
            Me.columnC = MyBase.Columns("C")
            Me.columnD = MyBase.Columns("D")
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
            Me.columnI = New Global.System.Data.DataColumn("I", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnI)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewREPORT_GESTIONE_CASSA_USCITE_RIEPILOGORow() As REPORT_GESTIONE_CASSA_USCITE_RIEPILOGORow
            Return CType(Me.NewRow,REPORT_GESTIONE_CASSA_USCITE_RIEPILOGORow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New REPORT_GESTIONE_CASSA_USCITE_RIEPILOGORow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(REPORT_GESTIONE_CASSA_USCITE_RIEPILOGORow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.REPORT_GESTIONE_CASSA_USCITE_RIEPILOGORowChangedEvent) Is Nothing) Then
                RaiseEvent REPORT_GESTIONE_CASSA_USCITE_RIEPILOGORowChanged(Me, New REPORT_GESTIONE_CASSA_USCITE_RIEPILOGORowChangeEvent(CType(e.Row,REPORT_GESTIONE_CASSA_USCITE_RIEPILOGORow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.REPORT_GESTIONE_CASSA_USCITE_RIEPILOGORowChangingEvent) Is Nothing) Then
                RaiseEvent REPORT_GESTIONE_CASSA_USCITE_RIEPILOGORowChanging(Me, New REPORT_GESTIONE_CASSA_USCITE_RIEPILOGORowChangeEvent(CType(e.Row,REPORT_GESTIONE_CASSA_USCITE_RIEPILOGORow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.REPORT_GESTIONE_CASSA_USCITE_RIEPILOGORowDeletedEvent) Is Nothing) Then
                RaiseEvent REPORT_GESTIONE_CASSA_USCITE_RIEPILOGORowDeleted(Me, New REPORT_GESTIONE_CASSA_USCITE_RIEPILOGORowChangeEvent(CType(e.Row,REPORT_GESTIONE_CASSA_USCITE_RIEPILOGORow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.REPORT_GESTIONE_CASSA_USCITE_RIEPILOGORowDeletingEvent) Is Nothing) Then
                RaiseEvent REPORT_GESTIONE_CASSA_USCITE_RIEPILOGORowDeleting(Me, New REPORT_GESTIONE_CASSA_USCITE_RIEPILOGORowChangeEvent(CType(e.Row,REPORT_GESTIONE_CASSA_USCITE_RIEPILOGORow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveREPORT_GESTIONE_CASSA_USCITE_RIEPILOGORow(ByVal row As REPORT_GESTIONE_CASSA_USCITE_RIEPILOGORow)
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
            attribute2.FixedValue = "REPORT_GESTIONE_CASSA_USCITE_RIEPILOGODataTable"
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
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class REPORT_SCONTI_MAGGIORAZIONIDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnAZIENDA As Global.System.Data.DataColumn
        
        Private columnSCS As Global.System.Data.DataColumn
        
        Private columnMGS As Global.System.Data.DataColumn
        
        Private columnSCT As Global.System.Data.DataColumn
        
        Private columnMGT As Global.System.Data.DataColumn
        
        Private columnOMG As Global.System.Data.DataColumn
        
        Private columnSPC As Global.System.Data.DataColumn
        
        Private columnTOTSC As Global.System.Data.DataColumn
        
        Private columnTOTOMG As Global.System.Data.DataColumn
        
        Private columnTOTMG As Global.System.Data.DataColumn
        
        Private columnPOSTAZIONE As Global.System.Data.DataColumn
        
        Public Event REPORT_SCONTI_MAGGIORAZIONIRowChanging As REPORT_SCONTI_MAGGIORAZIONIRowChangeEventHandler
        
        Public Event REPORT_SCONTI_MAGGIORAZIONIRowChanged As REPORT_SCONTI_MAGGIORAZIONIRowChangeEventHandler
        
        Public Event REPORT_SCONTI_MAGGIORAZIONIRowDeleting As REPORT_SCONTI_MAGGIORAZIONIRowChangeEventHandler
        
        Public Event REPORT_SCONTI_MAGGIORAZIONIRowDeleted As REPORT_SCONTI_MAGGIORAZIONIRowChangeEventHandler
        
    End Class
    
End Class
