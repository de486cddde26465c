Partial Public Class SETDATI
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RPT_LISTARALRETORDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PREZZOVENDITAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPREZZOVENDITA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATAIMPORTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATAIMPORT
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As RPT_LISTARALRETORRow
            Get
                Return CType(Me.Rows(index),RPT_LISTARALRETORRow)
            End Get
        End Property
        
        Public Event RPT_LISTARALRETORRowChanging As RPT_LISTARALRETORRowChangeEventHandler
        
        Public Event RPT_LISTARALRETORRowChanged As RPT_LISTARALRETORRowChangeEventHandler
        
        Public Event RPT_LISTARALRETORRowDeleting As RPT_LISTARALRETORRowChangeEventHandler
        
        Public Event RPT_LISTARALRETORRowDeleted As RPT_LISTARALRETORRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddRPT_LISTARALRETORRow(ByVal row As RPT_LISTARALRETORRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddRPT_LISTARALRETORRow(ByVal GIACENZAINIZIALE As String, ByVal TITOLO As String, ByVal BARCODE As String, ByVal BARCODEUSCITA As String, ByVal PREZZOVENDITA As String, ByVal DATAIMPORT As String) As RPT_LISTARALRETORRow
            Dim rowRPT_LISTARALRETORRow As RPT_LISTARALRETORRow = CType(Me.NewRow,RPT_LISTARALRETORRow)
            Dim columnValuesArray() As Object = New Object() {GIACENZAINIZIALE, TITOLO, BARCODE, BARCODEUSCITA, PREZZOVENDITA, DATAIMPORT}
            rowRPT_LISTARALRETORRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowRPT_LISTARALRETORRow)
            Return rowRPT_LISTARALRETORRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RPT_LISTARALRETORDataTable = CType(MyBase.Clone,RPT_LISTARALRETORDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RPT_LISTARALRETORDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnGIACENZAINIZIALE = MyBase.Columns("GIACENZAINIZIALE")
            Me.columnTITOLO = MyBase.Columns("TITOLO")
            Me.columnBARCODE = MyBase.Columns("BARCODE")
            Me.columnBARCODEUSCITA = MyBase.Columns("BARCODEUSCITA")
            Me.columnPREZZOVENDITA = MyBase.Columns("PREZZOVENDITA")
            Me.columnDATAIMPORT = MyBase.Columns("DATAIMPORT")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnGIACENZAINIZIALE = New Global.System.Data.DataColumn("GIACENZAINIZIALE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGIACENZAINIZIALE)
            Me.columnTITOLO = New Global.System.Data.DataColumn("TITOLO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTITOLO)
            Me.columnBARCODE = New Global.System.Data.DataColumn("BARCODE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBARCODE)
            Me.columnBARCODEUSCITA = New Global.System.Data.DataColumn("BARCODEUSCITA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBARCODEUSCITA)
            Me.columnPREZZOVENDITA = New Global.System.Data.DataColumn("PREZZOVENDITA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPREZZOVENDITA)
            Me.columnDATAIMPORT = New Global.System.Data.DataColumn("DATAIMPORT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATAIMPORT)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewRPT_LISTARALRETORRow() As RPT_LISTARALRETORRow
            Return CType(Me.NewRow,RPT_LISTARALRETORRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RPT_LISTARALRETORRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RPT_LISTARALRETORRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.RPT_LISTARALRETORRowChangedEvent) Is Nothing) Then
                RaiseEvent RPT_LISTARALRETORRowChanged(Me, New RPT_LISTARALRETORRowChangeEvent(CType(e.Row,RPT_LISTARALRETORRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.RPT_LISTARALRETORRowChangingEvent) Is Nothing) Then
                RaiseEvent RPT_LISTARALRETORRowChanging(Me, New RPT_LISTARALRETORRowChangeEvent(CType(e.Row,RPT_LISTARALRETORRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.RPT_LISTARALRETORRowDeletedEvent) Is Nothing) Then
                RaiseEvent RPT_LISTARALRETORRowDeleted(Me, New RPT_LISTARALRETORRowChangeEvent(CType(e.Row,RPT_LISTARALRETORRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.RPT_LISTARALRETORRowDeletingEvent) Is Nothing) Then
                RaiseEvent RPT_LISTARALRETORRowDeleting(Me, New RPT_LISTARALRETORRowChangeEvent(CType(e.Row,RPT_LISTARALRETORRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveRPT_LISTARALRETORRow(ByVal row As RPT_LISTARALRETORRow)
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
            attribute2.FixedValue = "RPT_LISTARALRETORDataTable"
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
    Partial Public Class RPT_MARGINIDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private _column_CODICE_PRODOTTO_ As Global.System.Data.DataColumn
        
        Private _column_CODICE_FORNITORE_ As Global.System.Data.DataColumn
        
        Private _column_DESCRIZIONE_ As Global.System.Data.DataColumn
        
        Private _column_PREZZO_VENDITA_ As Global.System.Data.DataColumn
        
        Private _column_PREZZO_ACQUISTO_ As Global.System.Data.DataColumn
        
        Private _column_MARGINE_IVATO_ As Global.System.Data.DataColumn
        
        Private _column_MARGINE_NON_IVATO_ As Global.System.Data.DataColumn
        
        Private _column_QTA_VENDUTA_ As Global.System.Data.DataColumn
        
        Private _column_TOT_PREZZOVENDITA_ As Global.System.Data.DataColumn
        
        Private _column_TOT_PREZZOACQUISTO_ As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "RPT_MARGINI"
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
        Public ReadOnly Property __CODICE_PRODOTTO_Column() As Global.System.Data.DataColumn
            Get
                Return Me._column_CODICE_PRODOTTO_
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property __CODICE_FORNITORE_Column() As Global.System.Data.DataColumn
            Get
                Return Me._column_CODICE_FORNITORE_
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property __DESCRIZIONE_Column() As Global.System.Data.DataColumn
            Get
                Return Me._column_DESCRIZIONE_
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property __PREZZO_VENDITA_Column() As Global.System.Data.DataColumn
            Get
                Return Me._column_PREZZO_VENDITA_
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property __PREZZO_ACQUISTO_Column() As Global.System.Data.DataColumn
            Get
                Return Me._column_PREZZO_ACQUISTO_
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property __MARGINE_IVATO_Column() As Global.System.Data.DataColumn
            Get
                Return Me._column_MARGINE_IVATO_
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property __MARGINE_NON_IVATO_Column() As Global.System.Data.DataColumn
            Get
                Return Me._column_MARGINE_NON_IVATO_
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property __QTA_VENDUTA_Column() As Global.System.Data.DataColumn
            Get
                Return Me._column_QTA_VENDUTA_
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property __TOT_PREZZOVENDITA_Column() As Global.System.Data.DataColumn
            Get
                Return Me._column_TOT_PREZZOVENDITA_
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property __TOT_PREZZOACQUISTO_Column() As Global.System.Data.DataColumn
            Get
                Return Me._column_TOT_PREZZOACQUISTO_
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As RPT_MARGINIRow
            Get
                Return CType(Me.Rows(index),RPT_MARGINIRow)
            End Get
        End Property
        
        Public Event RPT_MARGINIRowChanging As RPT_MARGINIRowChangeEventHandler
        
        Public Event RPT_MARGINIRowChanged As RPT_MARGINIRowChangeEventHandler
        
        Public Event RPT_MARGINIRowDeleting As RPT_MARGINIRowChangeEventHandler
        
        Public Event RPT_MARGINIRowDeleted As RPT_MARGINIRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddRPT_MARGINIRow(ByVal row As RPT_MARGINIRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddRPT_MARGINIRow( _
                    ByVal CODICE_PRODOTTO As String,  _
                    ByVal CODICE_FORNITORE As String,  _
                    ByVal DESCRIZIONE As String,  _
                    ByVal PREZZO_VENDITA As Decimal,  _
                    ByVal PREZZO_ACQUISTO As Decimal,  _
                    ByVal MARGINE_IVATO As Decimal,  _
                    ByVal MARGINE_NON_IVATO As Decimal,  _
                    ByVal QTA_VENDUTA As Decimal,  _
                    ByVal TOT_PREZZOVENDITA As Decimal,  _
                    ByVal TOT_PREZZOACQUISTO As Decimal) As RPT_MARGINIRow
            Dim rowRPT_MARGINIRow As RPT_MARGINIRow = CType(Me.NewRow,RPT_MARGINIRow)
            Dim columnValuesArray() As Object = New Object() {CODICE_PRODOTTO, CODICE_FORNITORE, DESCRIZIONE, PREZZO_VENDITA, PREZZO_ACQUISTO, MARGINE_IVATO, MARGINE_NON_IVATO, QTA_VENDUTA, TOT_PREZZOVENDITA, TOT_PREZZOACQUISTO}
            rowRPT_MARGINIRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowRPT_MARGINIRow)
            Return rowRPT_MARGINIRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RPT_MARGINIDataTable = CType(MyBase.Clone,RPT_MARGINIDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RPT_MARGINIDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me._column_CODICE_PRODOTTO_ = MyBase.Columns("[CODICE PRODOTTO]")
            Me._column_CODICE_FORNITORE_ = MyBase.Columns("[CODICE FORNITORE]")
            Me._column_DESCRIZIONE_ = MyBase.Columns("[DESCRIZIONE]")
            Me._column_PREZZO_VENDITA_ = MyBase.Columns("[PREZZO VENDITA]")
            Me._column_PREZZO_ACQUISTO_ = MyBase.Columns("[PREZZO ACQUISTO]")
            Me._column_MARGINE_IVATO_ = MyBase.Columns("[MARGINE IVATO]")
            Me._column_MARGINE_NON_IVATO_ = MyBase.Columns("[MARGINE NON IVATO]")
            Me._column_QTA_VENDUTA_ = MyBase.Columns("[QTA VENDUTA]")
            Me._column_TOT_PREZZOVENDITA_ = MyBase.Columns("[TOT_PREZZOVENDITA]")
            Me._column_TOT_PREZZOACQUISTO_ = MyBase.Columns("[TOT_PREZZOACQUISTO]")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me._column_CODICE_PRODOTTO_ = New Global.System.Data.DataColumn("[CODICE PRODOTTO]", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._column_CODICE_PRODOTTO_)
            Me._column_CODICE_FORNITORE_ = New Global.System.Data.DataColumn("[CODICE FORNITORE]", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._column_CODICE_FORNITORE_)
            Me._column_DESCRIZIONE_ = New Global.System.Data.DataColumn("[DESCRIZIONE]", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._column_DESCRIZIONE_)
            Me._column_PREZZO_VENDITA_ = New Global.System.Data.DataColumn("[PREZZO VENDITA]", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._column_PREZZO_VENDITA_)
            Me._column_PREZZO_ACQUISTO_ = New Global.System.Data.DataColumn("[PREZZO ACQUISTO]", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._column_PREZZO_ACQUISTO_)
            Me._column_MARGINE_IVATO_ = New Global.System.Data.DataColumn("[MARGINE IVATO]", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._column_MARGINE_IVATO_)
            Me._column_MARGINE_NON_IVATO_ = New Global.System.Data.DataColumn("[MARGINE NON IVATO]", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._column_MARGINE_NON_IVATO_)
            Me._column_QTA_VENDUTA_ = New Global.System.Data.DataColumn("[QTA VENDUTA]", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._column_QTA_VENDUTA_)
            Me._column_TOT_PREZZOVENDITA_ = New Global.System.Data.DataColumn("[TOT_PREZZOVENDITA]", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._column_TOT_PREZZOVENDITA_)
            Me._column_TOT_PREZZOACQUISTO_ = New Global.System.Data.DataColumn("[TOT_PREZZOACQUISTO]", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._column_TOT_PREZZOACQUISTO_)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewRPT_MARGINIRow() As RPT_MARGINIRow
            Return CType(Me.NewRow,RPT_MARGINIRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RPT_MARGINIRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RPT_MARGINIRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.RPT_MARGINIRowChangedEvent) Is Nothing) Then
                RaiseEvent RPT_MARGINIRowChanged(Me, New RPT_MARGINIRowChangeEvent(CType(e.Row,RPT_MARGINIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.RPT_MARGINIRowChangingEvent) Is Nothing) Then
                RaiseEvent RPT_MARGINIRowChanging(Me, New RPT_MARGINIRowChangeEvent(CType(e.Row,RPT_MARGINIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.RPT_MARGINIRowDeletedEvent) Is Nothing) Then
                RaiseEvent RPT_MARGINIRowDeleted(Me, New RPT_MARGINIRowChangeEvent(CType(e.Row,RPT_MARGINIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.RPT_MARGINIRowDeletingEvent) Is Nothing) Then
                RaiseEvent RPT_MARGINIRowDeleting(Me, New RPT_MARGINIRowChangeEvent(CType(e.Row,RPT_MARGINIRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveRPT_MARGINIRow(ByVal row As RPT_MARGINIRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
