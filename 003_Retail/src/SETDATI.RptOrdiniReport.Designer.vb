Partial Public Class SETDATI
    Inherits Global.System.Data.DataSet

    Partial Public Class RPT_CATEGORIE_SOLO_TOTALIDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New()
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

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property categoriaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncategoria
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property valoreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvalore
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Default ReadOnly Property Item(ByVal index As Integer) As RPT_CATEGORIE_SOLO_TOTALIRow
            Get
                Return CType(Me.Rows(index), RPT_CATEGORIE_SOLO_TOTALIRow)
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Sub AddRPT_CATEGORIE_SOLO_TOTALIRow(ByVal row As RPT_CATEGORIE_SOLO_TOTALIRow)
            Me.Rows.Add(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Function AddRPT_CATEGORIE_SOLO_TOTALIRow(ByVal categoria As String, ByVal valore As String) As RPT_CATEGORIE_SOLO_TOTALIRow
            Dim rowRPT_CATEGORIE_SOLO_TOTALIRow As RPT_CATEGORIE_SOLO_TOTALIRow = CType(Me.NewRow, RPT_CATEGORIE_SOLO_TOTALIRow)
            Dim columnValuesArray() As Object = New Object() {categoria, valore}
            rowRPT_CATEGORIE_SOLO_TOTALIRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowRPT_CATEGORIE_SOLO_TOTALIRow)
            Return rowRPT_CATEGORIE_SOLO_TOTALIRow
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RPT_CATEGORIE_SOLO_TOTALIDataTable = CType(MyBase.Clone, RPT_CATEGORIE_SOLO_TOTALIDataTable)
            cln.InitVars()
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RPT_CATEGORIE_SOLO_TOTALIDataTable
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub InitVars()
            Me.columncategoria = MyBase.Columns("categoria")
            Me.columnvalore = MyBase.Columns("valore")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Sub InitClass()
            Me.columncategoria = New Global.System.Data.DataColumn("categoria", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncategoria)
            Me.columnvalore = New Global.System.Data.DataColumn("valore", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvalore)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function NewRPT_CATEGORIE_SOLO_TOTALIRow() As RPT_CATEGORIE_SOLO_TOTALIRow
            Return CType(Me.NewRow, RPT_CATEGORIE_SOLO_TOTALIRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RPT_CATEGORIE_SOLO_TOTALIRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RPT_CATEGORIE_SOLO_TOTALIRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent RPT_CATEGORIE_SOLO_TOTALIRowChanged(Me, New RPT_CATEGORIE_SOLO_TOTALIRowChangeEvent(CType(e.Row, RPT_CATEGORIE_SOLO_TOTALIRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent RPT_CATEGORIE_SOLO_TOTALIRowChanging(Me, New RPT_CATEGORIE_SOLO_TOTALIRowChangeEvent(CType(e.Row, RPT_CATEGORIE_SOLO_TOTALIRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent RPT_CATEGORIE_SOLO_TOTALIRowDeleted(Me, New RPT_CATEGORIE_SOLO_TOTALIRowChangeEvent(CType(e.Row, RPT_CATEGORIE_SOLO_TOTALIRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent RPT_CATEGORIE_SOLO_TOTALIRowDeleting(Me, New RPT_CATEGORIE_SOLO_TOTALIRowChangeEvent(CType(e.Row, RPT_CATEGORIE_SOLO_TOTALIRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub RemoveRPT_CATEGORIE_SOLO_TOTALIRow(ByVal row As RPT_CATEGORIE_SOLO_TOTALIRow)
            Me.Rows.Remove(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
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
            attribute2.FixedValue = "RPT_CATEGORIE_SOLO_TOTALIDataTable"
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
                        schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0

                            Do While ((s1.Position <> s1.Length) _
                                        AndAlso (s1.ReadByte = s2.ReadByte))


                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If

                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close()
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close()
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
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"), _
     Global.System.Serializable(), _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")> _
    Partial Public Class RPT_NEW_ORDINI_REPORTDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        Private columnCODICE As Global.System.Data.DataColumn

        Private columnDESCRIZIONE As Global.System.Data.DataColumn

        Private columnQUANTITA As Global.System.Data.DataColumn

        Private columnUDM As Global.System.Data.DataColumn

        Private columnPREZZOLORDO As Global.System.Data.DataColumn

        Private columnSCONTOASSOLUTO As Global.System.Data.DataColumn

        Private columnSCONTOPERC As Global.System.Data.DataColumn

        Private columnPREZZO As Global.System.Data.DataColumn

        Private columnRIGO As Global.System.Data.DataColumn

        Private columnEAN As Global.System.Data.DataColumn

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
            Me.TableName = "RPT_NEW_ORDINI_REPORT"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New()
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

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property CODICEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODICE
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property DESCRIZIONEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIZIONE
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property QUANTITAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQUANTITA
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property UDMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUDM
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property PREZZOLORDOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPREZZOLORDO
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property SCONTOASSOLUTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSCONTOASSOLUTO
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property SCONTOPERCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSCONTOPERC
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property PREZZOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPREZZO
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property RIGOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRIGO
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property EANColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEAN
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Default ReadOnly Property Item(ByVal index As Integer) As RPT_NEW_ORDINI_REPORTRow
            Get
                Return CType(Me.Rows(index), RPT_NEW_ORDINI_REPORTRow)
            End Get
        End Property

        Public Event RPT_NEW_ORDINI_REPORTRowChanging As RPT_NEW_ORDINI_REPORTRowChangeEventHandler

        Public Event RPT_NEW_ORDINI_REPORTRowChanged As RPT_NEW_ORDINI_REPORTRowChangeEventHandler

        Public Event RPT_NEW_ORDINI_REPORTRowDeleting As RPT_NEW_ORDINI_REPORTRowChangeEventHandler

        Public Event RPT_NEW_ORDINI_REPORTRowDeleted As RPT_NEW_ORDINI_REPORTRowChangeEventHandler

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Sub AddRPT_NEW_ORDINI_REPORTRow(ByVal row As RPT_NEW_ORDINI_REPORTRow)
            Me.Rows.Add(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Function AddRPT_NEW_ORDINI_REPORTRow(ByVal CODICE As String, ByVal DESCRIZIONE As String, ByVal QUANTITA As String, ByVal UDM As String, ByVal PREZZOLORDO As String, ByVal SCONTOASSOLUTO As String, ByVal SCONTOPERC As String, ByVal PREZZO As String, ByVal RIGO As String, ByVal EAN As String) As RPT_NEW_ORDINI_REPORTRow
            Dim rowRPT_NEW_ORDINI_REPORTRow As RPT_NEW_ORDINI_REPORTRow = CType(Me.NewRow, RPT_NEW_ORDINI_REPORTRow)
            Dim columnValuesArray() As Object = New Object() {CODICE, DESCRIZIONE, QUANTITA, UDM, PREZZOLORDO, SCONTOASSOLUTO, SCONTOPERC, PREZZO, RIGO, EAN}
            rowRPT_NEW_ORDINI_REPORTRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowRPT_NEW_ORDINI_REPORTRow)
            Return rowRPT_NEW_ORDINI_REPORTRow
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RPT_NEW_ORDINI_REPORTDataTable = CType(MyBase.Clone, RPT_NEW_ORDINI_REPORTDataTable)
            cln.InitVars()
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RPT_NEW_ORDINI_REPORTDataTable
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub InitVars()
            Me.columnCODICE = MyBase.Columns("CODICE")
            Me.columnDESCRIZIONE = MyBase.Columns("DESCRIZIONE")
            Me.columnQUANTITA = MyBase.Columns("QUANTITA")
            Me.columnUDM = MyBase.Columns("UDM")
            Me.columnPREZZOLORDO = MyBase.Columns("PREZZOLORDO")
            Me.columnSCONTOASSOLUTO = MyBase.Columns("SCONTOASSOLUTO")
            Me.columnSCONTOPERC = MyBase.Columns("SCONTOPERC")
            Me.columnPREZZO = MyBase.Columns("PREZZO")
            Me.columnRIGO = MyBase.Columns("RIGO")
            Me.columnEAN = MyBase.Columns("EAN")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Sub InitClass()
            Me.columnCODICE = New Global.System.Data.DataColumn("CODICE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODICE)
            Me.columnDESCRIZIONE = New Global.System.Data.DataColumn("DESCRIZIONE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIZIONE)
            Me.columnQUANTITA = New Global.System.Data.DataColumn("QUANTITA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQUANTITA)
            Me.columnUDM = New Global.System.Data.DataColumn("UDM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUDM)
            Me.columnPREZZOLORDO = New Global.System.Data.DataColumn("PREZZOLORDO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPREZZOLORDO)
            Me.columnSCONTOASSOLUTO = New Global.System.Data.DataColumn("SCONTOASSOLUTO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSCONTOASSOLUTO)
            Me.columnSCONTOPERC = New Global.System.Data.DataColumn("SCONTOPERC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSCONTOPERC)
            Me.columnPREZZO = New Global.System.Data.DataColumn("PREZZO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPREZZO)
            Me.columnRIGO = New Global.System.Data.DataColumn("RIGO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRIGO)
            Me.columnEAN = New Global.System.Data.DataColumn("EAN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEAN)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function NewRPT_NEW_ORDINI_REPORTRow() As RPT_NEW_ORDINI_REPORTRow
            Return CType(Me.NewRow, RPT_NEW_ORDINI_REPORTRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RPT_NEW_ORDINI_REPORTRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RPT_NEW_ORDINI_REPORTRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent RPT_NEW_ORDINI_REPORTRowChanged(Me, New RPT_NEW_ORDINI_REPORTRowChangeEvent(CType(e.Row, RPT_NEW_ORDINI_REPORTRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent RPT_NEW_ORDINI_REPORTRowChanging(Me, New RPT_NEW_ORDINI_REPORTRowChangeEvent(CType(e.Row, RPT_NEW_ORDINI_REPORTRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent RPT_NEW_ORDINI_REPORTRowDeleted(Me, New RPT_NEW_ORDINI_REPORTRowChangeEvent(CType(e.Row, RPT_NEW_ORDINI_REPORTRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent RPT_NEW_ORDINI_REPORTRowDeleting(Me, New RPT_NEW_ORDINI_REPORTRowChangeEvent(CType(e.Row, RPT_NEW_ORDINI_REPORTRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub RemoveRPT_NEW_ORDINI_REPORTRow(ByVal row As RPT_NEW_ORDINI_REPORTRow)
            Me.Rows.Remove(row)
        End Sub

    End Class

End Class
