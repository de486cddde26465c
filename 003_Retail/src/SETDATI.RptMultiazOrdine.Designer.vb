Option Strict Off
Option Explicit On

Partial Public Class SETDATI
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RPT_MULTIAZ_ORDINEDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTADAEVADEREColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTADAEVADERE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTAULTEVASIONEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTAULTEVASIONE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GIACENZAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGIACENZA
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As RPT_MULTIAZ_ORDINERow
            Get
                Return CType(Me.Rows(index),RPT_MULTIAZ_ORDINERow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddRPT_MULTIAZ_ORDINERow(ByVal row As RPT_MULTIAZ_ORDINERow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddRPT_MULTIAZ_ORDINERow(ByVal CODICE As String, ByVal DENOMINAZIONE As String, ByVal CODUNITA As String, ByVal QTARICHIESTA As String, ByVal QTAEVASA As String, ByVal QTADAEVADERE As String, ByVal QTAULTEVASIONE As String, ByVal GIACENZA As String) As RPT_MULTIAZ_ORDINERow
            Dim rowRPT_MULTIAZ_ORDINERow As RPT_MULTIAZ_ORDINERow = CType(Me.NewRow,RPT_MULTIAZ_ORDINERow)
            Dim columnValuesArray() As Object = New Object() {CODICE, DENOMINAZIONE, CODUNITA, QTARICHIESTA, QTAEVASA, QTADAEVADERE, QTAULTEVASIONE, GIACENZA}
            rowRPT_MULTIAZ_ORDINERow.ItemArray = columnValuesArray
            Me.Rows.Add(rowRPT_MULTIAZ_ORDINERow)
            Return rowRPT_MULTIAZ_ORDINERow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RPT_MULTIAZ_ORDINEDataTable = CType(MyBase.Clone,RPT_MULTIAZ_ORDINEDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RPT_MULTIAZ_ORDINEDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnCODICE = MyBase.Columns("CODICE")
            Me.columnDENOMINAZIONE = MyBase.Columns("DENOMINAZIONE")
            Me.columnCODUNITA = MyBase.Columns("CODUNITA")
            Me.columnQTARICHIESTA = MyBase.Columns("QTARICHIESTA")
            Me.columnQTAEVASA = MyBase.Columns("QTAEVASA")
            Me.columnQTADAEVADERE = MyBase.Columns("QTADAEVADERE")
            Me.columnQTAULTEVASIONE = MyBase.Columns("QTAULTEVASIONE")
            Me.columnGIACENZA = MyBase.Columns("GIACENZA")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnCODICE = New Global.System.Data.DataColumn("CODICE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODICE)
            Me.columnDENOMINAZIONE = New Global.System.Data.DataColumn("DENOMINAZIONE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDENOMINAZIONE)
            Me.columnCODUNITA = New Global.System.Data.DataColumn("CODUNITA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODUNITA)
            Me.columnQTARICHIESTA = New Global.System.Data.DataColumn("QTARICHIESTA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTARICHIESTA)
            Me.columnQTAEVASA = New Global.System.Data.DataColumn("QTAEVASA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTAEVASA)
            Me.columnQTADAEVADERE = New Global.System.Data.DataColumn("QTADAEVADERE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTADAEVADERE)
            Me.columnQTAULTEVASIONE = New Global.System.Data.DataColumn("QTAULTEVASIONE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTAULTEVASIONE)
            Me.columnGIACENZA = New Global.System.Data.DataColumn("GIACENZA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGIACENZA)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewRPT_MULTIAZ_ORDINERow() As RPT_MULTIAZ_ORDINERow
            Return CType(Me.NewRow,RPT_MULTIAZ_ORDINERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RPT_MULTIAZ_ORDINERow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RPT_MULTIAZ_ORDINERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.RPT_MULTIAZ_ORDINERowChangedEvent) Is Nothing) Then
                RaiseEvent RPT_MULTIAZ_ORDINERowChanged(Me, New RPT_MULTIAZ_ORDINERowChangeEvent(CType(e.Row,RPT_MULTIAZ_ORDINERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.RPT_MULTIAZ_ORDINERowChangingEvent) Is Nothing) Then
                RaiseEvent RPT_MULTIAZ_ORDINERowChanging(Me, New RPT_MULTIAZ_ORDINERowChangeEvent(CType(e.Row,RPT_MULTIAZ_ORDINERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.RPT_MULTIAZ_ORDINERowDeletedEvent) Is Nothing) Then
                RaiseEvent RPT_MULTIAZ_ORDINERowDeleted(Me, New RPT_MULTIAZ_ORDINERowChangeEvent(CType(e.Row,RPT_MULTIAZ_ORDINERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.RPT_MULTIAZ_ORDINERowDeletingEvent) Is Nothing) Then
                RaiseEvent RPT_MULTIAZ_ORDINERowDeleting(Me, New RPT_MULTIAZ_ORDINERowChangeEvent(CType(e.Row,RPT_MULTIAZ_ORDINERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveRPT_MULTIAZ_ORDINERow(ByVal row As RPT_MULTIAZ_ORDINERow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As SETDATI = New SETDATI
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
            attribute2.FixedValue = "RPT_MULTIAZ_ORDINEDataTable"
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
    Partial Public Class RPT_NEW_ORDINI_REPORTTABACCHIDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnDESCRIZIONE As Global.System.Data.DataColumn
        
        Private columnCODARTFOR As Global.System.Data.DataColumn
        
        Private columnQUANTITA As Global.System.Data.DataColumn
        
        Private columnPREZZOVENDITA As Global.System.Data.DataColumn
        
        Private columnTOTRIGA As Global.System.Data.DataColumn
        
        Private columnMARCA As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "RPT_NEW_ORDINI_REPORTTABACCHI"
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
        Public ReadOnly Property DESCRIZIONEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIZIONE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CODARTFORColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODARTFOR
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QUANTITAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQUANTITA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PREZZOVENDITAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPREZZOVENDITA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TOTRIGAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTRIGA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MARCAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMARCA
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As RPT_NEW_ORDINI_REPORTTABACCHIRow
            Get
                Return CType(Me.Rows(index),RPT_NEW_ORDINI_REPORTTABACCHIRow)
            End Get
        End Property
        
        Public Event RPT_NEW_ORDINI_REPORTTABACCHIRowChanging As RPT_NEW_ORDINI_REPORTTABACCHIRowChangeEventHandler
        
        Public Event RPT_NEW_ORDINI_REPORTTABACCHIRowChanged As RPT_NEW_ORDINI_REPORTTABACCHIRowChangeEventHandler
        
        Public Event RPT_NEW_ORDINI_REPORTTABACCHIRowDeleting As RPT_NEW_ORDINI_REPORTTABACCHIRowChangeEventHandler
        
        Public Event RPT_NEW_ORDINI_REPORTTABACCHIRowDeleted As RPT_NEW_ORDINI_REPORTTABACCHIRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddRPT_NEW_ORDINI_REPORTTABACCHIRow(ByVal row As RPT_NEW_ORDINI_REPORTTABACCHIRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddRPT_NEW_ORDINI_REPORTTABACCHIRow(ByVal DESCRIZIONE As String, ByVal CODARTFOR As String, ByVal QUANTITA As String, ByVal PREZZOVENDITA As String, ByVal TOTRIGA As String, ByVal MARCA As String) As RPT_NEW_ORDINI_REPORTTABACCHIRow
            Dim rowRPT_NEW_ORDINI_REPORTTABACCHIRow As RPT_NEW_ORDINI_REPORTTABACCHIRow = CType(Me.NewRow,RPT_NEW_ORDINI_REPORTTABACCHIRow)
            Dim columnValuesArray() As Object = New Object() {DESCRIZIONE, CODARTFOR, QUANTITA, PREZZOVENDITA, TOTRIGA, MARCA}
            rowRPT_NEW_ORDINI_REPORTTABACCHIRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowRPT_NEW_ORDINI_REPORTTABACCHIRow)
            Return rowRPT_NEW_ORDINI_REPORTTABACCHIRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RPT_NEW_ORDINI_REPORTTABACCHIDataTable = CType(MyBase.Clone,RPT_NEW_ORDINI_REPORTTABACCHIDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RPT_NEW_ORDINI_REPORTTABACCHIDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnDESCRIZIONE = MyBase.Columns("DESCRIZIONE")
            Me.columnCODARTFOR = MyBase.Columns("CODARTFOR")
            Me.columnQUANTITA = MyBase.Columns("QUANTITA")
            Me.columnPREZZOVENDITA = MyBase.Columns("PREZZOVENDITA")
            Me.columnTOTRIGA = MyBase.Columns("TOTRIGA")
            Me.columnMARCA = MyBase.Columns("MARCA")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnDESCRIZIONE = New Global.System.Data.DataColumn("DESCRIZIONE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIZIONE)
            Me.columnCODARTFOR = New Global.System.Data.DataColumn("CODARTFOR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODARTFOR)
            Me.columnQUANTITA = New Global.System.Data.DataColumn("QUANTITA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQUANTITA)
            Me.columnPREZZOVENDITA = New Global.System.Data.DataColumn("PREZZOVENDITA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPREZZOVENDITA)
            Me.columnTOTRIGA = New Global.System.Data.DataColumn("TOTRIGA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTRIGA)
            Me.columnMARCA = New Global.System.Data.DataColumn("MARCA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMARCA)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewRPT_NEW_ORDINI_REPORTTABACCHIRow() As RPT_NEW_ORDINI_REPORTTABACCHIRow
            Return CType(Me.NewRow,RPT_NEW_ORDINI_REPORTTABACCHIRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RPT_NEW_ORDINI_REPORTTABACCHIRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RPT_NEW_ORDINI_REPORTTABACCHIRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.RPT_NEW_ORDINI_REPORTTABACCHIRowChangedEvent) Is Nothing) Then
                RaiseEvent RPT_NEW_ORDINI_REPORTTABACCHIRowChanged(Me, New RPT_NEW_ORDINI_REPORTTABACCHIRowChangeEvent(CType(e.Row,RPT_NEW_ORDINI_REPORTTABACCHIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.RPT_NEW_ORDINI_REPORTTABACCHIRowChangingEvent) Is Nothing) Then
                RaiseEvent RPT_NEW_ORDINI_REPORTTABACCHIRowChanging(Me, New RPT_NEW_ORDINI_REPORTTABACCHIRowChangeEvent(CType(e.Row,RPT_NEW_ORDINI_REPORTTABACCHIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.RPT_NEW_ORDINI_REPORTTABACCHIRowDeletedEvent) Is Nothing) Then
                RaiseEvent RPT_NEW_ORDINI_REPORTTABACCHIRowDeleted(Me, New RPT_NEW_ORDINI_REPORTTABACCHIRowChangeEvent(CType(e.Row,RPT_NEW_ORDINI_REPORTTABACCHIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.RPT_NEW_ORDINI_REPORTTABACCHIRowDeletingEvent) Is Nothing) Then
                RaiseEvent RPT_NEW_ORDINI_REPORTTABACCHIRowDeleting(Me, New RPT_NEW_ORDINI_REPORTTABACCHIRowChangeEvent(CType(e.Row,RPT_NEW_ORDINI_REPORTTABACCHIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveRPT_NEW_ORDINI_REPORTTABACCHIRow(ByVal row As RPT_NEW_ORDINI_REPORTTABACCHIRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
