' Gives typed, per-column access to rows of the RPT_RV_EMESSE and RPT_ATT_EMESSI tables of the
' SETDATI DataSet, and defines event-argument classes that pair a typed report row with the
' DataRowAction that happened to it. Each typed getter reads the raw Object from the row through
' the row's typed table reference and converts it. A stored DBNull makes that conversion throw,
' and the getter rethrows the failure as a StrongTypingException, so callers test the matching
' IsXNull function before reading a column that may be empty and use SetXNull to clear one. The
' event-argument classes receive their row and action once, in the constructor, and expose them
' only through read-only properties.
Option Strict Off
Option Explicit On

Partial Public Class SETDATI
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RPT_RV_EMESSERow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' True when VARIAZIONE in this RPT_RV_EMESSE row holds DBNull. The column object comes
        ''' from the row's tableRPT_RV_EMESSE field, and IsNull reads the row's current values, so
        ''' on a row already in Deleted state it throws DeletedRowInaccessibleException instead of
        ''' answering. The DebuggerNonUserCode attribute on this and the following members makes the
        ''' debugger step over them when only user code is being debugged.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVARIAZIONENull() As Boolean
            Return Me.IsNull(Me.tableRPT_RV_EMESSE.VARIAZIONEColumn)
        End Function
        
        ''' <summary>
        ''' Clears VARIAZIONE by storing Convert.DBNull, which is the DBNull.Value singleton;
        ''' afterwards IsVARIAZIONENull returns True. The write goes through the row indexer, so the
        ''' table raises its column-change events just as it does for any other assignment.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVARIAZIONENull()
            Me(Me.tableRPT_RV_EMESSE.VARIAZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for RIGO, with the same rules as IsVARIAZIONENull: it returns True only for
        ''' DBNull, so a stored 0 gives False.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRIGONull() As Boolean
            Return Me.IsNull(Me.tableRPT_RV_EMESSE.RIGOColumn)
        End Function
        
        ''' <summary>
        ''' Puts DBNull into RIGO; pair it with IsRIGONull to tell an unset RIGO apart from a real
        ''' value.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRIGONull()
            Me(Me.tableRPT_RV_EMESSE.RIGOColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True only when the PIVA cell is DBNull; any stored value makes it return False.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPIVANull() As Boolean
            Return Me.IsNull(Me.tableRPT_RV_EMESSE.PIVAColumn)
        End Function
        
        ''' <summary>
        ''' Stores DBNull in PIVA through the indexer, which raises the same column-change events as
        ''' any other assignment to the row.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPIVANull()
            Me(Me.tableRPT_RV_EMESSE.PIVAColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_ATT_EMESSIRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Typed view of the owning table. It is cast once in the constructor so that each property
        ''' can reach its column object, for example CODARTICOLOColumn, without casting Me.Table on
        ''' every access.
        ''' </summary>
        Private tableRPT_ATT_EMESSI As RPT_ATT_EMESSIDataTable
        
        ''' <summary>
        ''' Friend, so only code in this assembly can create these rows. The DataRowBuilder is
        ''' supplied by the table when it builds a new row, and the base constructor binds the row
        ''' to that table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' Runs first, as VB requires; the base constructor attaches the row to its table,
            ' which the next line reads through Me.Table.
            MyBase.New(rb)
            ' If the row's table is not an RPT_ATT_EMESSIDataTable, this cast throws
            ' InvalidCastException and the row is never created, so every later column lookup can
            ' rely on the field being set.
            Me.tableRPT_ATT_EMESSI = CType(Me.Table,RPT_ATT_EMESSIDataTable)
        End Sub
        
        ''' <summary>
        ''' String view of CODARTICOLO. The getter converts the stored Object; a DBNull there makes
        ''' the conversion throw InvalidCastException, which is reported as StrongTypingException.
        ''' Example: after SetCODARTICOLONull, reading CODARTICOLO throws; after CODARTICOLO = "A1",
        ''' the getter returns "A1" and IsCODARTICOLONull gives False.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODARTICOLO() As String
            Get
                Try 
                    ' Me(column) returns the row's current value. On a row in Deleted state that
                    ' value no longer exists and the indexer throws
                    ' DeletedRowInaccessibleException, which this Catch does not intercept because
                    ' it handles only InvalidCastException.
                    Return CType(Me(Me.tableRPT_ATT_EMESSI.CODARTICOLOColumn),String)
                Catch e As Global.System.InvalidCastException
                    ' The message names the column and the table, so the caller can tell which
                    ' field was empty; passing e keeps the original exception as InnerException.
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODARTICOLO' nella tabella 'RPT_ATT_EMESSI' è DBNull.", e)
                End Try
            End Get
            Set
                ' Writes straight through the indexer with no check of its own; the new value is
                ' at once visible to the getter and to IsCODARTICOLONull.
                Me(Me.tableRPT_ATT_EMESSI.CODARTICOLOColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same read, convert and rethrow pattern as CODARTICOLO, applied to the DESCRIZIONE text
        ''' column; a row whose DESCRIZIONE was never filled makes this getter throw.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_ATT_EMESSI.DESCRIZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DESCRIZIONE' nella tabella 'RPT_ATT_EMESSI' è DBNull.", e)
                End Try
            End Get
            Set
                ' Adds no length or content check; any constraint such as MaxLength is applied by
                ' the DataColumn when the indexer stores the value.
                Me(Me.tableRPT_ATT_EMESSI.DESCRIZIONEColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Returns QUANTITA as Double. Double has no null value, so a missing quantity cannot come
        ''' back as Nothing or as zero; it surfaces as StrongTypingException. A stored 0 reads as
        ''' 0.0 while IsQUANTITANull returns False, which keeps zero distinct from empty.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QUANTITA() As Double
            Get
                Try 
                    ' A boxed Double converts back exactly: a stored 2.5 reads as 2.5.
                    Return CType(Me(Me.tableRPT_ATT_EMESSI.QUANTITAColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QUANTITA' nella tabella 'RPT_ATT_EMESSI' è DBNull.", e)
                End Try
            End Get
            Set
                ' Assigning a Double always stores a number, so within this class SetQUANTITANull
                ' is the only way to clear the cell.
                Me(Me.tableRPT_ATT_EMESSI.QUANTITAColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Text unit of the row, with the same DBNull behaviour as the other String columns: an
        ''' empty cell throws StrongTypingException instead of returning Nothing.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UNITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_ATT_EMESSI.UNITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'UNITA' nella tabella 'RPT_ATT_EMESSI' è DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the given String as is; to clear UNITA use SetUNITANull.
                Me(Me.tableRPT_ATT_EMESSI.UNITAColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Price read as Double. Example: after PREZZO = 12.5, reading PREZZO gives 12.5; after
        ''' SetPREZZONull, IsPREZZONull is True and the read throws StrongTypingException instead of
        ''' returning 0.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZO() As Double
            Get
                Try 
                    Return CType(Me(Me.tableRPT_ATT_EMESSI.PREZZOColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZO' nella tabella 'RPT_ATT_EMESSI' è DBNull.", e)
                End Try
            End Get
            Set
                ' Any Double is accepted here, including negative values and zero; no range is
                ' enforced in this class.
                Me(Me.tableRPT_ATT_EMESSI.PREZZOColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' VARIAZIONE as Double. Both VARIAZIONE and PREZZO are read independently, so a row may
        ''' hold one and not the other; check each with its own IsXNull function.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VARIAZIONE() As Double
            Get
                Try 
                    Return CType(Me(Me.tableRPT_ATT_EMESSI.VARIAZIONEColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'VARIAZIONE' nella tabella 'RPT_ATT_EMESSI' è DBNull.", e)
                End Try
            End Get
            Set
                ' Setting VARIAZIONE leaves every other column untouched; each property writes
                ' only its own cell.
                Me(Me.tableRPT_ATT_EMESSI.VARIAZIONEColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' RIGO is held as Double like the other numeric columns; a whole value such as 3 comes
        ''' back as 3.0, so callers that need an Integer convert it themselves.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RIGO() As Double
            Get
                Try 
                    Return CType(Me(Me.tableRPT_ATT_EMESSI.RIGOColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'RIGO' nella tabella 'RPT_ATT_EMESSI' è DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the Double through the indexer; after this, IsRIGONull returns False.
                Me(Me.tableRPT_ATT_EMESSI.RIGOColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' PIVA is typed as Double in this table, so it is read numerically; a DBNull cell fails
        ''' the conversion and is rethrown as StrongTypingException like the other columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PIVA() As Double
            Get
                Try 
                    Return CType(Me(Me.tableRPT_ATT_EMESSI.PIVAColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PIVA' nella tabella 'RPT_ATT_EMESSI' è DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the Double through the indexer; clearing it takes SetPIVANull.
                Me(Me.tableRPT_ATT_EMESSI.PIVAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODARTICOLONull() As Boolean
            ' This is the only check that keeps the CODARTICOLO getter from throwing. Test it
            ' before reading CODARTICOLO.
            Return Me.IsNull(Me.tableRPT_ATT_EMESSI.CODARTICOLOColumn)
        End Function
        
        ''' <summary>
        ''' Stores DBNull in CODARTICOLO; from then on the getter throws until a new String is
        ''' assigned.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODARTICOLONull()
            Me(Me.tableRPT_ATT_EMESSI.CODARTICOLOColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when DESCRIZIONE holds DBNull; guards the DESCRIZIONE getter in the same way as
        ''' IsCODARTICOLONull guards CODARTICOLO.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIZIONENull() As Boolean
            Return Me.IsNull(Me.tableRPT_ATT_EMESSI.DESCRIZIONEColumn)
        End Function
        
        ''' <summary>
        ''' Clears DESCRIZIONE; IsDESCRIZIONENull then returns True.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIZIONENull()
            Me(Me.tableRPT_ATT_EMESSI.DESCRIZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True only for DBNull, so it separates an empty quantity from a quantity of 0.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQUANTITANull() As Boolean
            Return Me.IsNull(Me.tableRPT_ATT_EMESSI.QUANTITAColumn)
        End Function
        
        ''' <summary>
        ''' The only way in this class to give QUANTITA a null value, since the Double setter cannot
        ''' carry one.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQUANTITANull()
            Me(Me.tableRPT_ATT_EMESSI.QUANTITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for the UNITA getter; returns True when the cell holds DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUNITANull() As Boolean
            Return Me.IsNull(Me.tableRPT_ATT_EMESSI.UNITAColumn)
        End Function
        
        ''' <summary>
        ''' Puts DBNull into UNITA; the UNITA getter throws until a value is set again.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUNITANull()
            Me(Me.tableRPT_ATT_EMESSI.UNITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for the PREZZO getter; a price of 0 still returns False.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZONull() As Boolean
            Return Me.IsNull(Me.tableRPT_ATT_EMESSI.PREZZOColumn)
        End Function
        
        ''' <summary>
        ''' Clears PREZZO so that the row reports no price rather than a zero price.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZONull()
            Me(Me.tableRPT_ATT_EMESSI.PREZZOColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when VARIAZIONE holds DBNull in this RPT_ATT_EMESSI row; it reads through
        ''' tableRPT_ATT_EMESSI, not through the RPT_RV_EMESSE table used by the method of the same
        ''' name above.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVARIAZIONENull() As Boolean
            Return Me.IsNull(Me.tableRPT_ATT_EMESSI.VARIAZIONEColumn)
        End Function
        
        ''' <summary>
        ''' Clears VARIAZIONE in this RPT_ATT_EMESSI row only; rows of other tables are not
        ''' affected.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVARIAZIONENull()
            Me(Me.tableRPT_ATT_EMESSI.VARIAZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for the RIGO getter; True only when the cell holds DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRIGONull() As Boolean
            Return Me.IsNull(Me.tableRPT_ATT_EMESSI.RIGOColumn)
        End Function
        
        ''' <summary>
        ''' Clears RIGO, after which IsRIGONull returns True and the getter throws.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRIGONull()
            Me(Me.tableRPT_ATT_EMESSI.RIGOColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for the PIVA getter; True only when the cell holds DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPIVANull() As Boolean
            Return Me.IsNull(Me.tableRPT_ATT_EMESSI.PIVAColumn)
        End Function
        
        ''' <summary>
        ''' Clears PIVA; the Double setter cannot do this because Double has no null value.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPIVANull()
            Me(Me.tableRPT_ATT_EMESSI.PIVAColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_FATTURASEMPLIFICATARowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The row object handed to the constructor. It is kept as a reference, so a handler sees
        ''' the row's values as they are when it reads them, not as they were when the event was
        ''' raised.
        ''' </summary>
        Private eventRow As RPT_FATTURASEMPLIFICATARow
        
        ''' <summary>
        ''' Which DataRowAction produced the event, for example Add for a new row or Change for an
        ''' edited one; the enum is stored by value.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Accepts any row, including Nothing, without a check; both fields are fixed here and
        ''' nothing else in the class writes them.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RPT_FATTURASEMPLIFICATARow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Returns the stored row unchanged; it is Nothing if the constructor received Nothing.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As RPT_FATTURASEMPLIFICATARow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Read-only, so every handler of the same event sees the same action.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_FATTURADETTAGLIATARowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Reference to the typed row that the event concerns; only the constructor assigns it.
        ''' </summary>
        Private eventRow As RPT_FATTURADETTAGLIATARow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Copies the two arguments into private fields and adds no validation, like the other
        ''' row-event classes in this file.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RPT_FATTURADETTAGLIATARow, ByVal action As Global.System.Data.DataRowAction)
            ' EventArgs carries no data of its own, so the base call sets nothing that this class
            ' relies on.
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As RPT_FATTURADETTAGLIATARow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' A handler can branch on this value, for example to react only to Add, Change or Delete
        ''' and to ignore the Commit and Rollback actions that follow AcceptChanges or
        ''' RejectChanges.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_RESIRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The RPT_RESI row the event refers to; private and without a setter, so it cannot change
        ''' after construction.
        ''' </summary>
        Private eventRow As RPT_RESIRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores row and action exactly as given; the same pair is returned later by Row and
        ''' Action.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RPT_RESIRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As RPT_RESIRow
            Get
                ' Same object that was passed in, not a copy, so edits made by one handler are
                ' visible to handlers called after it.
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' When this is Delete and the row is already in Deleted state, its current values are gone
        ''' and the row's typed getters throw; its original values can still be read with
        ''' DataRowVersion.Original.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_FATTUREEMESSERowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Typed RPT_FATTUREEMESSE row for this event; handlers get it through Row without any
        ''' cast.
        ''' </summary>
        Private eventRow As RPT_FATTUREEMESSERow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Fixes the row and action for the lifetime of the object; to report a different action, a
        ''' new instance is needed.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RPT_FATTUREEMESSERow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed as RPT_FATTUREEMESSERow, so handlers reach its columns without casting from
        ''' DataRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As RPT_FATTUREEMESSERow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Returns the DataRowAction given to the constructor; the enum value DataRowAction.Nothing
        ''' is a valid value here and means no change was made.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_REPORTTABACCHIRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Reference to the RPT_REPORTTABACCHI row; it shares state with the table, so it reflects
        ''' later edits to that row.
        ''' </summary>
        Private eventRow As RPT_REPORTTABACCHIRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' No checks are made; a caller that passes Nothing produces an event whose Row is Nothing.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RPT_REPORTTABACCHIRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Returns the row without touching its state; reading this property never raises further
        ''' events.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As RPT_REPORTTABACCHIRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Exposes the action so handlers can tell, for example, an added row from a changed one.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_LISTARALRETORRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Event data for one RPT_LISTARALRETOR row and the action applied to it.
        ''' </summary>
        Private eventRow As RPT_LISTARALRETORRow
        
        ''' <summary>
        ''' Stored by value, so later actions on the same row cannot alter what this instance
        ''' reports.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Fills both fields once; the class has no other code path that writes them.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RPT_LISTARALRETORRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Returns the RPT_LISTARALRETOR row held in eventRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As RPT_LISTARALRETORRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Read-only counterpart of eventAction.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_MARGINIRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The RPT_MARGINI row the event concerns, held by reference.
        ''' </summary>
        Private eventRow As RPT_MARGINIRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Same two-field pattern as the other row-event classes: the arguments are stored and
        ''' never validated.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RPT_MARGINIRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed as RPT_MARGINIRow, so no cast from DataRow is needed by the handler.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As RPT_MARGINIRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Returns the DataRowAction captured at construction.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_DISTRIBUZIONERowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' RPT_DISTRIBUZIONE row reference; only the constructor sets it.
        ''' </summary>
        Private eventRow As RPT_DISTRIBUZIONERow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Takes the row and its action together, so the two values always describe the same event.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RPT_DISTRIBUZIONERow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Returns the same row object that was passed to the constructor.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As RPT_DISTRIBUZIONERow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The action stays constant for the lifetime of this object.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_AGG_TABACCHIRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The RPT_AGG_TABACCHI row for this event; it is private, so Row is the only way to read
        ''' it.
        ''' </summary>
        Private eventRow As RPT_AGG_TABACCHIRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores the two arguments with no conversion; the values returned later match the ones
        ''' given here exactly.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RPT_AGG_TABACCHIRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Handlers receive the row already typed and can use its column properties directly.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As RPT_AGG_TABACCHIRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Use this to decide how to react, for example whether the row is new (Add) or removed
        ''' (Delete).
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_RESI_FORNITIRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Reference to the RPT_RESI_FORNITI row involved in the event.
        ''' </summary>
        Private eventRow As RPT_RESI_FORNITIRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Assigns the row and the action once; there are no setters to change them afterwards.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RPT_RESI_FORNITIRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Nothing here copies or locks the row; concurrent edits to it remain visible through this
        ''' reference.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As RPT_RESI_FORNITIRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Returns the stored DataRowAction; it is never recomputed from the row's current state.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class STAMPA_PRENOTAZIONI_SPIAGGIARowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The STAMPA_PRENOTAZIONI_SPIAGGIA row that the event concerns.
        ''' </summary>
        Private eventRow As STAMPA_PRENOTAZIONI_SPIAGGIARow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Same constructor shape as the other row-event classes: it takes the typed row and the
        ''' action and stores both.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As STAMPA_PRENOTAZIONI_SPIAGGIARow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Returns the typed row as stored, or Nothing if Nothing was passed in.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As STAMPA_PRENOTAZIONI_SPIAGGIARow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The action from construction time; the row's RowState may have moved on since then.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_DOC_EMESSIRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' RPT_DOC_EMESSI row reference held for the handlers of the event.
        ''' </summary>
        Private eventRow As RPT_DOC_EMESSIRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores the row and the action unchecked; any validation is left to the caller.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RPT_DOC_EMESSIRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Gives handlers the typed RPT_DOC_EMESSI row without a cast.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As RPT_DOC_EMESSIRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Returns the action so a handler can, for example, ignore Commit after AcceptChanges.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_STAMPA_MAPPERowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The RPT_STAMPA_MAPPE row for this event, set only in the constructor.
        ''' </summary>
        Private eventRow As RPT_STAMPA_MAPPERow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores both arguments; the base EventArgs constructor adds no state.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RPT_STAMPA_MAPPERow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Returns the stored reference to the RPT_STAMPA_MAPPE row.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As RPT_STAMPA_MAPPERow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' DataRowAction captured when the event was created.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_PASSAGGI_OPERATORIRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The RPT_PASSAGGI_OPERATORI row that the event refers to.
        ''' </summary>
        Private eventRow As RPT_PASSAGGI_OPERATORIRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Copies the arguments into the two private fields with no further logic.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RPT_PASSAGGI_OPERATORIRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Same row instance that the constructor received.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As RPT_PASSAGGI_OPERATORIRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Read-only view of eventAction.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Reference to the RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROL row involved.
        ''' </summary>
        Private eventRow As RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores the row and action exactly as passed, with no null check on the row.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Returns the typed row so handlers can use its column properties directly.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As RPT_STAMPA_MODIFICHE_ORDINI_EASYCONTROLRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Action value fixed at construction.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_REPORTVALORIBOLLATIRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The RPT_REPORTVALORIBOLLATI row for this event, held by reference.
        ''' </summary>
        Private eventRow As RPT_REPORTVALORIBOLLATIRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Fills both fields in one step so Row and Action always describe the same change.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RPT_REPORTVALORIBOLLATIRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Returns the stored row; no copy is made.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As RPT_REPORTVALORIBOLLATIRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Returns the DataRowAction given when the event was created.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_CONSUMO_COMPOSTIRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The RPT_CONSUMO_COMPOSTI row that the event concerns.
        ''' </summary>
        Private eventRow As RPT_CONSUMO_COMPOSTIRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' No validation; an event built with Nothing exposes Nothing through Row.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RPT_CONSUMO_COMPOSTIRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Typed accessor for the stored RPT_CONSUMO_COMPOSTI row.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As RPT_CONSUMO_COMPOSTIRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Action captured at construction, stored by value.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_CLEAR_FIDELITYRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The RPT_CLEAR_FIDELITY row involved in the event.
        ''' </summary>
        Private eventRow As RPT_CLEAR_FIDELITYRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores the two arguments as they are; both stay fixed afterwards.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RPT_CLEAR_FIDELITYRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Returns the same RPT_CLEAR_FIDELITY row instance that was passed in.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As RPT_CLEAR_FIDELITYRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Read-only access to the stored action.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_REPORTU88PATENTINO_FOR_ORDINIRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Reference to the RPT_REPORTU88PATENTINO_FOR_ORDINI row for this event.
        ''' </summary>
        Private eventRow As RPT_REPORTU88PATENTINO_FOR_ORDINIRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Assigns row and action once; the class offers no way to change them later.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RPT_REPORTU88PATENTINO_FOR_ORDINIRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Returns the stored typed row without a cast or a copy.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As RPT_REPORTU88PATENTINO_FOR_ORDINIRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Returns the DataRowAction passed to the constructor.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_ACQUISTIRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The RPT_ACQUISTI row that the event refers to, held by reference.
        ''' </summary>
        Private eventRow As RPT_ACQUISTIRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Stores both arguments unchecked, following the same pattern as every other row-event
        ''' class in this file.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RPT_ACQUISTIRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Handlers read the typed RPT_ACQUISTI row from here.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As RPT_ACQUISTIRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' Action fixed at construction; handlers can compare it against DataRowAction values such
        ''' as Add or Delete.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class RPT_ASPORTORowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Assigns the class's eventRow and eventAction fields from the arguments, stored as given
        ''' and without a check, like the other row-event constructors.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As RPT_ASPORTORow, ByVal action As Global.System.Data.DataRowAction)
            ' The base EventArgs constructor takes no arguments and sets no state used by this
            ' class.
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
    End Class
    
End Class
