Option Strict Off
Option Explicit On

Partial Public Class SETDATI_2
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATEDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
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
            attribute2.FixedValue = "SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATEDataTable"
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
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class SP_READ_GIACENZEDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnCODICE_PRODOTTO As Global.System.Data.DataColumn
        
        Private columnDESCRIZIONE As Global.System.Data.DataColumn
        
        Private columnTOT_GIAC_IN_SINGOLI As Global.System.Data.DataColumn
        
        Private columnGIAC_SINGOLI As Global.System.Data.DataColumn
        
        Private columnGIAC_CONF As Global.System.Data.DataColumn
        
        Private columnGIAC_SFUSO As Global.System.Data.DataColumn
        
        Private columnGIAC_IN_PESO As Global.System.Data.DataColumn
        
        Private columnPRZ_ACQ_NETTO As Global.System.Data.DataColumn
        
        Private columnPRZ_VEN_LORDO As Global.System.Data.DataColumn
        
        Private columnPRZ_ACQ_NETTOXQTA As Global.System.Data.DataColumn
        
        Private columnPRZ_VEN_LORDOXQTA As Global.System.Data.DataColumn
        
        Private columnCODICE_ARTICOLO As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "SP_READ_GIACENZE"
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
        Public ReadOnly Property CODICE_PRODOTTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODICE_PRODOTTO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DESCRIZIONEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIZIONE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TOT_GIAC_IN_SINGOLIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOT_GIAC_IN_SINGOLI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GIAC_SINGOLIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGIAC_SINGOLI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GIAC_CONFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGIAC_CONF
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GIAC_SFUSOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGIAC_SFUSO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GIAC_IN_PESOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGIAC_IN_PESO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PRZ_ACQ_NETTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRZ_ACQ_NETTO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PRZ_VEN_LORDOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRZ_VEN_LORDO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PRZ_ACQ_NETTOXQTAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRZ_ACQ_NETTOXQTA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PRZ_VEN_LORDOXQTAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRZ_VEN_LORDOXQTA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CODICE_ARTICOLOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODICE_ARTICOLO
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As SP_READ_GIACENZERow
            Get
                Return CType(Me.Rows(index),SP_READ_GIACENZERow)
            End Get
        End Property
        
        Public Event SP_READ_GIACENZERowChanging As SP_READ_GIACENZERowChangeEventHandler
        
        Public Event SP_READ_GIACENZERowChanged As SP_READ_GIACENZERowChangeEventHandler
        
        Public Event SP_READ_GIACENZERowDeleting As SP_READ_GIACENZERowChangeEventHandler
        
        Public Event SP_READ_GIACENZERowDeleted As SP_READ_GIACENZERowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddSP_READ_GIACENZERow(ByVal row As SP_READ_GIACENZERow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddSP_READ_GIACENZERow( _
                    ByVal CODICE_PRODOTTO As String,  _
                    ByVal DESCRIZIONE As String,  _
                    ByVal TOT_GIAC_IN_SINGOLI As Double,  _
                    ByVal GIAC_SINGOLI As Double,  _
                    ByVal GIAC_CONF As Double,  _
                    ByVal GIAC_SFUSO As Double,  _
                    ByVal GIAC_IN_PESO As Double,  _
                    ByVal PRZ_ACQ_NETTO As Double,  _
                    ByVal PRZ_VEN_LORDO As Decimal,  _
                    ByVal PRZ_ACQ_NETTOXQTA As Decimal,  _
                    ByVal PRZ_VEN_LORDOXQTA As Decimal,  _
                    ByVal CODICE_ARTICOLO As String) As SP_READ_GIACENZERow
            Dim rowSP_READ_GIACENZERow As SP_READ_GIACENZERow = CType(Me.NewRow,SP_READ_GIACENZERow)
            Dim columnValuesArray() As Object = New Object() {CODICE_PRODOTTO, DESCRIZIONE, TOT_GIAC_IN_SINGOLI, GIAC_SINGOLI, GIAC_CONF, GIAC_SFUSO, GIAC_IN_PESO, PRZ_ACQ_NETTO, PRZ_VEN_LORDO, PRZ_ACQ_NETTOXQTA, PRZ_VEN_LORDOXQTA, CODICE_ARTICOLO}
            rowSP_READ_GIACENZERow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSP_READ_GIACENZERow)
            Return rowSP_READ_GIACENZERow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SP_READ_GIACENZEDataTable = CType(MyBase.Clone,SP_READ_GIACENZEDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SP_READ_GIACENZEDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnCODICE_PRODOTTO = MyBase.Columns("CODICE PRODOTTO")
            Me.columnDESCRIZIONE = MyBase.Columns("DESCRIZIONE")
            Me.columnTOT_GIAC_IN_SINGOLI = MyBase.Columns("TOT_GIAC_IN_SINGOLI")
            Me.columnGIAC_SINGOLI = MyBase.Columns("GIAC_SINGOLI")
            Me.columnGIAC_CONF = MyBase.Columns("GIAC_CONF")
            Me.columnGIAC_SFUSO = MyBase.Columns("GIAC_SFUSO")
            Me.columnGIAC_IN_PESO = MyBase.Columns("GIAC_IN_PESO")
            Me.columnPRZ_ACQ_NETTO = MyBase.Columns("PRZ_ACQ_NETTO")
            Me.columnPRZ_VEN_LORDO = MyBase.Columns("PRZ_VEN_LORDO")
            Me.columnPRZ_ACQ_NETTOXQTA = MyBase.Columns("PRZ_ACQ_NETTOXQTA")
            Me.columnPRZ_VEN_LORDOXQTA = MyBase.Columns("PRZ_VEN_LORDOXQTA")
            Me.columnCODICE_ARTICOLO = MyBase.Columns("CODICE_ARTICOLO")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnCODICE_PRODOTTO = New Global.System.Data.DataColumn("CODICE PRODOTTO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODICE_PRODOTTO)
            Me.columnDESCRIZIONE = New Global.System.Data.DataColumn("DESCRIZIONE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIZIONE)
            Me.columnTOT_GIAC_IN_SINGOLI = New Global.System.Data.DataColumn("TOT_GIAC_IN_SINGOLI", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOT_GIAC_IN_SINGOLI)
            Me.columnGIAC_SINGOLI = New Global.System.Data.DataColumn("GIAC_SINGOLI", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGIAC_SINGOLI)
            Me.columnGIAC_CONF = New Global.System.Data.DataColumn("GIAC_CONF", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGIAC_CONF)
            Me.columnGIAC_SFUSO = New Global.System.Data.DataColumn("GIAC_SFUSO", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGIAC_SFUSO)
            Me.columnGIAC_IN_PESO = New Global.System.Data.DataColumn("GIAC_IN_PESO", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGIAC_IN_PESO)
            Me.columnPRZ_ACQ_NETTO = New Global.System.Data.DataColumn("PRZ_ACQ_NETTO", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRZ_ACQ_NETTO)
            Me.columnPRZ_VEN_LORDO = New Global.System.Data.DataColumn("PRZ_VEN_LORDO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRZ_VEN_LORDO)
            Me.columnPRZ_ACQ_NETTOXQTA = New Global.System.Data.DataColumn("PRZ_ACQ_NETTOXQTA", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRZ_ACQ_NETTOXQTA)
            Me.columnPRZ_VEN_LORDOXQTA = New Global.System.Data.DataColumn("PRZ_VEN_LORDOXQTA", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRZ_VEN_LORDOXQTA)
            Me.columnCODICE_ARTICOLO = New Global.System.Data.DataColumn("CODICE_ARTICOLO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODICE_ARTICOLO)
            Me.columnCODICE_PRODOTTO.MaxLength = 16
            Me.columnDESCRIZIONE.MaxLength = 200
            Me.columnCODICE_ARTICOLO.MaxLength = 16
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSP_READ_GIACENZERow() As SP_READ_GIACENZERow
            Return CType(Me.NewRow,SP_READ_GIACENZERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SP_READ_GIACENZERow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SP_READ_GIACENZERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SP_READ_GIACENZERowChangedEvent) Is Nothing) Then
                RaiseEvent SP_READ_GIACENZERowChanged(Me, New SP_READ_GIACENZERowChangeEvent(CType(e.Row,SP_READ_GIACENZERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SP_READ_GIACENZERowChangingEvent) Is Nothing) Then
                RaiseEvent SP_READ_GIACENZERowChanging(Me, New SP_READ_GIACENZERowChangeEvent(CType(e.Row,SP_READ_GIACENZERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SP_READ_GIACENZERowDeletedEvent) Is Nothing) Then
                RaiseEvent SP_READ_GIACENZERowDeleted(Me, New SP_READ_GIACENZERowChangeEvent(CType(e.Row,SP_READ_GIACENZERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.SP_READ_GIACENZERowDeletingEvent) Is Nothing) Then
                RaiseEvent SP_READ_GIACENZERowDeleting(Me, New SP_READ_GIACENZERowChangeEvent(CType(e.Row,SP_READ_GIACENZERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveSP_READ_GIACENZERow(ByVal row As SP_READ_GIACENZERow)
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
            attribute2.FixedValue = "SP_READ_GIACENZEDataTable"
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
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class REPORT_MOVIMENTICAUSALIONDEMANDDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnDATAMOVIMENTO As Global.System.Data.DataColumn
        
        Private columnVARIAZIONE As Global.System.Data.DataColumn
        
        Private columnVARIAZIONESFUSO As Global.System.Data.DataColumn
        
        Private columnPERSONA As Global.System.Data.DataColumn
        
        Private columnCAUSALE_O_PRODOTTO As Global.System.Data.DataColumn
        
        Private columnINFO As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "REPORT_MOVIMENTICAUSALIONDEMAND"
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
        Public ReadOnly Property DATAMOVIMENTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATAMOVIMENTO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VARIAZIONEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVARIAZIONE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VARIAZIONESFUSOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVARIAZIONESFUSO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PERSONAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPERSONA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CAUSALE_O_PRODOTTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCAUSALE_O_PRODOTTO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property INFOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnINFO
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As REPORT_MOVIMENTICAUSALIONDEMANDRow
            Get
                Return CType(Me.Rows(index),REPORT_MOVIMENTICAUSALIONDEMANDRow)
            End Get
        End Property
        
        Public Event REPORT_MOVIMENTICAUSALIONDEMANDRowChanging As REPORT_MOVIMENTICAUSALIONDEMANDRowChangeEventHandler
        
    End Class
    
End Class
