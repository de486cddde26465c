Option Strict Off
Option Explicit On

Partial Public Class SETDATI
    Inherits Global.System.Data.DataSet
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    Partial Public Class SELRILIA_VENDITE_SEMPLIFICATEDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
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
        Public ReadOnly Property TOTALE_OMBRELLONIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTALE_OMBRELLONI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TOTALE_TENDEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTALE_TENDE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TOTALE_CABINEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTALE_CABINE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TOTALE_PARCHEGGIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTALE_PARCHEGGI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TOTALE_SDRAIOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTALE_SDRAIO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TOTALE_SEDIEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTALE_SEDIE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TOTALE_POLTRONEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTALE_POLTRONE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TOTALE_ACCONTIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTALE_ACCONTI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TOTALE_CONVENZIONIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTALE_CONVENZIONI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TOTALE_NOCONVENZIONIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTALE_NOCONVENZIONI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TOTALE_INCASSATOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTALE_INCASSATO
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As SELRILIA_VENDITE_SEMPLIFICATERow
            Get
                Return CType(Me.Rows(index),SELRILIA_VENDITE_SEMPLIFICATERow)
            End Get
        End Property
        
        Public Event SELRILIA_VENDITE_SEMPLIFICATERowChanging As SELRILIA_VENDITE_SEMPLIFICATERowChangeEventHandler
        
        Public Event SELRILIA_VENDITE_SEMPLIFICATERowChanged As SELRILIA_VENDITE_SEMPLIFICATERowChangeEventHandler
        
        Public Event SELRILIA_VENDITE_SEMPLIFICATERowDeleting As SELRILIA_VENDITE_SEMPLIFICATERowChangeEventHandler
        
        Public Event SELRILIA_VENDITE_SEMPLIFICATERowDeleted As SELRILIA_VENDITE_SEMPLIFICATERowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddSELRILIA_VENDITE_SEMPLIFICATERow(ByVal row As SELRILIA_VENDITE_SEMPLIFICATERow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddSELRILIA_VENDITE_SEMPLIFICATERow(ByVal TOTALE_OMBRELLONI As Decimal, ByVal TOTALE_TENDE As Decimal, ByVal TOTALE_CABINE As Decimal, ByVal TOTALE_PARCHEGGI As Decimal, ByVal TOTALE_SDRAIO As Decimal, ByVal TOTALE_SEDIE As Decimal, ByVal TOTALE_POLTRONE As Decimal, ByVal TOTALE_ACCONTI As Decimal, ByVal TOTALE_CONVENZIONI As Decimal, ByVal TOTALE_NOCONVENZIONI As Decimal, ByVal TOTALE_INCASSATO As Decimal) As SELRILIA_VENDITE_SEMPLIFICATERow
            Dim rowSELRILIA_VENDITE_SEMPLIFICATERow As SELRILIA_VENDITE_SEMPLIFICATERow = CType(Me.NewRow,SELRILIA_VENDITE_SEMPLIFICATERow)
            Dim columnValuesArray() As Object = New Object() {TOTALE_OMBRELLONI, TOTALE_TENDE, TOTALE_CABINE, TOTALE_PARCHEGGI, TOTALE_SDRAIO, TOTALE_SEDIE, TOTALE_POLTRONE, TOTALE_ACCONTI, TOTALE_CONVENZIONI, TOTALE_NOCONVENZIONI, TOTALE_INCASSATO}
            rowSELRILIA_VENDITE_SEMPLIFICATERow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSELRILIA_VENDITE_SEMPLIFICATERow)
            Return rowSELRILIA_VENDITE_SEMPLIFICATERow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SELRILIA_VENDITE_SEMPLIFICATEDataTable = CType(MyBase.Clone,SELRILIA_VENDITE_SEMPLIFICATEDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SELRILIA_VENDITE_SEMPLIFICATEDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnTOTALE_OMBRELLONI = MyBase.Columns("TOTALE_OMBRELLONI")
            Me.columnTOTALE_TENDE = MyBase.Columns("TOTALE_TENDE")
            Me.columnTOTALE_CABINE = MyBase.Columns("TOTALE_CABINE")
            Me.columnTOTALE_PARCHEGGI = MyBase.Columns("TOTALE_PARCHEGGI")
            Me.columnTOTALE_SDRAIO = MyBase.Columns("TOTALE_SDRAIO")
            Me.columnTOTALE_SEDIE = MyBase.Columns("TOTALE_SEDIE")
            Me.columnTOTALE_POLTRONE = MyBase.Columns("TOTALE_POLTRONE")
            Me.columnTOTALE_ACCONTI = MyBase.Columns("TOTALE_ACCONTI")
            Me.columnTOTALE_CONVENZIONI = MyBase.Columns("TOTALE_CONVENZIONI")
            Me.columnTOTALE_NOCONVENZIONI = MyBase.Columns("TOTALE_NOCONVENZIONI")
            Me.columnTOTALE_INCASSATO = MyBase.Columns("TOTALE_INCASSATO")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnTOTALE_OMBRELLONI = New Global.System.Data.DataColumn("TOTALE_OMBRELLONI", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTALE_OMBRELLONI)
            Me.columnTOTALE_TENDE = New Global.System.Data.DataColumn("TOTALE_TENDE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTALE_TENDE)
            Me.columnTOTALE_CABINE = New Global.System.Data.DataColumn("TOTALE_CABINE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTALE_CABINE)
            Me.columnTOTALE_PARCHEGGI = New Global.System.Data.DataColumn("TOTALE_PARCHEGGI", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTALE_PARCHEGGI)
            Me.columnTOTALE_SDRAIO = New Global.System.Data.DataColumn("TOTALE_SDRAIO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTALE_SDRAIO)
            Me.columnTOTALE_SEDIE = New Global.System.Data.DataColumn("TOTALE_SEDIE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTALE_SEDIE)
            Me.columnTOTALE_POLTRONE = New Global.System.Data.DataColumn("TOTALE_POLTRONE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTALE_POLTRONE)
            Me.columnTOTALE_ACCONTI = New Global.System.Data.DataColumn("TOTALE_ACCONTI", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTALE_ACCONTI)
            Me.columnTOTALE_CONVENZIONI = New Global.System.Data.DataColumn("TOTALE_CONVENZIONI", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTALE_CONVENZIONI)
            Me.columnTOTALE_NOCONVENZIONI = New Global.System.Data.DataColumn("TOTALE_NOCONVENZIONI", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTALE_NOCONVENZIONI)
            Me.columnTOTALE_INCASSATO = New Global.System.Data.DataColumn("TOTALE_INCASSATO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTALE_INCASSATO)
            Me.columnTOTALE_NOCONVENZIONI.Caption = "TOTALE_NOCONVENZIONI"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSELRILIA_VENDITE_SEMPLIFICATERow() As SELRILIA_VENDITE_SEMPLIFICATERow
            Return CType(Me.NewRow,SELRILIA_VENDITE_SEMPLIFICATERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SELRILIA_VENDITE_SEMPLIFICATERow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SELRILIA_VENDITE_SEMPLIFICATERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SELRILIA_VENDITE_SEMPLIFICATERowChangedEvent) Is Nothing) Then
                RaiseEvent SELRILIA_VENDITE_SEMPLIFICATERowChanged(Me, New SELRILIA_VENDITE_SEMPLIFICATERowChangeEvent(CType(e.Row,SELRILIA_VENDITE_SEMPLIFICATERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SELRILIA_VENDITE_SEMPLIFICATERowChangingEvent) Is Nothing) Then
                RaiseEvent SELRILIA_VENDITE_SEMPLIFICATERowChanging(Me, New SELRILIA_VENDITE_SEMPLIFICATERowChangeEvent(CType(e.Row,SELRILIA_VENDITE_SEMPLIFICATERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SELRILIA_VENDITE_SEMPLIFICATERowDeletedEvent) Is Nothing) Then
                RaiseEvent SELRILIA_VENDITE_SEMPLIFICATERowDeleted(Me, New SELRILIA_VENDITE_SEMPLIFICATERowChangeEvent(CType(e.Row,SELRILIA_VENDITE_SEMPLIFICATERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.SELRILIA_VENDITE_SEMPLIFICATERowDeletingEvent) Is Nothing) Then
                RaiseEvent SELRILIA_VENDITE_SEMPLIFICATERowDeleting(Me, New SELRILIA_VENDITE_SEMPLIFICATERowChangeEvent(CType(e.Row,SELRILIA_VENDITE_SEMPLIFICATERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveSELRILIA_VENDITE_SEMPLIFICATERow(ByVal row As SELRILIA_VENDITE_SEMPLIFICATERow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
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
            attribute2.FixedValue = "SELRILIA_VENDITE_SEMPLIFICATEDataTable"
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
    Partial Public Class SELRILIA_ELENCO_IMPEGNIDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnDENOMINAZIONE As Global.System.Data.DataColumn
        
        Private columnDAL As Global.System.Data.DataColumn
        
        Private columnAL As Global.System.Data.DataColumn
        
        Private columnCONVENZIONE As Global.System.Data.DataColumn
        
        Private columnSTATO_IMPEGNO As Global.System.Data.DataColumn
        
        Private columnACCONTI As Global.System.Data.DataColumn
        
        Private columnSTATO_CONTO As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "SELRILIA_ELENCO_IMPEGNI"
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
        Public ReadOnly Property DALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDAL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CONVENZIONEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCONVENZIONE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property STATO_IMPEGNOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSTATO_IMPEGNO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ACCONTIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnACCONTI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property STATO_CONTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSTATO_CONTO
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As SELRILIA_ELENCO_IMPEGNIRow
            Get
                Return CType(Me.Rows(index),SELRILIA_ELENCO_IMPEGNIRow)
            End Get
        End Property
        
        Public Event SELRILIA_ELENCO_IMPEGNIRowChanging As SELRILIA_ELENCO_IMPEGNIRowChangeEventHandler
        
        Public Event SELRILIA_ELENCO_IMPEGNIRowChanged As SELRILIA_ELENCO_IMPEGNIRowChangeEventHandler
        
        Public Event SELRILIA_ELENCO_IMPEGNIRowDeleting As SELRILIA_ELENCO_IMPEGNIRowChangeEventHandler
        
        Public Event SELRILIA_ELENCO_IMPEGNIRowDeleted As SELRILIA_ELENCO_IMPEGNIRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddSELRILIA_ELENCO_IMPEGNIRow(ByVal row As SELRILIA_ELENCO_IMPEGNIRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddSELRILIA_ELENCO_IMPEGNIRow(ByVal DENOMINAZIONE As String, ByVal DAL As String, ByVal AL As String, ByVal CONVENZIONE As String, ByVal STATO_IMPEGNO As String, ByVal ACCONTI As String, ByVal STATO_CONTO As String) As SELRILIA_ELENCO_IMPEGNIRow
            Dim rowSELRILIA_ELENCO_IMPEGNIRow As SELRILIA_ELENCO_IMPEGNIRow = CType(Me.NewRow,SELRILIA_ELENCO_IMPEGNIRow)
            Dim columnValuesArray() As Object = New Object() {DENOMINAZIONE, DAL, AL, CONVENZIONE, STATO_IMPEGNO, ACCONTI, STATO_CONTO}
            rowSELRILIA_ELENCO_IMPEGNIRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSELRILIA_ELENCO_IMPEGNIRow)
            Return rowSELRILIA_ELENCO_IMPEGNIRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SELRILIA_ELENCO_IMPEGNIDataTable = CType(MyBase.Clone,SELRILIA_ELENCO_IMPEGNIDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SELRILIA_ELENCO_IMPEGNIDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnDENOMINAZIONE = MyBase.Columns("DENOMINAZIONE")
            Me.columnDAL = MyBase.Columns("DAL")
            Me.columnAL = MyBase.Columns("AL")
            Me.columnCONVENZIONE = MyBase.Columns("CONVENZIONE")
            Me.columnSTATO_IMPEGNO = MyBase.Columns("STATO IMPEGNO")
            Me.columnACCONTI = MyBase.Columns("ACCONTI")
            Me.columnSTATO_CONTO = MyBase.Columns("STATO CONTO")
        End Sub
        
    End Class
    
End Class
