Partial Public Class SETDATI_2
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ADE_FT_ORDINARIA_DETTAGLIO_LINEEDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddADE_FT_ORDINARIA_DETTAGLIO_LINEERow(ByVal NUMEROLINEA As String, ByVal TIPOCESSIONE As String, ByVal CODICETIPO As String, ByVal CODICEVALORE As String, ByVal DESCRIZIONE As String, ByVal QUANTITA As String, ByVal UNITAMISURA As String, ByVal DATAINIZIO As String, ByVal DATAFINE As String, ByVal PREZZOUNITARIO As String, ByVal VALSCMAG As String, ByVal PREZZOTOTALE As String, ByVal ALIQIVA As String, ByVal NATURA_IVA As String, ByVal TIPOVARIAZIONE As String) As ADE_FT_ORDINARIA_DETTAGLIO_LINEERow
            Dim rowADE_FT_ORDINARIA_DETTAGLIO_LINEERow As ADE_FT_ORDINARIA_DETTAGLIO_LINEERow = CType(Me.NewRow,ADE_FT_ORDINARIA_DETTAGLIO_LINEERow)
            Dim columnValuesArray() As Object = New Object() {NUMEROLINEA, TIPOCESSIONE, CODICETIPO, CODICEVALORE, DESCRIZIONE, QUANTITA, UNITAMISURA, DATAINIZIO, DATAFINE, PREZZOUNITARIO, VALSCMAG, PREZZOTOTALE, ALIQIVA, NATURA_IVA, TIPOVARIAZIONE}
            rowADE_FT_ORDINARIA_DETTAGLIO_LINEERow.ItemArray = columnValuesArray
            Me.Rows.Add(rowADE_FT_ORDINARIA_DETTAGLIO_LINEERow)
            Return rowADE_FT_ORDINARIA_DETTAGLIO_LINEERow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ADE_FT_ORDINARIA_DETTAGLIO_LINEEDataTable = CType(MyBase.Clone,ADE_FT_ORDINARIA_DETTAGLIO_LINEEDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ADE_FT_ORDINARIA_DETTAGLIO_LINEEDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnNUMEROLINEA = MyBase.Columns("NUMEROLINEA")
            Me.columnTIPOCESSIONE = MyBase.Columns("TIPOCESSIONE")
            Me.columnCODICETIPO = MyBase.Columns("CODICETIPO")
            Me.columnCODICEVALORE = MyBase.Columns("CODICEVALORE")
            Me.columnDESCRIZIONE = MyBase.Columns("DESCRIZIONE")
            Me.columnQUANTITA = MyBase.Columns("QUANTITA")
            Me.columnUNITAMISURA = MyBase.Columns("UNITAMISURA")
            Me.columnDATAINIZIO = MyBase.Columns("DATAINIZIO")
            Me.columnDATAFINE = MyBase.Columns("DATAFINE")
            Me.columnPREZZOUNITARIO = MyBase.Columns("PREZZOUNITARIO")
            Me.columnVALSCMAG = MyBase.Columns("VALSCMAG")
            Me.columnPREZZOTOTALE = MyBase.Columns("PREZZOTOTALE")
            Me.columnALIQIVA = MyBase.Columns("ALIQIVA")
            Me.columnNATURA_IVA = MyBase.Columns("NATURA_IVA")
            Me.columnTIPOVARIAZIONE = MyBase.Columns("TIPOVARIAZIONE")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnNUMEROLINEA = New Global.System.Data.DataColumn("NUMEROLINEA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMEROLINEA)
            Me.columnTIPOCESSIONE = New Global.System.Data.DataColumn("TIPOCESSIONE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTIPOCESSIONE)
            Me.columnCODICETIPO = New Global.System.Data.DataColumn("CODICETIPO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODICETIPO)
            Me.columnCODICEVALORE = New Global.System.Data.DataColumn("CODICEVALORE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODICEVALORE)
            Me.columnDESCRIZIONE = New Global.System.Data.DataColumn("DESCRIZIONE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIZIONE)
            Me.columnQUANTITA = New Global.System.Data.DataColumn("QUANTITA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQUANTITA)
            Me.columnUNITAMISURA = New Global.System.Data.DataColumn("UNITAMISURA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUNITAMISURA)
            Me.columnDATAINIZIO = New Global.System.Data.DataColumn("DATAINIZIO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATAINIZIO)
            Me.columnDATAFINE = New Global.System.Data.DataColumn("DATAFINE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATAFINE)
            Me.columnPREZZOUNITARIO = New Global.System.Data.DataColumn("PREZZOUNITARIO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPREZZOUNITARIO)
            Me.columnVALSCMAG = New Global.System.Data.DataColumn("VALSCMAG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVALSCMAG)
            Me.columnPREZZOTOTALE = New Global.System.Data.DataColumn("PREZZOTOTALE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPREZZOTOTALE)
            Me.columnALIQIVA = New Global.System.Data.DataColumn("ALIQIVA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnALIQIVA)
            Me.columnNATURA_IVA = New Global.System.Data.DataColumn("NATURA_IVA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNATURA_IVA)
            Me.columnTIPOVARIAZIONE = New Global.System.Data.DataColumn("TIPOVARIAZIONE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTIPOVARIAZIONE)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewADE_FT_ORDINARIA_DETTAGLIO_LINEERow() As ADE_FT_ORDINARIA_DETTAGLIO_LINEERow
            Return CType(Me.NewRow,ADE_FT_ORDINARIA_DETTAGLIO_LINEERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ADE_FT_ORDINARIA_DETTAGLIO_LINEERow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ADE_FT_ORDINARIA_DETTAGLIO_LINEERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.ADE_FT_ORDINARIA_DETTAGLIO_LINEERowChangedEvent) Is Nothing) Then
                RaiseEvent ADE_FT_ORDINARIA_DETTAGLIO_LINEERowChanged(Me, New ADE_FT_ORDINARIA_DETTAGLIO_LINEERowChangeEvent(CType(e.Row,ADE_FT_ORDINARIA_DETTAGLIO_LINEERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.ADE_FT_ORDINARIA_DETTAGLIO_LINEERowChangingEvent) Is Nothing) Then
                RaiseEvent ADE_FT_ORDINARIA_DETTAGLIO_LINEERowChanging(Me, New ADE_FT_ORDINARIA_DETTAGLIO_LINEERowChangeEvent(CType(e.Row,ADE_FT_ORDINARIA_DETTAGLIO_LINEERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.ADE_FT_ORDINARIA_DETTAGLIO_LINEERowDeletedEvent) Is Nothing) Then
                RaiseEvent ADE_FT_ORDINARIA_DETTAGLIO_LINEERowDeleted(Me, New ADE_FT_ORDINARIA_DETTAGLIO_LINEERowChangeEvent(CType(e.Row,ADE_FT_ORDINARIA_DETTAGLIO_LINEERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.ADE_FT_ORDINARIA_DETTAGLIO_LINEERowDeletingEvent) Is Nothing) Then
                RaiseEvent ADE_FT_ORDINARIA_DETTAGLIO_LINEERowDeleting(Me, New ADE_FT_ORDINARIA_DETTAGLIO_LINEERowChangeEvent(CType(e.Row,ADE_FT_ORDINARIA_DETTAGLIO_LINEERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveADE_FT_ORDINARIA_DETTAGLIO_LINEERow(ByVal row As ADE_FT_ORDINARIA_DETTAGLIO_LINEERow)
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
            attribute2.FixedValue = "ADE_FT_ORDINARIA_DETTAGLIO_LINEEDataTable"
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
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class ADE_FT_ORDINARIA_DATI_RIEPILOGODataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnALIQUOTAIVA As Global.System.Data.DataColumn
        
        Private columnNATURA_IVA As Global.System.Data.DataColumn
        
        Private columnIMPONIBILEIMPORTO As Global.System.Data.DataColumn
        
        Private columnIMPOSTA As Global.System.Data.DataColumn
        
        Private columnARROTONDAMENTO As Global.System.Data.DataColumn
        
        Private columnESIGIBILITA As Global.System.Data.DataColumn
        
        Private columnRIF_NORMATIVO As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "ADE_FT_ORDINARIA_DATI_RIEPILOGO"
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
        Public ReadOnly Property ALIQUOTAIVAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnALIQUOTAIVA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NATURA_IVAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNATURA_IVA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IMPONIBILEIMPORTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIMPONIBILEIMPORTO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IMPOSTAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIMPOSTA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ARROTONDAMENTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnARROTONDAMENTO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ESIGIBILITAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnESIGIBILITA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RIF_NORMATIVOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRIF_NORMATIVO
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As ADE_FT_ORDINARIA_DATI_RIEPILOGORow
            Get
                Return CType(Me.Rows(index),ADE_FT_ORDINARIA_DATI_RIEPILOGORow)
            End Get
        End Property
        
        Public Event ADE_FT_ORDINARIA_DATI_RIEPILOGORowChanging As ADE_FT_ORDINARIA_DATI_RIEPILOGORowChangeEventHandler
        
        Public Event ADE_FT_ORDINARIA_DATI_RIEPILOGORowChanged As ADE_FT_ORDINARIA_DATI_RIEPILOGORowChangeEventHandler
        
        Public Event ADE_FT_ORDINARIA_DATI_RIEPILOGORowDeleting As ADE_FT_ORDINARIA_DATI_RIEPILOGORowChangeEventHandler
        
        Public Event ADE_FT_ORDINARIA_DATI_RIEPILOGORowDeleted As ADE_FT_ORDINARIA_DATI_RIEPILOGORowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddADE_FT_ORDINARIA_DATI_RIEPILOGORow(ByVal row As ADE_FT_ORDINARIA_DATI_RIEPILOGORow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddADE_FT_ORDINARIA_DATI_RIEPILOGORow(ByVal ALIQUOTAIVA As String, ByVal NATURA_IVA As String, ByVal IMPONIBILEIMPORTO As String, ByVal IMPOSTA As String, ByVal ARROTONDAMENTO As String, ByVal ESIGIBILITA As String, ByVal RIF_NORMATIVO As String) As ADE_FT_ORDINARIA_DATI_RIEPILOGORow
            Dim rowADE_FT_ORDINARIA_DATI_RIEPILOGORow As ADE_FT_ORDINARIA_DATI_RIEPILOGORow = CType(Me.NewRow,ADE_FT_ORDINARIA_DATI_RIEPILOGORow)
            Dim columnValuesArray() As Object = New Object() {ALIQUOTAIVA, NATURA_IVA, IMPONIBILEIMPORTO, IMPOSTA, ARROTONDAMENTO, ESIGIBILITA, RIF_NORMATIVO}
            rowADE_FT_ORDINARIA_DATI_RIEPILOGORow.ItemArray = columnValuesArray
            Me.Rows.Add(rowADE_FT_ORDINARIA_DATI_RIEPILOGORow)
            Return rowADE_FT_ORDINARIA_DATI_RIEPILOGORow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ADE_FT_ORDINARIA_DATI_RIEPILOGODataTable = CType(MyBase.Clone,ADE_FT_ORDINARIA_DATI_RIEPILOGODataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ADE_FT_ORDINARIA_DATI_RIEPILOGODataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnALIQUOTAIVA = MyBase.Columns("ALIQUOTAIVA")
            Me.columnNATURA_IVA = MyBase.Columns("NATURA_IVA")
            Me.columnIMPONIBILEIMPORTO = MyBase.Columns("IMPONIBILEIMPORTO")
            Me.columnIMPOSTA = MyBase.Columns("IMPOSTA")
            Me.columnARROTONDAMENTO = MyBase.Columns("ARROTONDAMENTO")
            Me.columnESIGIBILITA = MyBase.Columns("ESIGIBILITA")
            Me.columnRIF_NORMATIVO = MyBase.Columns("RIF_NORMATIVO")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnALIQUOTAIVA = New Global.System.Data.DataColumn("ALIQUOTAIVA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnALIQUOTAIVA)
            Me.columnNATURA_IVA = New Global.System.Data.DataColumn("NATURA_IVA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNATURA_IVA)
            Me.columnIMPONIBILEIMPORTO = New Global.System.Data.DataColumn("IMPONIBILEIMPORTO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIMPONIBILEIMPORTO)
            Me.columnIMPOSTA = New Global.System.Data.DataColumn("IMPOSTA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIMPOSTA)
            Me.columnARROTONDAMENTO = New Global.System.Data.DataColumn("ARROTONDAMENTO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnARROTONDAMENTO)
            Me.columnESIGIBILITA = New Global.System.Data.DataColumn("ESIGIBILITA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnESIGIBILITA)
            Me.columnRIF_NORMATIVO = New Global.System.Data.DataColumn("RIF_NORMATIVO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRIF_NORMATIVO)
            Me.columnALIQUOTAIVA.Caption = "NUMEROLINEA"
            Me.columnNATURA_IVA.Caption = "TIPOCESSIONE"
            Me.columnIMPONIBILEIMPORTO.Caption = "CODICEVALORE"
            Me.columnIMPOSTA.Caption = "UNITAMISURA"
            Me.columnARROTONDAMENTO.Caption = "DATAINIZIO"
            Me.columnESIGIBILITA.Caption = "DATAFINE"
            Me.columnRIF_NORMATIVO.Caption = "PREZZOUNITARIO"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewADE_FT_ORDINARIA_DATI_RIEPILOGORow() As ADE_FT_ORDINARIA_DATI_RIEPILOGORow
            Return CType(Me.NewRow,ADE_FT_ORDINARIA_DATI_RIEPILOGORow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ADE_FT_ORDINARIA_DATI_RIEPILOGORow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ADE_FT_ORDINARIA_DATI_RIEPILOGORow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.ADE_FT_ORDINARIA_DATI_RIEPILOGORowChangedEvent) Is Nothing) Then
                RaiseEvent ADE_FT_ORDINARIA_DATI_RIEPILOGORowChanged(Me, New ADE_FT_ORDINARIA_DATI_RIEPILOGORowChangeEvent(CType(e.Row,ADE_FT_ORDINARIA_DATI_RIEPILOGORow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.ADE_FT_ORDINARIA_DATI_RIEPILOGORowChangingEvent) Is Nothing) Then
                RaiseEvent ADE_FT_ORDINARIA_DATI_RIEPILOGORowChanging(Me, New ADE_FT_ORDINARIA_DATI_RIEPILOGORowChangeEvent(CType(e.Row,ADE_FT_ORDINARIA_DATI_RIEPILOGORow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.ADE_FT_ORDINARIA_DATI_RIEPILOGORowDeletedEvent) Is Nothing) Then
                RaiseEvent ADE_FT_ORDINARIA_DATI_RIEPILOGORowDeleted(Me, New ADE_FT_ORDINARIA_DATI_RIEPILOGORowChangeEvent(CType(e.Row,ADE_FT_ORDINARIA_DATI_RIEPILOGORow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.ADE_FT_ORDINARIA_DATI_RIEPILOGORowDeletingEvent) Is Nothing) Then
                RaiseEvent ADE_FT_ORDINARIA_DATI_RIEPILOGORowDeleting(Me, New ADE_FT_ORDINARIA_DATI_RIEPILOGORowChangeEvent(CType(e.Row,ADE_FT_ORDINARIA_DATI_RIEPILOGORow), e.Action))
            End If
        End Sub
        
    End Class
    
End Class
