Partial Public Class SETDATI_2
    Inherits Global.System.Data.DataSet
    
    Partial Public Class REPORT_SCONTI_MAGGIORAZIONIDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "REPORT_SCONTI_MAGGIORAZIONI"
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
        Public ReadOnly Property AZIENDAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAZIENDA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SCSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSCS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MGSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMGS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SCTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSCT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MGTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMGT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OMGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOMG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SPCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSPC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TOTSCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTSC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TOTOMGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTOMG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TOTMGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTMG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property POSTAZIONEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPOSTAZIONE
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As REPORT_SCONTI_MAGGIORAZIONIRow
            Get
                Return CType(Me.Rows(index),REPORT_SCONTI_MAGGIORAZIONIRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddREPORT_SCONTI_MAGGIORAZIONIRow(ByVal row As REPORT_SCONTI_MAGGIORAZIONIRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddREPORT_SCONTI_MAGGIORAZIONIRow(ByVal AZIENDA As String, ByVal SCS As String, ByVal MGS As String, ByVal SCT As String, ByVal MGT As String, ByVal OMG As String, ByVal SPC As String, ByVal TOTSC As String, ByVal TOTOMG As String, ByVal TOTMG As String, ByVal POSTAZIONE As String) As REPORT_SCONTI_MAGGIORAZIONIRow
            Dim rowREPORT_SCONTI_MAGGIORAZIONIRow As REPORT_SCONTI_MAGGIORAZIONIRow = CType(Me.NewRow,REPORT_SCONTI_MAGGIORAZIONIRow)
            Dim columnValuesArray() As Object = New Object() {AZIENDA, SCS, MGS, SCT, MGT, OMG, SPC, TOTSC, TOTOMG, TOTMG, POSTAZIONE}
            rowREPORT_SCONTI_MAGGIORAZIONIRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowREPORT_SCONTI_MAGGIORAZIONIRow)
            Return rowREPORT_SCONTI_MAGGIORAZIONIRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As REPORT_SCONTI_MAGGIORAZIONIDataTable = CType(MyBase.Clone,REPORT_SCONTI_MAGGIORAZIONIDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New REPORT_SCONTI_MAGGIORAZIONIDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnAZIENDA = MyBase.Columns("AZIENDA")
            Me.columnSCS = MyBase.Columns("SCS")
            Me.columnMGS = MyBase.Columns("MGS")
            Me.columnSCT = MyBase.Columns("SCT")
            Me.columnMGT = MyBase.Columns("MGT")
            Me.columnOMG = MyBase.Columns("OMG")
            Me.columnSPC = MyBase.Columns("SPC")
            Me.columnTOTSC = MyBase.Columns("TOTSC")
            Me.columnTOTOMG = MyBase.Columns("TOTOMG")
            Me.columnTOTMG = MyBase.Columns("TOTMG")
            Me.columnPOSTAZIONE = MyBase.Columns("POSTAZIONE")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnAZIENDA = New Global.System.Data.DataColumn("AZIENDA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAZIENDA)
            Me.columnSCS = New Global.System.Data.DataColumn("SCS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSCS)
            Me.columnMGS = New Global.System.Data.DataColumn("MGS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMGS)
            Me.columnSCT = New Global.System.Data.DataColumn("SCT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSCT)
            Me.columnMGT = New Global.System.Data.DataColumn("MGT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMGT)
            Me.columnOMG = New Global.System.Data.DataColumn("OMG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOMG)
            Me.columnSPC = New Global.System.Data.DataColumn("SPC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSPC)
            Me.columnTOTSC = New Global.System.Data.DataColumn("TOTSC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTSC)
            Me.columnTOTOMG = New Global.System.Data.DataColumn("TOTOMG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTOMG)
            Me.columnTOTMG = New Global.System.Data.DataColumn("TOTMG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTMG)
            Me.columnPOSTAZIONE = New Global.System.Data.DataColumn("POSTAZIONE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPOSTAZIONE)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewREPORT_SCONTI_MAGGIORAZIONIRow() As REPORT_SCONTI_MAGGIORAZIONIRow
            Return CType(Me.NewRow,REPORT_SCONTI_MAGGIORAZIONIRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New REPORT_SCONTI_MAGGIORAZIONIRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(REPORT_SCONTI_MAGGIORAZIONIRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.REPORT_SCONTI_MAGGIORAZIONIRowChangedEvent) Is Nothing) Then
                RaiseEvent REPORT_SCONTI_MAGGIORAZIONIRowChanged(Me, New REPORT_SCONTI_MAGGIORAZIONIRowChangeEvent(CType(e.Row,REPORT_SCONTI_MAGGIORAZIONIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.REPORT_SCONTI_MAGGIORAZIONIRowChangingEvent) Is Nothing) Then
                RaiseEvent REPORT_SCONTI_MAGGIORAZIONIRowChanging(Me, New REPORT_SCONTI_MAGGIORAZIONIRowChangeEvent(CType(e.Row,REPORT_SCONTI_MAGGIORAZIONIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.REPORT_SCONTI_MAGGIORAZIONIRowDeletedEvent) Is Nothing) Then
                RaiseEvent REPORT_SCONTI_MAGGIORAZIONIRowDeleted(Me, New REPORT_SCONTI_MAGGIORAZIONIRowChangeEvent(CType(e.Row,REPORT_SCONTI_MAGGIORAZIONIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.REPORT_SCONTI_MAGGIORAZIONIRowDeletingEvent) Is Nothing) Then
                RaiseEvent REPORT_SCONTI_MAGGIORAZIONIRowDeleting(Me, New REPORT_SCONTI_MAGGIORAZIONIRowChangeEvent(CType(e.Row,REPORT_SCONTI_MAGGIORAZIONIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveREPORT_SCONTI_MAGGIORAZIONIRow(ByVal row As REPORT_SCONTI_MAGGIORAZIONIRow)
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
            attribute2.FixedValue = "REPORT_SCONTI_MAGGIORAZIONIDataTable"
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
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class REPORT_NON_MOVIMENTATIDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnDENOMINAZIONE As Global.System.Data.DataColumn
        
        Private columnELIMINATO As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "REPORT_NON_MOVIMENTATI"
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
        Public ReadOnly Property DENOMINAZIONEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDENOMINAZIONE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ELIMINATOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnELIMINATO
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As REPORT_NON_MOVIMENTATIRow
            Get
                Return CType(Me.Rows(index),REPORT_NON_MOVIMENTATIRow)
            End Get
        End Property
        
        Public Event REPORT_NON_MOVIMENTATIRowChanging As REPORT_NON_MOVIMENTATIRowChangeEventHandler
        
        Public Event REPORT_NON_MOVIMENTATIRowChanged As REPORT_NON_MOVIMENTATIRowChangeEventHandler
        
        Public Event REPORT_NON_MOVIMENTATIRowDeleting As REPORT_NON_MOVIMENTATIRowChangeEventHandler
        
        Public Event REPORT_NON_MOVIMENTATIRowDeleted As REPORT_NON_MOVIMENTATIRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddREPORT_NON_MOVIMENTATIRow(ByVal row As REPORT_NON_MOVIMENTATIRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddREPORT_NON_MOVIMENTATIRow(ByVal DENOMINAZIONE As String, ByVal ELIMINATO As String) As REPORT_NON_MOVIMENTATIRow
            Dim rowREPORT_NON_MOVIMENTATIRow As REPORT_NON_MOVIMENTATIRow = CType(Me.NewRow,REPORT_NON_MOVIMENTATIRow)
            Dim columnValuesArray() As Object = New Object() {DENOMINAZIONE, ELIMINATO}
            rowREPORT_NON_MOVIMENTATIRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowREPORT_NON_MOVIMENTATIRow)
            Return rowREPORT_NON_MOVIMENTATIRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As REPORT_NON_MOVIMENTATIDataTable = CType(MyBase.Clone,REPORT_NON_MOVIMENTATIDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New REPORT_NON_MOVIMENTATIDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnDENOMINAZIONE = MyBase.Columns("DENOMINAZIONE")
            Me.columnELIMINATO = MyBase.Columns("ELIMINATO")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnDENOMINAZIONE = New Global.System.Data.DataColumn("DENOMINAZIONE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDENOMINAZIONE)
            Me.columnELIMINATO = New Global.System.Data.DataColumn("ELIMINATO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnELIMINATO)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewREPORT_NON_MOVIMENTATIRow() As REPORT_NON_MOVIMENTATIRow
            Return CType(Me.NewRow,REPORT_NON_MOVIMENTATIRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New REPORT_NON_MOVIMENTATIRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(REPORT_NON_MOVIMENTATIRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.REPORT_NON_MOVIMENTATIRowChangedEvent) Is Nothing) Then
                RaiseEvent REPORT_NON_MOVIMENTATIRowChanged(Me, New REPORT_NON_MOVIMENTATIRowChangeEvent(CType(e.Row,REPORT_NON_MOVIMENTATIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.REPORT_NON_MOVIMENTATIRowChangingEvent) Is Nothing) Then
                RaiseEvent REPORT_NON_MOVIMENTATIRowChanging(Me, New REPORT_NON_MOVIMENTATIRowChangeEvent(CType(e.Row,REPORT_NON_MOVIMENTATIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.REPORT_NON_MOVIMENTATIRowDeletedEvent) Is Nothing) Then
                RaiseEvent REPORT_NON_MOVIMENTATIRowDeleted(Me, New REPORT_NON_MOVIMENTATIRowChangeEvent(CType(e.Row,REPORT_NON_MOVIMENTATIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.REPORT_NON_MOVIMENTATIRowDeletingEvent) Is Nothing) Then
                RaiseEvent REPORT_NON_MOVIMENTATIRowDeleting(Me, New REPORT_NON_MOVIMENTATIRowChangeEvent(CType(e.Row,REPORT_NON_MOVIMENTATIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveREPORT_NON_MOVIMENTATIRow(ByVal row As REPORT_NON_MOVIMENTATIRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
