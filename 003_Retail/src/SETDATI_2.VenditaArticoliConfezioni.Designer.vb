Option Strict Off
Option Explicit On

Partial Public Class SETDATI_2
    Inherits Global.System.Data.DataSet
    
    Partial Public Class REPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATADataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnAZIENDA = New Global.System.Data.DataColumn("AZIENDA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAZIENDA)
            Me.columnCODICE = New Global.System.Data.DataColumn("CODICE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODICE)
            Me.columnDENOMINAZIONE = New Global.System.Data.DataColumn("DENOMINAZIONE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDENOMINAZIONE)
            Me.columnQTAVENDUTA = New Global.System.Data.DataColumn("QTAVENDUTA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTAVENDUTA)
            Me.columnVARIAZIONE = New Global.System.Data.DataColumn("VARIAZIONE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVARIAZIONE)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewREPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATARow() As REPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATARow
            Return CType(Me.NewRow,REPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATARow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New REPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATARow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(REPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATARow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.REPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATARowChangedEvent) Is Nothing) Then
                RaiseEvent REPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATARowChanged(Me, New REPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATARowChangeEvent(CType(e.Row,REPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATARow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.REPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATARowChangingEvent) Is Nothing) Then
                RaiseEvent REPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATARowChanging(Me, New REPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATARowChangeEvent(CType(e.Row,REPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATARow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.REPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATARowDeletedEvent) Is Nothing) Then
                RaiseEvent REPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATARowDeleted(Me, New REPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATARowChangeEvent(CType(e.Row,REPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATARow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.REPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATARowDeletingEvent) Is Nothing) Then
                RaiseEvent REPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATARowDeleting(Me, New REPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATARowChangeEvent(CType(e.Row,REPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATARow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveREPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATARow(ByVal row As REPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATARow)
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
            attribute2.FixedValue = "REPORT_SCONTI_MAGGIORAZIONI_DETTAGLIATADataTable"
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
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATEDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnCODICE_PRODOTTO As Global.System.Data.DataColumn
        
        Private columnDESCRIZIONE As Global.System.Data.DataColumn
        
        Private columnU_M__VENDITA As Global.System.Data.DataColumn
        
        Private columnQTAVENDUTA As Global.System.Data.DataColumn
        
        Private columnPREZZO_IVATO As Global.System.Data.DataColumn
        
        Private columnPREZZO_NETTO As Global.System.Data.DataColumn
        
        Private columnPREZZO_QUANTITA As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE"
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
        Public ReadOnly Property U_M__VENDITAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnU_M__VENDITA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTAVENDUTAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTAVENDUTA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PREZZO_IVATOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPREZZO_IVATO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PREZZO_NETTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPREZZO_NETTO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PREZZO_QUANTITAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPREZZO_QUANTITA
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERow
            Get
                Return CType(Me.Rows(index),SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERow)
            End Get
        End Property
        
        Public Event SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERowChanging As SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERowChangeEventHandler
        
        Public Event SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERowChanged As SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERowChangeEventHandler
        
        Public Event SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERowDeleting As SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERowChangeEventHandler
        
        Public Event SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERowDeleted As SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERow(ByVal row As SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERow(ByVal CODICE_PRODOTTO As String, ByVal DESCRIZIONE As String, ByVal U_M__VENDITA As String, ByVal QTAVENDUTA As Decimal, ByVal PREZZO_IVATO As Decimal, ByVal PREZZO_NETTO As Decimal, ByVal PREZZO_QUANTITA As Decimal) As SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERow
            Dim rowSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERow As SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERow = CType(Me.NewRow,SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERow)
            Dim columnValuesArray() As Object = New Object() {CODICE_PRODOTTO, DESCRIZIONE, U_M__VENDITA, QTAVENDUTA, PREZZO_IVATO, PREZZO_NETTO, PREZZO_QUANTITA}
            rowSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERow)
            Return rowSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATEDataTable = CType(MyBase.Clone,SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATEDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATEDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnCODICE_PRODOTTO = MyBase.Columns("CODICE PRODOTTO")
            Me.columnDESCRIZIONE = MyBase.Columns("DESCRIZIONE")
            Me.columnU_M__VENDITA = MyBase.Columns("U_M_ VENDITA")
            Me.columnQTAVENDUTA = MyBase.Columns("QTAVENDUTA")
            Me.columnPREZZO_IVATO = MyBase.Columns("PREZZO IVATO")
            Me.columnPREZZO_NETTO = MyBase.Columns("PREZZO NETTO")
            Me.columnPREZZO_QUANTITA = MyBase.Columns("PREZZO QUANTITA")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnCODICE_PRODOTTO = New Global.System.Data.DataColumn("CODICE PRODOTTO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODICE_PRODOTTO)
            Me.columnDESCRIZIONE = New Global.System.Data.DataColumn("DESCRIZIONE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIZIONE)
            Me.columnU_M__VENDITA = New Global.System.Data.DataColumn("U_M_ VENDITA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnU_M__VENDITA)
            Me.columnQTAVENDUTA = New Global.System.Data.DataColumn("QTAVENDUTA", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTAVENDUTA)
            Me.columnPREZZO_IVATO = New Global.System.Data.DataColumn("PREZZO IVATO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPREZZO_IVATO)
            Me.columnPREZZO_NETTO = New Global.System.Data.DataColumn("PREZZO NETTO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPREZZO_NETTO)
            Me.columnPREZZO_QUANTITA = New Global.System.Data.DataColumn("PREZZO QUANTITA", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPREZZO_QUANTITA)
            Me.columnCODICE_PRODOTTO.MaxLength = 16
            Me.columnDESCRIZIONE.MaxLength = 100
            Me.columnU_M__VENDITA.Caption = "U.M. VENDITA"
            Me.columnU_M__VENDITA.MaxLength = 5
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERow() As SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERow
            Return CType(Me.NewRow,SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERowChangedEvent) Is Nothing) Then
                RaiseEvent SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERowChanged(Me, New SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERowChangeEvent(CType(e.Row,SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERowChangingEvent) Is Nothing) Then
                RaiseEvent SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERowChanging(Me, New SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERowChangeEvent(CType(e.Row,SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERowDeletedEvent) Is Nothing) Then
                RaiseEvent SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERowDeleted(Me, New SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERowChangeEvent(CType(e.Row,SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERowDeletingEvent) Is Nothing) Then
                RaiseEvent SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERowDeleting(Me, New SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERowChangeEvent(CType(e.Row,SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveSP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERow(ByVal row As SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATERow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
