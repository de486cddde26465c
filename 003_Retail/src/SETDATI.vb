' Holds report rows in a typed DataSet, SETDATI, whose nested DataTable classes each describe one
' line table with columns such as CODARTICOLO, DESCRIZIONE, QUANTITA, UNITA, PREZZO, VARIAZIONE,
' RIGO and PIVA. Each table creates its columns in InitClass and keeps references to them in
' private fields. After cloning or deserialization, InitVars looks those references up again by
' column name. NewRowFromBuilder makes the base DataTable produce the matching typed row class,
' and the OnRow* overrides re-raise the standard row events as typed events. GetTypedTableSchema
' supplies the XML schema for serialization and adds the DataSet schema to the caller's schema set
' only when an equal copy is not already there.
Option Strict Off
Option Explicit On

Partial Public Class SETDATI
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RPT_FT_EMESSEDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Builds the ten columns of this table in a fixed order. That order is the position order
        ''' used by ItemArray, so inserting or moving a column shifts every positional value written
        ''' to it. The names given here must also match the names InitVars looks up later. QUANTITA,
        ''' PREZZO, VARIAZIONE, RIGO and PIVA hold Double values, and the other columns hold String
        ''' values.
        ''' </summary>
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
            ' ALFA and BETA exist only in this table; the RPT_RV_EMESSE table below stops at PIVA,
            ' so an ItemArray sized for one of the two tables does not fit the other.
            Me.columnALFA = New Global.System.Data.DataColumn("ALFA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnALFA)
            Me.columnBETA = New Global.System.Data.DataColumn("BETA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBETA)
        End Sub
        
        ''' <summary>
        ''' NewRow goes through the NewRowFromBuilder override, which is why this cast succeeds. The
        ''' returned row is detached: it belongs to the table's schema but is not in Rows until it
        ''' is added.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function [NewRPT_FT_EMESSERow]() As RPT_FT_EMESSERow
            Return CType(Me.NewRow,RPT_FT_EMESSERow)
        End Function
        
        ''' <summary>
        ''' DataTable calls this whenever it needs a new row object, for example from NewRow or
        ''' while loading data. Returning the typed row here is what lets callers cast rows to
        ''' RPT_FT_EMESSERow; without it those casts would throw InvalidCastException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RPT_FT_EMESSERow(builder)
        End Function
        
        ''' <summary>
        ''' Reports the typed row class to the base DataTable; it has to name the same class that
        ''' NewRowFromBuilder creates.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RPT_FT_EMESSERow)
        End Function
        
        ''' <summary>
        ''' The base call runs first, so ordinary RowChanged handlers see the change before the
        ''' typed ones do. The check on the implicit backing delegate field skips building event
        ''' arguments when nobody has subscribed.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.RPT_FT_EMESSERowChangedEvent) Is Nothing) Then
                RaiseEvent RPT_FT_EMESSERowChanged(Me, New RPT_FT_EMESSERowChangeEvent(CType(e.Row,RPT_FT_EMESSERow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Fires before a change is committed. An exception thrown by a handler propagates out of
        ''' the edit and the change is not applied.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.RPT_FT_EMESSERowChangingEvent) Is Nothing) Then
                RaiseEvent RPT_FT_EMESSERowChanging(Me, New RPT_FT_EMESSERowChangeEvent(CType(e.Row,RPT_FT_EMESSERow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' By the time this event fires, the row is in the Deleted state, so handlers must read its
        ''' values through DataRowVersion.Original or they get DeletedRowInaccessibleException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.RPT_FT_EMESSERowDeletedEvent) Is Nothing) Then
                RaiseEvent RPT_FT_EMESSERowDeleted(Me, New RPT_FT_EMESSERowChangeEvent(CType(e.Row,RPT_FT_EMESSERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.RPT_FT_EMESSERowDeletingEvent) Is Nothing) Then
                RaiseEvent RPT_FT_EMESSERowDeleting(Me, New RPT_FT_EMESSERowChangeEvent(CType(e.Row,RPT_FT_EMESSERow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Rows.Remove deletes the row and accepts the change at once, so the row leaves the table
        ''' without a Deleted state that an update could pick up. Use row.Delete when the removal
        ''' must stay tracked.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub [RemoveRPT_FT_EMESSERow](ByVal row As RPT_FT_EMESSERow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' XmlSchemaProviderAttribute names this method, so XML serialization calls it to describe
        ''' the table. It returns a complex type made of open wildcard content plus two fixed
        ''' attributes. As a side effect, it makes sure the whole DataSet schema is present in xs.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function [GetTypedTableSchema](ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            ' This new SETDATI instance is used only to read the DataSet namespace and its
            ' serializable schema; it holds no data.
            Dim ds As SETDATI = New SETDATI()
            ' The first wildcard allows zero or more elements from the XML Schema namespace, which
            ' leaves room for an inline schema ahead of the data.
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            ' Decimal.MaxValue is how XmlSchemaParticle expresses maxOccurs="unbounded".
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            ' The second wildcard needs exactly one diffgram element, because MinOccurs is 1 and
            ' MaxOccurs keeps its default of 1. Table content is carried in diffgram form.
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            ' The fixed namespace and tableTypeName attributes tell the reader which DataSet
            ' namespace and which table class this type belongs to.
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "RPT_FT_EMESSEDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' If xs already holds schemas for the DataSet target namespace, each of them is
            ' compared with dsSchema by writing both out to memory streams and checking the bytes.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        ' Truncating s2 before each candidate stops bytes from a longer, earlier
                        ' candidate from being left behind and counted in the length test.
                        s2.SetLength(0)
                        schema.Write(s2)
                        ' Candidates of a different serialized length are skipped without reading
                        ' any bytes; for example, 1200 bytes against 1180 bytes moves straight on
                        ' to the next schema.
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            ' Each pass reads one byte from each stream. The loop stops when s1 is
                            ' exhausted or when a pair of bytes differs.
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            ' When s1 has been read to its end, the candidate counts as already
                            ' present, so the type is returned without adding dsSchema a second
                            ' time.
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    ' The Finally block runs on the early Return as well, so both streams are
                    ' closed whichever way the method leaves.
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            ' This point is reached only when no candidate matched, or when no schema for the
            ' namespace existed, so dsSchema is registered exactly here.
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
    Public Class RPT_RV_EMESSEDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' These fields cache the DataColumn objects so property access needs no lookup by name.
        ''' They are set by InitClass or InitVars and stay Nothing until one of the two has run.
        ''' </summary>
        Private columnCODARTICOLO As Global.System.Data.DataColumn
        
        Private columnDESCRIZIONE As Global.System.Data.DataColumn
        
        Private columnQUANTITA As Global.System.Data.DataColumn
        
        Private columnUNITA As Global.System.Data.DataColumn
        
        Private columnPREZZO As Global.System.Data.DataColumn
        
        Private columnVARIAZIONE As Global.System.Data.DataColumn
        
        Private columnRIGO As Global.System.Data.DataColumn
        
        Private columnPIVA As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' InitClass runs between BeginInit and EndInit, so the columns are added as one batch of
        ''' schema setup.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "RPT_RV_EMESSE"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Copies only the settings where the source table differs from its DataSet, so this table
        ''' otherwise takes the defaults of whichever DataSet it joins. The source table must belong
        ''' to a DataSet; table.DataSet being Nothing would raise NullReferenceException. No columns
        ''' are created here, and the column fields stay Nothing.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by culture name; for example, "it-IT" on the table against
            ' "en-US" on the DataSet copies the table's Locale, while equal names leave it alone.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        ''' <summary>
        ''' The base constructor restores the columns from the serialized data, and InitVars then
        ''' points the cached fields at those restored columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        ''' <summary>
        ''' Returns the cached column, which is Nothing if neither InitClass nor InitVars has set
        ''' it.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CODARTICOLOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODARTICOLO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DESCRIZIONEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIZIONE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QUANTITAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQUANTITA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UNITAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUNITA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PREZZOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPREZZO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VARIAZIONEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVARIAZIONE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RIGOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRIGO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PIVAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPIVA
            End Get
        End Property
        
        ''' <summary>
        ''' Hidden from designer property grids. Rows.Count still includes rows in the Deleted state
        ''' until AcceptChanges runs.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' Casts the row at the given index to the typed row; an index outside 0 to Count - 1 makes
        ''' Rows throw.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As RPT_RV_EMESSERow
            Get
                Return CType(Me.Rows(index),RPT_RV_EMESSERow)
            End Get
        End Property
        
        ''' <summary>
        ''' Typed counterparts of the DataTable row events, raised by the OnRow* overrides below
        ''' with the row already cast.
        ''' </summary>
        Public Event RPT_RV_EMESSERowChanging As RPT_RV_EMESSERowChangeEventHandler
        
        Public Event RPT_RV_EMESSERowChanged As RPT_RV_EMESSERowChangeEventHandler
        
        Public Event RPT_RV_EMESSERowDeleting As RPT_RV_EMESSERowChangeEventHandler
        
        Public Event RPT_RV_EMESSERowDeleted As RPT_RV_EMESSERowChangeEventHandler
        
        ''' <summary>
        ''' The row must be detached and must come from this table's NewRPT_RV_EMESSERow; otherwise
        ''' Rows.Add throws ArgumentException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub [AddRPT_RV_EMESSERow](ByVal row As RPT_RV_EMESSERow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Values are assigned by position, so the array order must follow InitClass. For example,
        ''' ("A1", "x", 2, "PZ", 10.5, 0, 1, 3) puts 2 in QUANTITA, 10.5 in PREZZO, 0 in VARIAZIONE,
        ''' 1 in RIGO and 3 in PIVA. Because the numeric parameters are Double, this overload cannot
        ''' store DBNull in them.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function [AddRPT_RV_EMESSERow](ByVal CODARTICOLO As String, ByVal DESCRIZIONE As String, ByVal QUANTITA As Double, ByVal UNITA As String, ByVal PREZZO As Double, ByVal VARIAZIONE As Double, ByVal RIGO As Double, ByVal PIVA As Double) As RPT_RV_EMESSERow
            Dim rowRPT_RV_EMESSERow As RPT_RV_EMESSERow = CType(Me.NewRow,RPT_RV_EMESSERow)
            Dim columnValuesArray() As Object = New Object() {CODARTICOLO, DESCRIZIONE, QUANTITA, UNITA, PREZZO, VARIAZIONE, RIGO, PIVA}
            rowRPT_RV_EMESSERow.ItemArray = columnValuesArray
            Me.Rows.Add(rowRPT_RV_EMESSERow)
            Return rowRPT_RV_EMESSERow
        End Function
        
        ''' <summary>
        ''' Enumerates the underlying Rows collection, so For Each yields Object and callers cast
        ''' each item to RPT_RV_EMESSERow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' The base Clone copies the schema into a table obtained from CreateInstance. InitVars
        ''' then rebinds the fields by name so they point at the clone's own columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RPT_RV_EMESSEDataTable = CType(MyBase.Clone,RPT_RV_EMESSEDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' Used by base operations such as Clone and Copy, so the table they create is this typed
        ''' class rather than a plain DataTable.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RPT_RV_EMESSEDataTable
        End Function
        
        ''' <summary>
        ''' Looks each column up by name; a name that is not found leaves its field Nothing rather
        ''' than throwing, so renaming a column in InitClass without updating this lookup breaks the
        ''' properties silently.
        ''' </summary>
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
        
        ''' <summary>
        ''' Builds eight columns in the order that AddRPT_RV_EMESSERow's values array relies on.
        ''' This table has no ALFA or BETA.
        ''' </summary>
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
        
        ''' <summary>
        ''' Returns a detached typed row; fill it in and pass it to AddRPT_RV_EMESSERow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function [NewRPT_RV_EMESSERow]() As RPT_RV_EMESSERow
            Return CType(Me.NewRow,RPT_RV_EMESSERow)
        End Function
        
        ''' <summary>
        ''' Makes every row created by the base DataTable an RPT_RV_EMESSERow, which is what keeps
        ''' the casts in Item and the event overrides valid.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RPT_RV_EMESSERow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RPT_RV_EMESSERow)
        End Function
        
        ''' <summary>
        ''' The base handlers run first; the typed event fires only when a handler is attached.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.RPT_RV_EMESSERowChangedEvent) Is Nothing) Then
                RaiseEvent RPT_RV_EMESSERowChanged(Me, New RPT_RV_EMESSERowChangeEvent(CType(e.Row,RPT_RV_EMESSERow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' A handler that throws here stops the pending change from being applied.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.RPT_RV_EMESSERowChangingEvent) Is Nothing) Then
                RaiseEvent RPT_RV_EMESSERowChanging(Me, New RPT_RV_EMESSERowChangeEvent(CType(e.Row,RPT_RV_EMESSERow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' The row is already marked Deleted here; read its values through DataRowVersion.Original.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.RPT_RV_EMESSERowDeletedEvent) Is Nothing) Then
                RaiseEvent RPT_RV_EMESSERowDeleted(Me, New RPT_RV_EMESSERowChangeEvent(CType(e.Row,RPT_RV_EMESSERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.RPT_RV_EMESSERowDeletingEvent) Is Nothing) Then
                RaiseEvent RPT_RV_EMESSERowDeleting(Me, New RPT_RV_EMESSERowChangeEvent(CType(e.Row,RPT_RV_EMESSERow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Removes the row at once without leaving a Deleted row to track, unlike row.Delete.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub [RemoveRPT_RV_EMESSERow](ByVal row As RPT_RV_EMESSERow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Works like the schema provider of the table above; only the fixed tableTypeName value
        ''' differs, and the same duplicate check decides whether the SETDATI schema is added to xs.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function [GetTypedTableSchema](ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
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
            attribute2.FixedValue = "RPT_RV_EMESSEDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' An existing schema for the namespace is skipped only when its serialized bytes match
            ' the ones produced for dsSchema.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        ' The scratch stream is reset for each candidate schema before it is
                        ' written.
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
                    ' Both streams are closed on every exit, including the Return inside the loop.
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            ' Adds the DataSet schema only when no equal one was found.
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
    Partial Public Class RPT_ATT_EMESSIDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Sets the table name before InitClass, inside a BeginInit/EndInit pair, in the same way
        ''' as the other tables.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "RPT_ATT_EMESSI"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Copies only the settings that differ from the source table's DataSet and requires that
        ''' DataSet to exist. This constructor sets no column fields.
        ''' </summary>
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
        
        ''' <summary>
        ''' Restores the table from serialized data and rebinds the column fields through InitVars.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        ''' <summary>
        ''' Returns the cached column reference, which stays Nothing until InitClass or InitVars has
        ''' run.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CODARTICOLOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODARTICOLO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DESCRIZIONEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIZIONE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QUANTITAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQUANTITA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UNITAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUNITA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PREZZOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPREZZO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VARIAZIONEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVARIAZIONE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RIGOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRIGO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PIVAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPIVA
            End Get
        End Property
        
        ''' <summary>
        ''' Includes rows in the Deleted state until their changes are accepted.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' Casts the indexed row to RPT_ATT_EMESSIRow; an index out of range throws from Rows.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As RPT_ATT_EMESSIRow
            Get
                Return CType(Me.Rows(index),RPT_ATT_EMESSIRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Typed event that gives subscribers the row already cast to RPT_ATT_EMESSIRow.
        ''' </summary>
        Public Event RPT_ATT_EMESSIRowChanging As RPT_ATT_EMESSIRowChangeEventHandler
        
    End Class
    
    
End Class
