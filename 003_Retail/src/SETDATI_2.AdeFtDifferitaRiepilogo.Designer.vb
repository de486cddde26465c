Option Strict Off
Option Explicit On

Partial Public Class SETDATI_2
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ADE_FT_DIFFERITA_DATI_RIEPILOGODataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "ADE_FT_DIFFERITA_DATI_RIEPILOGO"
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
        Public ReadOnly Property ESIGIBILITAIVAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnESIGIBILITAIVA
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As ADE_FT_DIFFERITA_DATI_RIEPILOGORow
            Get
                Return CType(Me.Rows(index),ADE_FT_DIFFERITA_DATI_RIEPILOGORow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddADE_FT_DIFFERITA_DATI_RIEPILOGORow(ByVal row As ADE_FT_DIFFERITA_DATI_RIEPILOGORow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddADE_FT_DIFFERITA_DATI_RIEPILOGORow(ByVal ALIQUOTAIVA As String, ByVal NATURA_IVA As String, ByVal IMPONIBILEIMPORTO As String, ByVal IMPOSTA As String, ByVal ARROTONDAMENTO As String, ByVal ESIGIBILITAIVA As String, ByVal RIF_NORMATIVO As String) As ADE_FT_DIFFERITA_DATI_RIEPILOGORow
            Dim rowADE_FT_DIFFERITA_DATI_RIEPILOGORow As ADE_FT_DIFFERITA_DATI_RIEPILOGORow = CType(Me.NewRow,ADE_FT_DIFFERITA_DATI_RIEPILOGORow)
            Dim columnValuesArray() As Object = New Object() {ALIQUOTAIVA, NATURA_IVA, IMPONIBILEIMPORTO, IMPOSTA, ARROTONDAMENTO, ESIGIBILITAIVA, RIF_NORMATIVO}
            rowADE_FT_DIFFERITA_DATI_RIEPILOGORow.ItemArray = columnValuesArray
            Me.Rows.Add(rowADE_FT_DIFFERITA_DATI_RIEPILOGORow)
            Return rowADE_FT_DIFFERITA_DATI_RIEPILOGORow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ADE_FT_DIFFERITA_DATI_RIEPILOGODataTable = CType(MyBase.Clone,ADE_FT_DIFFERITA_DATI_RIEPILOGODataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ADE_FT_DIFFERITA_DATI_RIEPILOGODataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnALIQUOTAIVA = MyBase.Columns("ALIQUOTAIVA")
            Me.columnNATURA_IVA = MyBase.Columns("NATURA_IVA")
            Me.columnIMPONIBILEIMPORTO = MyBase.Columns("IMPONIBILEIMPORTO")
            Me.columnIMPOSTA = MyBase.Columns("IMPOSTA")
            Me.columnARROTONDAMENTO = MyBase.Columns("ARROTONDAMENTO")
            Me.columnESIGIBILITAIVA = MyBase.Columns("ESIGIBILITAIVA")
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
            Me.columnESIGIBILITAIVA = New Global.System.Data.DataColumn("ESIGIBILITAIVA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnESIGIBILITAIVA)
            Me.columnRIF_NORMATIVO = New Global.System.Data.DataColumn("RIF_NORMATIVO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRIF_NORMATIVO)
            Me.columnALIQUOTAIVA.Caption = "NUMEROLINEA"
            Me.columnNATURA_IVA.Caption = "TIPOCESSIONE"
            Me.columnIMPONIBILEIMPORTO.Caption = "CODICEVALORE"
            Me.columnIMPOSTA.Caption = "UNITAMISURA"
            Me.columnARROTONDAMENTO.Caption = "DATAINIZIO"
            Me.columnESIGIBILITAIVA.Caption = "DATAFINE"
            Me.columnRIF_NORMATIVO.Caption = "PREZZOUNITARIO"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewADE_FT_DIFFERITA_DATI_RIEPILOGORow() As ADE_FT_DIFFERITA_DATI_RIEPILOGORow
            Return CType(Me.NewRow,ADE_FT_DIFFERITA_DATI_RIEPILOGORow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ADE_FT_DIFFERITA_DATI_RIEPILOGORow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ADE_FT_DIFFERITA_DATI_RIEPILOGORow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.ADE_FT_DIFFERITA_DATI_RIEPILOGORowChangedEvent) Is Nothing) Then
                RaiseEvent ADE_FT_DIFFERITA_DATI_RIEPILOGORowChanged(Me, New ADE_FT_DIFFERITA_DATI_RIEPILOGORowChangeEvent(CType(e.Row,ADE_FT_DIFFERITA_DATI_RIEPILOGORow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.ADE_FT_DIFFERITA_DATI_RIEPILOGORowChangingEvent) Is Nothing) Then
                RaiseEvent ADE_FT_DIFFERITA_DATI_RIEPILOGORowChanging(Me, New ADE_FT_DIFFERITA_DATI_RIEPILOGORowChangeEvent(CType(e.Row,ADE_FT_DIFFERITA_DATI_RIEPILOGORow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.ADE_FT_DIFFERITA_DATI_RIEPILOGORowDeletedEvent) Is Nothing) Then
                RaiseEvent ADE_FT_DIFFERITA_DATI_RIEPILOGORowDeleted(Me, New ADE_FT_DIFFERITA_DATI_RIEPILOGORowChangeEvent(CType(e.Row,ADE_FT_DIFFERITA_DATI_RIEPILOGORow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.ADE_FT_DIFFERITA_DATI_RIEPILOGORowDeletingEvent) Is Nothing) Then
                RaiseEvent ADE_FT_DIFFERITA_DATI_RIEPILOGORowDeleting(Me, New ADE_FT_DIFFERITA_DATI_RIEPILOGORowChangeEvent(CType(e.Row,ADE_FT_DIFFERITA_DATI_RIEPILOGORow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveADE_FT_DIFFERITA_DATI_RIEPILOGORow(ByVal row As ADE_FT_DIFFERITA_DATI_RIEPILOGORow)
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
            attribute2.FixedValue = "ADE_FT_DIFFERITA_DATI_RIEPILOGODataTable"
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
    Partial Public Class FATTURADIFF_RAGGRUPPATADataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnCODICE As Global.System.Data.DataColumn
        
        Private columnDESCRIZIONE As Global.System.Data.DataColumn
        
        Private columnQUANTITA As Global.System.Data.DataColumn
        
        Private columnUDM As Global.System.Data.DataColumn
        
        Private columnPREUNI As Global.System.Data.DataColumn
        
        Private columnVARRIGO As Global.System.Data.DataColumn
        
        Private columnTOTRIGO As Global.System.Data.DataColumn
        
        Private columnIVA As Global.System.Data.DataColumn
        
        Private columnNOTE As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "FATTURADIFF_RAGGRUPPATA"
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
        Public ReadOnly Property QUANTITAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQUANTITA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UDMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUDM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PREUNIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPREUNI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VARRIGOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVARRIGO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TOTRIGOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTRIGO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IVAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIVA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NOTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNOTE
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As FATTURADIFF_RAGGRUPPATARow
            Get
                Return CType(Me.Rows(index),FATTURADIFF_RAGGRUPPATARow)
            End Get
        End Property
        
        Public Event FATTURADIFF_RAGGRUPPATARowChanging As FATTURADIFF_RAGGRUPPATARowChangeEventHandler
        
        Public Event FATTURADIFF_RAGGRUPPATARowChanged As FATTURADIFF_RAGGRUPPATARowChangeEventHandler
        
        Public Event FATTURADIFF_RAGGRUPPATARowDeleting As FATTURADIFF_RAGGRUPPATARowChangeEventHandler
        
        Public Event FATTURADIFF_RAGGRUPPATARowDeleted As FATTURADIFF_RAGGRUPPATARowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddFATTURADIFF_RAGGRUPPATARow(ByVal row As FATTURADIFF_RAGGRUPPATARow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddFATTURADIFF_RAGGRUPPATARow(ByVal CODICE As String, ByVal DESCRIZIONE As String, ByVal QUANTITA As String, ByVal UDM As String, ByVal PREUNI As String, ByVal VARRIGO As String, ByVal TOTRIGO As String, ByVal IVA As String, ByVal NOTE As String) As FATTURADIFF_RAGGRUPPATARow
            Dim rowFATTURADIFF_RAGGRUPPATARow As FATTURADIFF_RAGGRUPPATARow = CType(Me.NewRow,FATTURADIFF_RAGGRUPPATARow)
            Dim columnValuesArray() As Object = New Object() {CODICE, DESCRIZIONE, QUANTITA, UDM, PREUNI, VARRIGO, TOTRIGO, IVA, NOTE}
            rowFATTURADIFF_RAGGRUPPATARow.ItemArray = columnValuesArray
            Me.Rows.Add(rowFATTURADIFF_RAGGRUPPATARow)
            Return rowFATTURADIFF_RAGGRUPPATARow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As FATTURADIFF_RAGGRUPPATADataTable = CType(MyBase.Clone,FATTURADIFF_RAGGRUPPATADataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New FATTURADIFF_RAGGRUPPATADataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnCODICE = MyBase.Columns("CODICE")
            Me.columnDESCRIZIONE = MyBase.Columns("DESCRIZIONE")
            Me.columnQUANTITA = MyBase.Columns("QUANTITA")
            Me.columnUDM = MyBase.Columns("UDM")
            Me.columnPREUNI = MyBase.Columns("PREUNI")
            Me.columnVARRIGO = MyBase.Columns("VARRIGO")
            Me.columnTOTRIGO = MyBase.Columns("TOTRIGO")
            Me.columnIVA = MyBase.Columns("IVA")
            Me.columnNOTE = MyBase.Columns("NOTE")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnCODICE = New Global.System.Data.DataColumn("CODICE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODICE)
            Me.columnDESCRIZIONE = New Global.System.Data.DataColumn("DESCRIZIONE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIZIONE)
            Me.columnQUANTITA = New Global.System.Data.DataColumn("QUANTITA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQUANTITA)
            Me.columnUDM = New Global.System.Data.DataColumn("UDM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUDM)
            Me.columnPREUNI = New Global.System.Data.DataColumn("PREUNI", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPREUNI)
            Me.columnVARRIGO = New Global.System.Data.DataColumn("VARRIGO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVARRIGO)
            Me.columnTOTRIGO = New Global.System.Data.DataColumn("TOTRIGO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTRIGO)
            Me.columnIVA = New Global.System.Data.DataColumn("IVA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIVA)
            Me.columnNOTE = New Global.System.Data.DataColumn("NOTE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOTE)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewFATTURADIFF_RAGGRUPPATARow() As FATTURADIFF_RAGGRUPPATARow
            Return CType(Me.NewRow,FATTURADIFF_RAGGRUPPATARow)
        End Function
        
    End Class
    
End Class
