Option Strict Off
Option Explicit On

Partial Public Class SETDATI_2
    Inherits Global.System.Data.DataSet
    
    Partial Public Class REPORT_MOVIMENTICAUSALIONDEMANDDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Public Event REPORT_MOVIMENTICAUSALIONDEMANDRowChanged As REPORT_MOVIMENTICAUSALIONDEMANDRowChangeEventHandler
        
        Public Event REPORT_MOVIMENTICAUSALIONDEMANDRowDeleting As REPORT_MOVIMENTICAUSALIONDEMANDRowChangeEventHandler
        
        Public Event REPORT_MOVIMENTICAUSALIONDEMANDRowDeleted As REPORT_MOVIMENTICAUSALIONDEMANDRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddREPORT_MOVIMENTICAUSALIONDEMANDRow(ByVal row As REPORT_MOVIMENTICAUSALIONDEMANDRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddREPORT_MOVIMENTICAUSALIONDEMANDRow(ByVal DATAMOVIMENTO As String, ByVal VARIAZIONE As String, ByVal VARIAZIONESFUSO As String, ByVal PERSONA As String, ByVal CAUSALE_O_PRODOTTO As String, ByVal INFO As String) As REPORT_MOVIMENTICAUSALIONDEMANDRow
            Dim rowREPORT_MOVIMENTICAUSALIONDEMANDRow As REPORT_MOVIMENTICAUSALIONDEMANDRow = CType(Me.NewRow,REPORT_MOVIMENTICAUSALIONDEMANDRow)
            Dim columnValuesArray() As Object = New Object() {DATAMOVIMENTO, VARIAZIONE, VARIAZIONESFUSO, PERSONA, CAUSALE_O_PRODOTTO, INFO}
            rowREPORT_MOVIMENTICAUSALIONDEMANDRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowREPORT_MOVIMENTICAUSALIONDEMANDRow)
            Return rowREPORT_MOVIMENTICAUSALIONDEMANDRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As REPORT_MOVIMENTICAUSALIONDEMANDDataTable = CType(MyBase.Clone,REPORT_MOVIMENTICAUSALIONDEMANDDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New REPORT_MOVIMENTICAUSALIONDEMANDDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnDATAMOVIMENTO = MyBase.Columns("DATAMOVIMENTO")
            Me.columnVARIAZIONE = MyBase.Columns("VARIAZIONE")
            Me.columnVARIAZIONESFUSO = MyBase.Columns("VARIAZIONESFUSO")
            Me.columnPERSONA = MyBase.Columns("PERSONA")
            Me.columnCAUSALE_O_PRODOTTO = MyBase.Columns("CAUSALE_O_PRODOTTO")
            Me.columnINFO = MyBase.Columns("INFO")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Overloads Sub InitClass()
            Me.columnDATAMOVIMENTO = New Global.System.Data.DataColumn("DATAMOVIMENTO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATAMOVIMENTO)
            Me.columnVARIAZIONE = New Global.System.Data.DataColumn("VARIAZIONE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVARIAZIONE)
            Me.columnVARIAZIONESFUSO = New Global.System.Data.DataColumn("VARIAZIONESFUSO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVARIAZIONESFUSO)
            Me.columnPERSONA = New Global.System.Data.DataColumn("PERSONA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERSONA)
            Me.columnCAUSALE_O_PRODOTTO = New Global.System.Data.DataColumn("CAUSALE_O_PRODOTTO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCAUSALE_O_PRODOTTO)
            Me.columnINFO = New Global.System.Data.DataColumn("INFO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnINFO)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewREPORT_MOVIMENTICAUSALIONDEMANDRow() As REPORT_MOVIMENTICAUSALIONDEMANDRow
            Return CType(Me.NewRow,REPORT_MOVIMENTICAUSALIONDEMANDRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New REPORT_MOVIMENTICAUSALIONDEMANDRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(REPORT_MOVIMENTICAUSALIONDEMANDRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.REPORT_MOVIMENTICAUSALIONDEMANDRowChangedEvent) Is Nothing) Then
                RaiseEvent REPORT_MOVIMENTICAUSALIONDEMANDRowChanged(Me, New REPORT_MOVIMENTICAUSALIONDEMANDRowChangeEvent(CType(e.Row,REPORT_MOVIMENTICAUSALIONDEMANDRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.REPORT_MOVIMENTICAUSALIONDEMANDRowChangingEvent) Is Nothing) Then
                RaiseEvent REPORT_MOVIMENTICAUSALIONDEMANDRowChanging(Me, New REPORT_MOVIMENTICAUSALIONDEMANDRowChangeEvent(CType(e.Row,REPORT_MOVIMENTICAUSALIONDEMANDRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.REPORT_MOVIMENTICAUSALIONDEMANDRowDeletedEvent) Is Nothing) Then
                RaiseEvent REPORT_MOVIMENTICAUSALIONDEMANDRowDeleted(Me, New REPORT_MOVIMENTICAUSALIONDEMANDRowChangeEvent(CType(e.Row,REPORT_MOVIMENTICAUSALIONDEMANDRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.REPORT_MOVIMENTICAUSALIONDEMANDRowDeletingEvent) Is Nothing) Then
                RaiseEvent REPORT_MOVIMENTICAUSALIONDEMANDRowDeleting(Me, New REPORT_MOVIMENTICAUSALIONDEMANDRowChangeEvent(CType(e.Row,REPORT_MOVIMENTICAUSALIONDEMANDRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveREPORT_MOVIMENTICAUSALIONDEMANDRow(ByVal row As REPORT_MOVIMENTICAUSALIONDEMANDRow)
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
            attribute2.FixedValue = "REPORT_MOVIMENTICAUSALIONDEMANDDataTable"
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
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class REPORT_VENDITE_AGIODataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnCODICE As Global.System.Data.DataColumn
        
        Private columnDESCRIZIONE As Global.System.Data.DataColumn
        
        Private columnPESO As Global.System.Data.DataColumn
        
        Private columnUNITA As Global.System.Data.DataColumn
        
        Private columnPRZXQTA As Global.System.Data.DataColumn
        
        Private columnTOTLORDO As Global.System.Data.DataColumn
        
        Private columnAGIO As Global.System.Data.DataColumn
        
        Private columnAGIO_POS As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "REPORT_VENDITE_AGIO"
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
        Public ReadOnly Property CODICEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODICE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DESCRIZIONEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIZIONE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PESOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPESO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UNITAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUNITA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PRZXQTAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRZXQTA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TOTLORDOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTLORDO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AGIOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAGIO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AGIO_POSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAGIO_POS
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As REPORT_VENDITE_AGIORow
            Get
                Return CType(Me.Rows(index),REPORT_VENDITE_AGIORow)
            End Get
        End Property
        
        Public Event REPORT_VENDITE_AGIORowChanging As REPORT_VENDITE_AGIORowChangeEventHandler
        
        Public Event REPORT_VENDITE_AGIORowChanged As REPORT_VENDITE_AGIORowChangeEventHandler
        
        Public Event REPORT_VENDITE_AGIORowDeleting As REPORT_VENDITE_AGIORowChangeEventHandler
        
        Public Event REPORT_VENDITE_AGIORowDeleted As REPORT_VENDITE_AGIORowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddREPORT_VENDITE_AGIORow(ByVal row As REPORT_VENDITE_AGIORow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddREPORT_VENDITE_AGIORow(ByVal CODICE As String, ByVal DESCRIZIONE As String, ByVal PESO As String, ByVal UNITA As String, ByVal PRZXQTA As String, ByVal TOTLORDO As String, ByVal AGIO As String, ByVal AGIO_POS As String) As REPORT_VENDITE_AGIORow
            Dim rowREPORT_VENDITE_AGIORow As REPORT_VENDITE_AGIORow = CType(Me.NewRow,REPORT_VENDITE_AGIORow)
            Dim columnValuesArray() As Object = New Object() {CODICE, DESCRIZIONE, PESO, UNITA, PRZXQTA, TOTLORDO, AGIO, AGIO_POS}
            rowREPORT_VENDITE_AGIORow.ItemArray = columnValuesArray
            Me.Rows.Add(rowREPORT_VENDITE_AGIORow)
            Return rowREPORT_VENDITE_AGIORow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As REPORT_VENDITE_AGIODataTable = CType(MyBase.Clone,REPORT_VENDITE_AGIODataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New REPORT_VENDITE_AGIODataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnCODICE = MyBase.Columns("CODICE")
            Me.columnDESCRIZIONE = MyBase.Columns("DESCRIZIONE")
            Me.columnPESO = MyBase.Columns("PESO")
            Me.columnUNITA = MyBase.Columns("UNITA")
            Me.columnPRZXQTA = MyBase.Columns("PRZXQTA")
            Me.columnTOTLORDO = MyBase.Columns("TOTLORDO")
            Me.columnAGIO = MyBase.Columns("AGIO")
            Me.columnAGIO_POS = MyBase.Columns("AGIO_POS")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Overloads Sub InitClass()
            Me.columnCODICE = New Global.System.Data.DataColumn("CODICE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODICE)
            Me.columnDESCRIZIONE = New Global.System.Data.DataColumn("DESCRIZIONE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIZIONE)
            Me.columnPESO = New Global.System.Data.DataColumn("PESO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPESO)
            Me.columnUNITA = New Global.System.Data.DataColumn("UNITA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUNITA)
            Me.columnPRZXQTA = New Global.System.Data.DataColumn("PRZXQTA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRZXQTA)
            Me.columnTOTLORDO = New Global.System.Data.DataColumn("TOTLORDO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTLORDO)
            Me.columnAGIO = New Global.System.Data.DataColumn("AGIO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAGIO)
            Me.columnAGIO_POS = New Global.System.Data.DataColumn("AGIO_POS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAGIO_POS)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewREPORT_VENDITE_AGIORow() As REPORT_VENDITE_AGIORow
            Return CType(Me.NewRow,REPORT_VENDITE_AGIORow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New REPORT_VENDITE_AGIORow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(REPORT_VENDITE_AGIORow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.REPORT_VENDITE_AGIORowChangedEvent) Is Nothing) Then
                RaiseEvent REPORT_VENDITE_AGIORowChanged(Me, New REPORT_VENDITE_AGIORowChangeEvent(CType(e.Row,REPORT_VENDITE_AGIORow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.REPORT_VENDITE_AGIORowChangingEvent) Is Nothing) Then
                RaiseEvent REPORT_VENDITE_AGIORowChanging(Me, New REPORT_VENDITE_AGIORowChangeEvent(CType(e.Row,REPORT_VENDITE_AGIORow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.REPORT_VENDITE_AGIORowDeletedEvent) Is Nothing) Then
                RaiseEvent REPORT_VENDITE_AGIORowDeleted(Me, New REPORT_VENDITE_AGIORowChangeEvent(CType(e.Row,REPORT_VENDITE_AGIORow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.REPORT_VENDITE_AGIORowDeletingEvent) Is Nothing) Then
                RaiseEvent REPORT_VENDITE_AGIORowDeleting(Me, New REPORT_VENDITE_AGIORowChangeEvent(CType(e.Row,REPORT_VENDITE_AGIORow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveREPORT_VENDITE_AGIORow(ByVal row As REPORT_VENDITE_AGIORow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
