Option Strict Off
Option Explicit On

Partial Public Class SETDATI
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RPT_NEW_ORDINI_EASYDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property codProdottoFornitoreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncodProdottoFornitore
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DESCRIZIONEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIZIONE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTARICColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTARIC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTAARRColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTAARR
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property differenzaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndifferenza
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As RPT_NEW_ORDINI_EASYRow
            Get
                Return CType(Me.Rows(index),RPT_NEW_ORDINI_EASYRow)
            End Get
        End Property
        
        Public Event RPT_NEW_ORDINI_EASYRowChanging As RPT_NEW_ORDINI_EASYRowChangeEventHandler
        
        Public Event RPT_NEW_ORDINI_EASYRowChanged As RPT_NEW_ORDINI_EASYRowChangeEventHandler
        
        Public Event RPT_NEW_ORDINI_EASYRowDeleting As RPT_NEW_ORDINI_EASYRowChangeEventHandler
        
        Public Event RPT_NEW_ORDINI_EASYRowDeleted As RPT_NEW_ORDINI_EASYRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddRPT_NEW_ORDINI_EASYRow(ByVal row As RPT_NEW_ORDINI_EASYRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddRPT_NEW_ORDINI_EASYRow(ByVal codProdottoFornitore As String, ByVal DESCRIZIONE As String, ByVal QTARIC As String, ByVal QTAARR As String, ByVal differenza As String) As RPT_NEW_ORDINI_EASYRow
            Dim rowRPT_NEW_ORDINI_EASYRow As RPT_NEW_ORDINI_EASYRow = CType(Me.NewRow,RPT_NEW_ORDINI_EASYRow)
            Dim columnValuesArray() As Object = New Object() {codProdottoFornitore, DESCRIZIONE, QTARIC, QTAARR, differenza}
            rowRPT_NEW_ORDINI_EASYRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowRPT_NEW_ORDINI_EASYRow)
            Return rowRPT_NEW_ORDINI_EASYRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RPT_NEW_ORDINI_EASYDataTable = CType(MyBase.Clone,RPT_NEW_ORDINI_EASYDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RPT_NEW_ORDINI_EASYDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columncodProdottoFornitore = MyBase.Columns("codProdottoFornitore")
            Me.columnDESCRIZIONE = MyBase.Columns("descrizione")
            Me.columnQTARIC = MyBase.Columns("qtaRic")
            Me.columnQTAARR = MyBase.Columns("qtaArr")
            Me.columndifferenza = MyBase.Columns("differenza")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columncodProdottoFornitore = New Global.System.Data.DataColumn("codProdottoFornitore", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncodProdottoFornitore)
            Me.columnDESCRIZIONE = New Global.System.Data.DataColumn("descrizione", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.columnDESCRIZIONE.ExtendedProperties.Add("Generator_ColumnPropNameInRow", "DESCRIZIONE")
            Me.columnDESCRIZIONE.ExtendedProperties.Add("Generator_ColumnPropNameInTable", "DESCRIZIONEColumn")
            Me.columnDESCRIZIONE.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "columnDESCRIZIONE")
            Me.columnDESCRIZIONE.ExtendedProperties.Add("Generator_UserColumnName", "descrizione")
            MyBase.Columns.Add(Me.columnDESCRIZIONE)
            Me.columnQTARIC = New Global.System.Data.DataColumn("qtaRic", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.columnQTARIC.ExtendedProperties.Add("Generator_ColumnPropNameInRow", "QTARIC")
            Me.columnQTARIC.ExtendedProperties.Add("Generator_ColumnPropNameInTable", "QTARICColumn")
            Me.columnQTARIC.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "columnQTARIC")
            Me.columnQTARIC.ExtendedProperties.Add("Generator_UserColumnName", "qtaRic")
            MyBase.Columns.Add(Me.columnQTARIC)
            Me.columnQTAARR = New Global.System.Data.DataColumn("qtaArr", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.columnQTAARR.ExtendedProperties.Add("Generator_ColumnPropNameInRow", "QTAARR")
            Me.columnQTAARR.ExtendedProperties.Add("Generator_ColumnPropNameInTable", "QTAARRColumn")
            Me.columnQTAARR.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "columnQTAARR")
            Me.columnQTAARR.ExtendedProperties.Add("Generator_UserColumnName", "qtaArr")
            MyBase.Columns.Add(Me.columnQTAARR)
            Me.columndifferenza = New Global.System.Data.DataColumn("differenza", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndifferenza)
            Me.columncodProdottoFornitore.Caption = "denominazione"
            Me.columnDESCRIZIONE.Caption = "qta"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewRPT_NEW_ORDINI_EASYRow() As RPT_NEW_ORDINI_EASYRow
            Return CType(Me.NewRow,RPT_NEW_ORDINI_EASYRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RPT_NEW_ORDINI_EASYRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RPT_NEW_ORDINI_EASYRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.RPT_NEW_ORDINI_EASYRowChangedEvent) Is Nothing) Then
                RaiseEvent RPT_NEW_ORDINI_EASYRowChanged(Me, New RPT_NEW_ORDINI_EASYRowChangeEvent(CType(e.Row,RPT_NEW_ORDINI_EASYRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.RPT_NEW_ORDINI_EASYRowChangingEvent) Is Nothing) Then
                RaiseEvent RPT_NEW_ORDINI_EASYRowChanging(Me, New RPT_NEW_ORDINI_EASYRowChangeEvent(CType(e.Row,RPT_NEW_ORDINI_EASYRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.RPT_NEW_ORDINI_EASYRowDeletedEvent) Is Nothing) Then
                RaiseEvent RPT_NEW_ORDINI_EASYRowDeleted(Me, New RPT_NEW_ORDINI_EASYRowChangeEvent(CType(e.Row,RPT_NEW_ORDINI_EASYRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.RPT_NEW_ORDINI_EASYRowDeletingEvent) Is Nothing) Then
                RaiseEvent RPT_NEW_ORDINI_EASYRowDeleting(Me, New RPT_NEW_ORDINI_EASYRowChangeEvent(CType(e.Row,RPT_NEW_ORDINI_EASYRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveRPT_NEW_ORDINI_EASYRow(ByVal row As RPT_NEW_ORDINI_EASYRow)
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
            attribute2.FixedValue = "RPT_NEW_ORDINI_EASYDataTable"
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
    Partial Public Class RPT_QUADRATURADataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private _column_Tipologia_Pagamento_ As Global.System.Data.DataColumn
        
        Private _column_Importo_Lordo__Arrot__2_Cifre_Decimali__ As Global.System.Data.DataColumn
        
        Private _column_Totale_Variazione_per_Tipologia_Pagamento__Arrot__2_Cifre_Decimali__ As Global.System.Data.DataColumn
        
        Private _column_Importo_al_Netto_delle_Variazioni__Arrot__2_Cifre_Decimali__ As Global.System.Data.DataColumn
        
        Private _column_Info_variazioni_ As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "RPT_QUADRATURA"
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
        Public ReadOnly Property __Tipologia_Pagamento_Column() As Global.System.Data.DataColumn
            Get
                Return Me._column_Tipologia_Pagamento_
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property __Importo_Lordo__Arrot__2_Cifre_Decimali__Column() As Global.System.Data.DataColumn
            Get
                Return Me._column_Importo_Lordo__Arrot__2_Cifre_Decimali__
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property __Totale_Variazione_per_Tipologia_Pagamento__Arrot__2_Cifre_Decimali__Column() As Global.System.Data.DataColumn
            Get
                Return Me._column_Totale_Variazione_per_Tipologia_Pagamento__Arrot__2_Cifre_Decimali__
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property __Importo_al_Netto_delle_Variazioni__Arrot__2_Cifre_Decimali__Column() As Global.System.Data.DataColumn
            Get
                Return Me._column_Importo_al_Netto_delle_Variazioni__Arrot__2_Cifre_Decimali__
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property __Info_variazioni_Column() As Global.System.Data.DataColumn
            Get
                Return Me._column_Info_variazioni_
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As RPT_QUADRATURARow
            Get
                Return CType(Me.Rows(index),RPT_QUADRATURARow)
            End Get
        End Property
        
        Public Event RPT_QUADRATURARowChanging As RPT_QUADRATURARowChangeEventHandler
        
        Public Event RPT_QUADRATURARowChanged As RPT_QUADRATURARowChangeEventHandler
        
        Public Event RPT_QUADRATURARowDeleting As RPT_QUADRATURARowChangeEventHandler
        
        Public Event RPT_QUADRATURARowDeleted As RPT_QUADRATURARowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddRPT_QUADRATURARow(ByVal row As RPT_QUADRATURARow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddRPT_QUADRATURARow(ByVal Tipologia_Pagamento As String, ByVal __Importo_Lordo__Arrot__2_Cifre_Decimali__ As String, ByVal __Totale_Variazione_per_Tipologia_Pagamento__Arrot__2_Cifre_Decimali__ As String, ByVal __Importo_al_Netto_delle_Variazioni__Arrot__2_Cifre_Decimali__ As String, ByVal Info_variazioni As String) As RPT_QUADRATURARow
            Dim rowRPT_QUADRATURARow As RPT_QUADRATURARow = CType(Me.NewRow,RPT_QUADRATURARow)
            Dim columnValuesArray() As Object = New Object() {Tipologia_Pagamento, __Importo_Lordo__Arrot__2_Cifre_Decimali__, __Totale_Variazione_per_Tipologia_Pagamento__Arrot__2_Cifre_Decimali__, __Importo_al_Netto_delle_Variazioni__Arrot__2_Cifre_Decimali__, Info_variazioni}
            rowRPT_QUADRATURARow.ItemArray = columnValuesArray
            Me.Rows.Add(rowRPT_QUADRATURARow)
            Return rowRPT_QUADRATURARow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RPT_QUADRATURADataTable = CType(MyBase.Clone,RPT_QUADRATURADataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RPT_QUADRATURADataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me._column_Tipologia_Pagamento_ = MyBase.Columns("[Tipologia Pagamento]")
            Me._column_Importo_Lordo__Arrot__2_Cifre_Decimali__ = MyBase.Columns("[Importo Lordo (Arrot. 2 Cifre Decimali)]")
            Me._column_Totale_Variazione_per_Tipologia_Pagamento__Arrot__2_Cifre_Decimali__ = MyBase.Columns("[Totale Variazione per Tipologia Pagamento (Arrot. 2 Cifre Decimali)]")
            Me._column_Importo_al_Netto_delle_Variazioni__Arrot__2_Cifre_Decimali__ = MyBase.Columns("[Importo al Netto delle Variazioni (Arrot. 2 Cifre Decimali)]")
            Me._column_Info_variazioni_ = MyBase.Columns("[Info variazioni]")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me._column_Tipologia_Pagamento_ = New Global.System.Data.DataColumn("[Tipologia Pagamento]", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._column_Tipologia_Pagamento_)
            Me._column_Importo_Lordo__Arrot__2_Cifre_Decimali__ = New Global.System.Data.DataColumn("[Importo Lordo (Arrot. 2 Cifre Decimali)]", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me._column_Importo_Lordo__Arrot__2_Cifre_Decimali__.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "_column_Importo_Lordo__Arrot__2_Cifre_Decimali__")
            Me._column_Importo_Lordo__Arrot__2_Cifre_Decimali__.ExtendedProperties.Add("Generator_UserColumnName", "[Importo Lordo (Arrot. 2 Cifre Decimali)]")
            MyBase.Columns.Add(Me._column_Importo_Lordo__Arrot__2_Cifre_Decimali__)
            Me._column_Totale_Variazione_per_Tipologia_Pagamento__Arrot__2_Cifre_Decimali__ = New Global.System.Data.DataColumn("[Totale Variazione per Tipologia Pagamento (Arrot. 2 Cifre Decimali)]", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me._column_Totale_Variazione_per_Tipologia_Pagamento__Arrot__2_Cifre_Decimali__.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "_column_Totale_Variazione_per_Tipologia_Pagamento__Arrot__2_Cifre_Decimali__")
            Me._column_Totale_Variazione_per_Tipologia_Pagamento__Arrot__2_Cifre_Decimali__.ExtendedProperties.Add("Generator_UserColumnName", "[Totale Variazione per Tipologia Pagamento (Arrot. 2 Cifre Decimali)]")
            MyBase.Columns.Add(Me._column_Totale_Variazione_per_Tipologia_Pagamento__Arrot__2_Cifre_Decimali__)
            Me._column_Importo_al_Netto_delle_Variazioni__Arrot__2_Cifre_Decimali__ = New Global.System.Data.DataColumn("[Importo al Netto delle Variazioni (Arrot. 2 Cifre Decimali)]", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me._column_Importo_al_Netto_delle_Variazioni__Arrot__2_Cifre_Decimali__.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "_column_Importo_al_Netto_delle_Variazioni__Arrot__2_Cifre_Decimali__")
            Me._column_Importo_al_Netto_delle_Variazioni__Arrot__2_Cifre_Decimali__.ExtendedProperties.Add("Generator_UserColumnName", "[Importo al Netto delle Variazioni (Arrot. 2 Cifre Decimali)]")
            MyBase.Columns.Add(Me._column_Importo_al_Netto_delle_Variazioni__Arrot__2_Cifre_Decimali__)
            Me._column_Info_variazioni_ = New Global.System.Data.DataColumn("[Info variazioni]", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me._column_Info_variazioni_)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewRPT_QUADRATURARow() As RPT_QUADRATURARow
            Return CType(Me.NewRow,RPT_QUADRATURARow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RPT_QUADRATURARow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RPT_QUADRATURARow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.RPT_QUADRATURARowChangedEvent) Is Nothing) Then
                RaiseEvent RPT_QUADRATURARowChanged(Me, New RPT_QUADRATURARowChangeEvent(CType(e.Row,RPT_QUADRATURARow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.RPT_QUADRATURARowChangingEvent) Is Nothing) Then
                RaiseEvent RPT_QUADRATURARowChanging(Me, New RPT_QUADRATURARowChangeEvent(CType(e.Row,RPT_QUADRATURARow), e.Action))
            End If
        End Sub
        
    End Class
    
End Class
