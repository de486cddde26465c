' SETDATI_2 is a typed DataSet whose nested DataTable classes expose their columns, rows and row
' events through strongly typed members. Each table builds its columns in InitClass when
' constructed, and rebinds its cached column fields by name in InitVars after cloning or
' deserialization. The base DataTable row notifications are forwarded as typed events carrying the
' typed row. GetTypedTableSchema describes a table for XML serialization: it adds the containing
' dataset's schema to the caller's schema set unless a copy that compares equal byte by byte is
' already there.
Partial Public Class SETDATI_2
    Inherits DataSet

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class REPORT_GESTIONE_CASSA_ENTRATEDataTable
        Inherits DataTable

        '''<summary>
        '''Called after a row has been deleted.
        '''</summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            ' The base call runs first, so DataTable's own RowDeleted handlers see the deletion
            ' before any typed handler does.
            MyBase.OnRowDeleted(e)
            ' The event's backing field is Nothing while no handler is attached, so no event
            ' object is built in that case. When a handler is attached, the CType cast assumes
            ' e.Row is a REPORT_GESTIONE_CASSA_ENTRATERow.
            If (Not (Me.REPORT_GESTIONE_CASSA_ENTRATERowDeletedEvent) Is Nothing) Then
                RaiseEvent REPORT_GESTIONE_CASSA_ENTRATERowDeleted(Me, New REPORT_GESTIONE_CASSA_ENTRATERowChangeEvent(CType(e.Row, REPORT_GESTIONE_CASSA_ENTRATERow), e.Action))
            End If
        End Sub

        '''<summary>
        '''Called when a row is deleting.
        '''</summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            ' The deleting notification fires before the row's state changes, so typed handlers
            ' still see the row as it was.
            MyBase.OnRowDeleting(e)
            If (Not (Me.REPORT_GESTIONE_CASSA_ENTRATERowDeletingEvent) Is Nothing) Then
                RaiseEvent REPORT_GESTIONE_CASSA_ENTRATERowDeleting(Me, New REPORT_GESTIONE_CASSA_ENTRATERowChangeEvent(CType(e.Row, REPORT_GESTIONE_CASSA_ENTRATERow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Rows.Remove drops the row entirely, which is the same as Delete followed by
        ''' AcceptChanges. No Deleted-state row is left behind for a later update to act on.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub RemoveREPORT_GESTIONE_CASSA_ENTRATERow(ByVal row As REPORT_GESTIONE_CASSA_ENTRATERow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Builds the complex type for this table. Its sequence holds zero or more elements from
        ''' the XML Schema namespace followed by exactly one diffgram element. Two fixed attributes
        ''' name the dataset namespace and the table type. The dataset's schema is added to xs only
        ''' when no matching copy is found.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
            ' A throwaway SETDATI_2 instance is created only to read its Namespace and its
            ' serializable schema.
            Dim ds As SETDATI_2 = New SETDATI_2()
            Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            ' MinOccurs 0 with MaxOccurs Decimal.MaxValue makes this element optional and
            ' unbounded.
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            ' MaxOccurs keeps its default of 1, so exactly one diffgram element is expected.
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "REPORT_GESTIONE_CASSA_ENTRATEDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' If xs already holds schemas for this target namespace, each one is compared with
            ' this dataset's schema before anything is added.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As System.IO.MemoryStream = New System.IO.MemoryStream()
                Dim s2 As System.IO.MemoryStream = New System.IO.MemoryStream()
                Try
                    Dim schema As System.Xml.Schema.XmlSchema = Nothing
                    ' The dataset schema is serialized once into s1. s2 is truncated and refilled
                    ' for each candidate schema.
                    dsSchema.Write(s1)
                    Dim schemas As System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current, System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        ' Unequal lengths skip the byte loop. For example, 1200 bytes against 1180
                        ' bytes moves straight on to the next candidate.
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0

                            ' Both streams advance one byte per pass. The loop stops on the first
                            ' unequal pair, or once s1's position reaches its length.
                            Do While ((s1.Position <> s1.Length) _
                                        AndAlso (s1.ReadByte = s2.ReadByte))


                            Loop
                            ' Reaching the end of s1 is taken as a match, so the existing schema
                            ' is kept and the type is returned without calling xs.Add.
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If

                    Loop
                Finally
                    ' The Finally block closes both streams on every exit: normal completion, the
                    ' early Return, or an exception from Write.
                    If (Not (s1) Is Nothing) Then
                        s1.Close()
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close()
                    End If
                End Try
            End If
            ' Reached when the namespace was absent from xs or when no candidate compared equal.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Serializable(), _
     System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class REPORT_GESTIONE_CASSA_USCITEDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Cached column references. InitClass fills them at construction and InitVars at clone or
        ''' deserialization, and the column properties return them.
        ''' </summary>
        Private columnA As DataColumn

        Private columnB As DataColumn

        Private columnC As DataColumn

        Private columnD As DataColumn

        Private columnCODPOSTAZIONE As DataColumn

        Private columnCODOPERATORE As DataColumn

        Private columnI As DataColumn

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            ' TableName is set before BeginInit. InitClass then adds all seven columns between
            ' BeginInit and EndInit.
            MyBase.New()
            Me.TableName = "REPORT_GESTIONE_CASSA_USCITE"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal table As DataTable)
            MyBase.New()
            Me.TableName = table.TableName
            ' CaseSensitive, Locale and Namespace are copied only when they differ from the owning
            ' DataSet's values. Otherwise they are left at their defaults.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their ToString names, not by reference.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            ' The base constructor restores the columns from info. InitVars then points the cached
            ' fields at them by name.
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property AColumn() As DataColumn
            Get
                Return Me.columnA
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
         Public ReadOnly Property BColumn() As DataColumn
            Get
                Return Me.columnB
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
         Public ReadOnly Property CColumn() As DataColumn
            Get
                Return Me.columnC
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
         Public ReadOnly Property DColumn() As DataColumn
            Get
                Return Me.columnD
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
         Public ReadOnly Property CODPOSTAZIONEColumn() As DataColumn
            Get
                Return Me.columnCODPOSTAZIONE
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
         Public ReadOnly Property CODOPERATOREColumn() As DataColumn
            Get
                Return Me.columnCODOPERATORE
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
         Public ReadOnly Property IColumn() As DataColumn
            Get
                Return Me.columnI
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.ComponentModel.Browsable(False)> _
         Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
         Public Default ReadOnly Property Item(ByVal index As Integer) As REPORT_GESTIONE_CASSA_USCITERow
            Get
                Return CType(Me.Rows(index), REPORT_GESTIONE_CASSA_USCITERow)
            End Get
        End Property

        '''<summary>
        '''Occurs when a row is being changed.
        '''</summary>
        Public Event REPORT_GESTIONE_CASSA_USCITERowChanging As REPORT_GESTIONE_CASSA_USCITERowChangeEventHandler

        '''<summary>
        '''Occurs when a row has been changed.
        '''</summary>
        Public Event REPORT_GESTIONE_CASSA_USCITERowChanged As REPORT_GESTIONE_CASSA_USCITERowChangeEventHandler

        '''<summary>
        '''Occurs when a row is being deleted.
        '''</summary>
        Public Event REPORT_GESTIONE_CASSA_USCITERowDeleting As REPORT_GESTIONE_CASSA_USCITERowChangeEventHandler

        '''<summary>
        '''Occurs when a row has been deleted.
        '''</summary>
        Public Event REPORT_GESTIONE_CASSA_USCITERowDeleted As REPORT_GESTIONE_CASSA_USCITERowChangeEventHandler

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
         Public Overloads Sub AddREPORT_GESTIONE_CASSA_USCITERow(ByVal row As REPORT_GESTIONE_CASSA_USCITERow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The values are placed by position in the InitClass column order: A, B, C, D,
        ''' CODPOSTAZIONE, CODOPERATORE, I. For example, ("x","y","z","w","P1","OP7",3) puts 3 in
        ''' integer column I. Reordering columns or parameters shifts every value.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
         Public Overloads Function AddREPORT_GESTIONE_CASSA_USCITERow(ByVal A As String, ByVal B As String, ByVal C As String, ByVal D As String, ByVal CODPOSTAZIONE As String, ByVal CODOPERATORE As String, ByVal I As Integer) As REPORT_GESTIONE_CASSA_USCITERow
            Dim rowREPORT_GESTIONE_CASSA_USCITERow As REPORT_GESTIONE_CASSA_USCITERow = CType(Me.NewRow, REPORT_GESTIONE_CASSA_USCITERow)
            Dim columnValuesArray() As Object = New Object() {A, B, C, D, CODPOSTAZIONE, CODOPERATORE, I}
            rowREPORT_GESTIONE_CASSA_USCITERow.ItemArray = columnValuesArray
            ' Adding the row raises RowChanging and RowChanged with the Add action, and therefore
            ' the typed events too.
            Me.Rows.Add(rowREPORT_GESTIONE_CASSA_USCITERow)
            Return rowREPORT_GESTIONE_CASSA_USCITERow
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
         Public Overridable Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
         Public Overrides Function Clone() As DataTable
            ' The base Clone copies the schema into a new instance obtained from CreateInstance.
            ' InitVars then rebinds the fields to the clone's own columns by name.
            Dim cln As REPORT_GESTIONE_CASSA_USCITEDataTable = CType(MyBase.Clone, REPORT_GESTIONE_CASSA_USCITEDataTable)
            cln.InitVars()
            Return cln
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
         Protected Overrides Function CreateInstance() As DataTable
            Return New REPORT_GESTIONE_CASSA_USCITEDataTable
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
         Friend Sub InitVars()
            Me.columnA = MyBase.Columns("A")
            Me.columnB = MyBase.Columns("B")
            Me.columnC = MyBase.Columns("C")
            Me.columnD = MyBase.Columns("D")
            Me.columnCODPOSTAZIONE = MyBase.Columns("CODPOSTAZIONE")
            Me.columnCODOPERATORE = MyBase.Columns("CODOPERATORE")
            Me.columnI = MyBase.Columns("I")
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
         Private Sub InitClass()
            ' MappingType.Element writes each column as a child element in XML. The Nothing
            ' expression means the values are stored, not computed.
            Me.columnA = New DataColumn("A", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnA)
            Me.columnB = New DataColumn("B", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnB)
            Me.columnC = New DataColumn("C", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnC)
            Me.columnD = New DataColumn("D", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnD)
            Me.columnCODPOSTAZIONE = New DataColumn("CODPOSTAZIONE", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODPOSTAZIONE)
            Me.columnCODOPERATORE = New DataColumn("CODOPERATORE", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODOPERATORE)
            Me.columnI = New DataColumn("I", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnI)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
         Public Function NewREPORT_GESTIONE_CASSA_USCITERow() As REPORT_GESTIONE_CASSA_USCITERow
            Return CType(Me.NewRow, REPORT_GESTIONE_CASSA_USCITERow)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
         Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New REPORT_GESTIONE_CASSA_USCITERow(builder)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
         Protected Overrides Function GetRowType() As System.Type
            Return GetType(REPORT_GESTIONE_CASSA_USCITERow)
        End Function

        '''<summary>
        '''Called after a row has been changed.
        '''</summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
         Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' Base first, as in the ENTRATE table, so untyped RowChanged handlers run before the
            ' typed event.
            MyBase.OnRowChanged(e)
            If (Not (Me.REPORT_GESTIONE_CASSA_USCITERowChangedEvent) Is Nothing) Then
                RaiseEvent REPORT_GESTIONE_CASSA_USCITERowChanged(Me, New REPORT_GESTIONE_CASSA_USCITERowChangeEvent(CType(e.Row, REPORT_GESTIONE_CASSA_USCITERow), e.Action))
            End If
        End Sub

        '''<summary>
        '''Called when a row is changing.
        '''</summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
         Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            ' RowChanging fires before the proposed values are committed, so handlers can still
            ' inspect or reject the change.
            MyBase.OnRowChanging(e)
            If (Not (Me.REPORT_GESTIONE_CASSA_USCITERowChangingEvent) Is Nothing) Then
                RaiseEvent REPORT_GESTIONE_CASSA_USCITERowChanging(Me, New REPORT_GESTIONE_CASSA_USCITERowChangeEvent(CType(e.Row, REPORT_GESTIONE_CASSA_USCITERow), e.Action))
            End If
        End Sub

        '''<summary>
        '''Called after a row has been deleted.
        '''</summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
         Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            ' Same forwarding as for RowChanged, but for completed deletions.
            MyBase.OnRowDeleted(e)
            If (Not (Me.REPORT_GESTIONE_CASSA_USCITERowDeletedEvent) Is Nothing) Then
                RaiseEvent REPORT_GESTIONE_CASSA_USCITERowDeleted(Me, New REPORT_GESTIONE_CASSA_USCITERowChangeEvent(CType(e.Row, REPORT_GESTIONE_CASSA_USCITERow), e.Action))
            End If
        End Sub

        '''<summary>
        '''Called when a row is deleting.
        '''</summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
         Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            ' Raised before the deletion takes effect, after the base RowDeleting handlers.
            MyBase.OnRowDeleting(e)
            If (Not (Me.REPORT_GESTIONE_CASSA_USCITERowDeletingEvent) Is Nothing) Then
                RaiseEvent REPORT_GESTIONE_CASSA_USCITERowDeleting(Me, New REPORT_GESTIONE_CASSA_USCITERowChangeEvent(CType(e.Row, REPORT_GESTIONE_CASSA_USCITERow), e.Action))
            End If
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub RemoveREPORT_GESTIONE_CASSA_USCITERow(ByVal row As REPORT_GESTIONE_CASSA_USCITERow)
            ' Removes the row outright, without leaving a Deleted state behind.
            Me.Rows.Remove(row)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
            Dim ds As SETDATI_2 = New SETDATI_2()
            Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "REPORT_GESTIONE_CASSA_USCITEDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' Only the schemas already filed under this dataset's target namespace are compared.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As System.IO.MemoryStream = New System.IO.MemoryStream()
                Dim s2 As System.IO.MemoryStream = New System.IO.MemoryStream()
                Try
                    Dim schema As System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current, System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0

                            Do While ((s1.Position <> s1.Length) _
                                        AndAlso (s1.ReadByte = s2.ReadByte))


                            Loop
                            ' As in the ENTRATE version, reaching the end of s1 counts as finding
                            ' the schema already present.
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If

                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close()
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close()
                    End If
                End Try
            End If
            ' Reached when no candidate compared equal.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Serializable(), _
     System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
     Partial Public Class REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGODataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            ' Same construction order as the USCITE table: name, BeginInit, InitClass, EndInit.
            MyBase.New()
            Me.TableName = "REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGO"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal table As DataTable)
            MyBase.New()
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

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            ' The base constructor restores columns from the serialized data, and InitVars rebinds
            ' the cached fields.
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property AColumn() As DataColumn
            Get
                Return Me.columnA
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
         Public ReadOnly Property BColumn() As DataColumn
            Get
                Return Me.columnB
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
         Public ReadOnly Property CColumn() As DataColumn
            Get
                Return Me.columnC
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
         Public ReadOnly Property DColumn() As DataColumn
            Get
                Return Me.columnD
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
         Public ReadOnly Property IColumn() As DataColumn
            Get
                Return Me.columnI
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.ComponentModel.Browsable(False)> _
         Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
         Public Default ReadOnly Property Item(ByVal index As Integer) As REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORow
            Get
                Return CType(Me.Rows(index), REPORT_GESTIONE_CASSA_ENTRATE_RIEPILOGORow)
            End Get
        End Property

    End Class

End Class
