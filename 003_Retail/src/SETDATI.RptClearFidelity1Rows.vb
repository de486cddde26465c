' Provides typed row accessors for several report tables of the SETDATI data set, with each nested
' row class reading and writing its table's columns through DataColumn objects held by the owning
' typed table. Each row stores that typed table in a field when it is built, and its properties,
' null tests and null setters all reach their columns through that reference. Getters cast the
' stored value to String and turn the InvalidCastException raised for a DBNull value into a
' StrongTypingException. Because of this, callers test the matching Is...Null method before
' reading a column that can be empty, and they blank a column through the Set...Null method, which
' stores DBNull.
Option Strict Off
Option Explicit On

Partial Public Class SETDATI
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RPT_NEW_ORDINI_EASYRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' The DebuggerNonUserCode attribute on every member here makes the debugger treat the
        ''' member as outside user code. Stepping passes over it, and a break on an exception thrown
        ''' inside it is reported at the calling line.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcodProdottoFornitoreNull()
            ' Writes DBNull through the column object, not a column name, so the assignment
            ' follows the table's normal set path: validation, column change events and row state.
            ' If the column's AllowDBNull is False, ADO.NET rejects the value with a
            ' NoNullAllowedException.
            Me(Me.tableRPT_NEW_ORDINI_EASY.codProdottoFornitoreColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIZIONENull() As Boolean
            ' DataRow.IsNull returns True when the stored value is DBNull. It lets a caller detect
            ' an absent DESCRIZIONE without the cost or risk of an exception.
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_EASY.DESCRIZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIZIONENull()
            Me(Me.tableRPT_NEW_ORDINI_EASY.DESCRIZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTARICNull() As Boolean
            ' A row added without a value for QTARIC holds the column's DefaultValue, which is
            ' DBNull unless the table sets another default, so this returns True for such a row.
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_EASY.QTARICColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTARICNull()
            ' Blanks only QTARIC. No other column of the row is touched or recomputed.
            Me(Me.tableRPT_NEW_ORDINI_EASY.QTARICColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTAARRNull() As Boolean
            ' Same DBNull test for QTAARR, answered from the row's current values.
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_EASY.QTAARRColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTAARRNull()
            ' Sets QTAARR to DBNull independently of QTARIC. Clearing one quantity leaves the
            ' other as it was.
            Me(Me.tableRPT_NEW_ORDINI_EASY.QTAARRColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdifferenzaNull() As Boolean
            ' Reports whether differenza holds DBNull. Nothing in this class derives differenza
            ' from QTARIC and QTAARR, so this answer does not depend on the state of those two
            ' columns.
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_EASY.differenzaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdifferenzaNull()
            ' Clears differenza alone. A caller that changes QTARIC or QTAARR and wants differenza
            ' to match must write it explicitly.
            Me(Me.tableRPT_NEW_ORDINI_EASY.differenzaColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_QUADRATURARow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' The owning table, cast to its typed class once in the constructor. Every accessor below
        ''' reads its DataColumn objects from this field, which avoids a lookup of the column by
        ''' name on each access.
        ''' </summary>
        Private tableRPT_QUADRATURA As RPT_QUADRATURADataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Casts the base Table to RPT_QUADRATURADataTable. If this row were built for a table
            ' of another type, the cast would throw here, so an instance of this class can live
            ' only in that typed table.
            Me.tableRPT_QUADRATURA = CType(Me.Table,RPT_QUADRATURADataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Tipologia_Pagamento() As String
            Get
                Try 
                    ' Indexes the row by column object and converts with CType. String content
                    ' comes back as is, while DBNull makes CType raise the InvalidCastException
                    ' handled just below.
                    Return CType(Me(Me.tableRPT_QUADRATURA.__Tipologia_Pagamento_Column),String)
                Catch e As Global.System.InvalidCastException
                    ' Wraps the cast failure in a StrongTypingException and keeps the original as
                    ' inner exception. The Italian message quotes the column name with its
                    ' brackets and spaces, as the table knows it, which differs from this
                    ' property's name.
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[Tipologia Pagamento]' nella tabella 'RPT_QUADRATURA' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                ' Stores the given string unchanged. Any limit such as MaxLength or AllowDBNull
                ' comes from the column definition, not from this setter.
                Me(Me.tableRPT_QUADRATURA.__Tipologia_Pagamento_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property __Importo_Lordo__Arrot__2_Cifre_Decimali__() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_QUADRATURA.__Importo_Lordo__Arrot__2_Cifre_Decimali__Column),String)
                Catch e As Global.System.InvalidCastException
                    ' Same wrapping as the other getters. The message says DBNull even when the
                    ' cast fails for some other reason, because every InvalidCastException from
                    ' the read lands in this handler.
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[Importo Lordo (Arrot. 2 Cifre Decimali)]' nella tabella 'RP"& _ 
                            "T_QUADRATURA' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_QUADRATURA.__Importo_Lordo__Arrot__2_Cifre_Decimali__Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property __Totale_Variazione_per_Tipologia_Pagamento__Arrot__2_Cifre_Decimali__() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_QUADRATURA.__Totale_Variazione_per_Tipologia_Pagamento__Arrot__2_Cifre_Decimali__Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[Totale Variazione per Tipologia Pagamento (Arrot. 2 Cifre "& _ 
                            "Decimali)]' nella tabella 'RPT_QUADRATURA' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_QUADRATURA.__Totale_Variazione_per_Tipologia_Pagamento__Arrot__2_Cifre_Decimali__Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property __Importo_al_Netto_delle_Variazioni__Arrot__2_Cifre_Decimali__() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_QUADRATURA.__Importo_al_Netto_delle_Variazioni__Arrot__2_Cifre_Decimali__Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[Importo al Netto delle Variazioni (Arrot. 2 Cifre Decimali)"& _ 
                            "]' nella tabella 'RPT_QUADRATURA' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_QUADRATURA.__Importo_al_Netto_delle_Variazioni__Arrot__2_Cifre_Decimali__Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Info_variazioni() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_QUADRATURA.__Info_variazioni_Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[Info variazioni]' nella tabella 'RPT_QUADRATURA' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_QUADRATURA.__Info_variazioni_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function _Is_Tipologia_Pagamento_Null() As Boolean
            ' The null-test and null-set names in this class are irregular, some with leading
            ' underscores and some with double ones. Callers must use them exactly as declared.
            Return Me.IsNull(Me.tableRPT_QUADRATURA.__Tipologia_Pagamento_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub _Set_Tipologia_Pagamento_Null()
            ' Assigns DBNull, which is the value that _Is_Tipologia_Pagamento_Null and the getter
            ' both treat as absent. After this call, reading Tipologia_Pagamento throws until a
            ' string is stored again.
            Me(Me.tableRPT_QUADRATURA.__Tipologia_Pagamento_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is__Importo_Lordo__Arrot__2_Cifre_Decimali__Null() As Boolean
            ' Use this before reading the gross amount property, whose getter turns DBNull into a
            ' StrongTypingException.
            Return Me.IsNull(Me.tableRPT_QUADRATURA.__Importo_Lordo__Arrot__2_Cifre_Decimali__Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set__Importo_Lordo__Arrot__2_Cifre_Decimali__Null()
            Me(Me.tableRPT_QUADRATURA.__Importo_Lordo__Arrot__2_Cifre_Decimali__Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is__Totale_Variazione_per_Tipologia_Pagamento__Arrot__2_Cifre_Decimali__Null() As Boolean
            ' True when the per-payment-type variation total holds DBNull. An empty string is not
            ' DBNull and makes this return False.
            Return Me.IsNull(Me.tableRPT_QUADRATURA.__Totale_Variazione_per_Tipologia_Pagamento__Arrot__2_Cifre_Decimali__Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set__Totale_Variazione_per_Tipologia_Pagamento__Arrot__2_Cifre_Decimali__Null()
            Me(Me.tableRPT_QUADRATURA.__Totale_Variazione_per_Tipologia_Pagamento__Arrot__2_Cifre_Decimali__Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is__Importo_al_Netto_delle_Variazioni__Arrot__2_Cifre_Decimali__Null() As Boolean
            Return Me.IsNull(Me.tableRPT_QUADRATURA.__Importo_al_Netto_delle_Variazioni__Arrot__2_Cifre_Decimali__Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set__Importo_al_Netto_delle_Variazioni__Arrot__2_Cifre_Decimali__Null()
            ' Blanks the net amount without touching the gross amount or the variation total.
            Me(Me.tableRPT_QUADRATURA.__Importo_al_Netto_delle_Variazioni__Arrot__2_Cifre_Decimali__Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function _Is_Info_variazioni_Null() As Boolean
            ' Guard for Info_variazioni; the getter for that column throws when this returns True.
            Return Me.IsNull(Me.tableRPT_QUADRATURA.__Info_variazioni_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub _Set_Info_variazioni_Null()
            ' After this call, _Is_Info_variazioni_Null returns True and the Info_variazioni
            ' getter throws, until a new string is assigned.
            Me(Me.tableRPT_QUADRATURA.__Info_variazioni_Column) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class RPT_CLEAR_FIDELITY1Row
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' The typed owner table, set by the constructor below and used by every
        ''' CODFIDELITY-to-PREZZO accessor in this class.
        ''' </summary>
        Private tableRPT_CLEAR_FIDELITY1 As RPT_CLEAR_FIDELITY1DataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast ties the row to RPT_CLEAR_FIDELITY1DataTable. A row built for any other
            ' table type fails here with InvalidCastException.
            Me.tableRPT_CLEAR_FIDELITY1 = CType(Me.Table,RPT_CLEAR_FIDELITY1DataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODFIDELITY() As String
            Get
                Try 
                    ' CODFIDELITY is stored as text. Comparing codes from this property is an
                    ' ordinal or culture string comparison chosen by the caller, not a numeric
                    ' one.
                    Return CType(Me(Me.tableRPT_CLEAR_FIDELITY1.CODFIDELITYColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODFIDELITY' nella tabella 'RPT_CLEAR_FIDELITY1' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_CLEAR_FIDELITY1.CODFIDELITYColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODICE_PRODOTTO() As String
            Get
                Try 
                    ' The column field name begins with double underscores, and the error text
                    ' quotes '[CODICE PRODOTTO]' with brackets and a space. The underlying column
                    ' name is therefore not the same as this property name.
                    Return CType(Me(Me.tableRPT_CLEAR_FIDELITY1.__CODICE_PRODOTTO_Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[CODICE PRODOTTO]' nella tabella 'RPT_CLEAR_FIDELITY1' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_CLEAR_FIDELITY1.__CODICE_PRODOTTO_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIZIONE() As String
            Get
                Try 
                    ' DESCRIZIONE here reads the bracketed column __DESCRIZIONE_Column.
                    ' RPT_GIACVENDITERow reads a plain DESCRIZIONEColumn instead, so the two
                    ' tables do not share a column name for description.
                    Return CType(Me(Me.tableRPT_CLEAR_FIDELITY1.__DESCRIZIONE_Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[DESCRIZIONE]' nella tabella 'RPT_CLEAR_FIDELITY1' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_CLEAR_FIDELITY1.__DESCRIZIONE_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property __U_M__VENDITA_() As String
            Get
                Try 
                    ' The property name keeps the underscores left where the column name '[U.M.
                    ' VENDITA]' has brackets, dots and a space.
                    Return CType(Me(Me.tableRPT_CLEAR_FIDELITY1.__U_M__VENDITA_Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[U.M. VENDITA]' nella tabella 'RPT_CLEAR_FIDELITY1' è DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_CLEAR_FIDELITY1.__U_M__VENDITA_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTAVENDUTA() As String
            Get
                Try 
                    ' The sold quantity is a String. A value such as 2,5 stays text until the
                    ' caller parses it.
                    Return CType(Me(Me.tableRPT_CLEAR_FIDELITY1.QTAVENDUTAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QTAVENDUTA' nella tabella 'RPT_CLEAR_FIDELITY1' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_CLEAR_FIDELITY1.QTAVENDUTAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZO_IVATO() As String
            Get
                Try 
                    ' The VAT-inclusive price is text as well. This row enforces no relation
                    ' between it, PREZZO_NETTO and PREZZO_QUANTITA.
                    Return CType(Me(Me.tableRPT_CLEAR_FIDELITY1.__PREZZO_IVATO_Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[PREZZO IVATO]' nella tabella 'RPT_CLEAR_FIDELITY1' è DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_CLEAR_FIDELITY1.__PREZZO_IVATO_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZO_NETTO() As String
            Get
                Try 
                    ' The net price is read on its own. A DBNull here throws even if the
                    ' VAT-inclusive price of the same row is filled.
                    Return CType(Me(Me.tableRPT_CLEAR_FIDELITY1.__PREZZO_NETTO_Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[PREZZO NETTO]' nella tabella 'RPT_CLEAR_FIDELITY1' è DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_CLEAR_FIDELITY1.__PREZZO_NETTO_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZO_QUANTITA() As String
            Get
                Try 
                    ' PREZZO_QUANTITA is stored as given. Nothing here multiplies QTAVENDUTA by a
                    ' price to produce it.
                    Return CType(Me(Me.tableRPT_CLEAR_FIDELITY1.__PREZZO_QUANTITA_Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[PREZZO QUANTITA]' nella tabella 'RPT_CLEAR_FIDELITY1' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_CLEAR_FIDELITY1.__PREZZO_QUANTITA_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODFIDELITYNull() As Boolean
            ' Unlike the bracketed columns, CODFIDELITY has a plain name, so its null helpers
            ' carry no leading underscore.
            Return Me.IsNull(Me.tableRPT_CLEAR_FIDELITY1.CODFIDELITYColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODFIDELITYNull()
            Me(Me.tableRPT_CLEAR_FIDELITY1.CODFIDELITYColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function _Is_CODICE_PRODOTTO_Null() As Boolean
            Return Me.IsNull(Me.tableRPT_CLEAR_FIDELITY1.__CODICE_PRODOTTO_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub _Set_CODICE_PRODOTTO_Null()
            ' Blanks the product code only. DESCRIZIONE and the price columns keep their values.
            Me(Me.tableRPT_CLEAR_FIDELITY1.__CODICE_PRODOTTO_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function _Is_DESCRIZIONE_Null() As Boolean
            Return Me.IsNull(Me.tableRPT_CLEAR_FIDELITY1.__DESCRIZIONE_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub _Set_DESCRIZIONE_Null()
            Me(Me.tableRPT_CLEAR_FIDELITY1.__DESCRIZIONE_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is__U_M__VENDITA_Null() As Boolean
            ' Checks the sales unit column by its column object, so it is unaffected by the
            ' irregular spelling of the property name.
            Return Me.IsNull(Me.tableRPT_CLEAR_FIDELITY1.__U_M__VENDITA_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set__U_M__VENDITA_Null()
            Me(Me.tableRPT_CLEAR_FIDELITY1.__U_M__VENDITA_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTAVENDUTANull() As Boolean
            ' True for DBNull. A quantity stored as an empty string or 0 is not null and reads
            ' back as that text.
            Return Me.IsNull(Me.tableRPT_CLEAR_FIDELITY1.QTAVENDUTAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTAVENDUTANull()
            Me(Me.tableRPT_CLEAR_FIDELITY1.QTAVENDUTAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function _Is_PREZZO_IVATO_Null() As Boolean
            Return Me.IsNull(Me.tableRPT_CLEAR_FIDELITY1.__PREZZO_IVATO_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub _Set_PREZZO_IVATO_Null()
            ' After this, _Is_PREZZO_IVATO_Null returns True and the PREZZO_IVATO getter throws
            ' StrongTypingException.
            Me(Me.tableRPT_CLEAR_FIDELITY1.__PREZZO_IVATO_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function _Is_PREZZO_NETTO_Null() As Boolean
            Return Me.IsNull(Me.tableRPT_CLEAR_FIDELITY1.__PREZZO_NETTO_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub _Set_PREZZO_NETTO_Null()
            Me(Me.tableRPT_CLEAR_FIDELITY1.__PREZZO_NETTO_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function _Is_PREZZO_QUANTITA_Null() As Boolean
            ' Test before reading PREZZO_QUANTITA, because a row may have prices filled while this
            ' column is still DBNull.
            Return Me.IsNull(Me.tableRPT_CLEAR_FIDELITY1.__PREZZO_QUANTITA_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub _Set_PREZZO_QUANTITA_Null()
            ' Clears the last price column alone. Resetting a whole row needs one Set...Null call
            ' for each column.
            Me(Me.tableRPT_CLEAR_FIDELITY1.__PREZZO_QUANTITA_Column) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class RPT_GIACVENDITERow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Friend constructor fed by a DataRowBuilder when RPT_GIACVENDITEDataTable creates rows.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Stores the owner cast to RPT_GIACVENDITEDataTable in tableRPT_GIACVENDITE. Every
            ' property below dereferences that field, so it must be set before any accessor runs.
            Me.tableRPT_GIACVENDITE = CType(Me.Table,RPT_GIACVENDITEDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODICE() As String
            Get
                Try 
                    ' The code is read as text. A DBNull in this column surfaces as
                    ' StrongTypingException, not as Nothing.
                    Return CType(Me(Me.tableRPT_GIACVENDITE.CODICEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODICE' nella tabella 'RPT_GIACVENDITE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_GIACVENDITE.CODICEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_GIACVENDITE.DESCRIZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DESCRIZIONE' nella tabella 'RPT_GIACVENDITE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_GIACVENDITE.DESCRIZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VENDUTO_ART() As String
            Get
                Try 
                    ' The sold-article figure is a String like the other measures of this table.
                    ' The row neither sums nor converts it.
                    Return CType(Me(Me.tableRPT_GIACVENDITE.VENDUTO_ARTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'VENDUTO_ART' nella tabella 'RPT_GIACVENDITE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_GIACVENDITE.VENDUTO_ARTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ART_V() As String
            Get
                Try 
                    ' ART_V is read and written independently of VENDUTO_ART. Neither property
                    ' updates the other.
                    Return CType(Me(Me.tableRPT_GIACVENDITE.ART_VColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ART_V' nella tabella 'RPT_GIACVENDITE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_GIACVENDITE.ART_VColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VENDUTO_CONF() As String
            Get
                Try 
                    ' This class has no Is...Null helpers of its own, so a caller can check this
                    ' column with the inherited IsNull and the table's VENDUTO_CONFColumn before
                    ' reading.
                    Return CType(Me(Me.tableRPT_GIACVENDITE.VENDUTO_CONFColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'VENDUTO_CONF' nella tabella 'RPT_GIACVENDITE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_GIACVENDITE.VENDUTO_CONFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CONF_V() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_GIACVENDITE.CONF_VColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CONF_V' nella tabella 'RPT_GIACVENDITE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_GIACVENDITE.CONF_VColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GIACENZA_ART() As String
            Get
                Try 
                    ' The stock-by-article value is text. Comparing or summing it with sold
                    ' quantities requires parsing both.
                    Return CType(Me(Me.tableRPT_GIACVENDITE.GIACENZA_ARTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'GIACENZA_ART' nella tabella 'RPT_GIACVENDITE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_GIACVENDITE.GIACENZA_ARTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ART_G() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_GIACVENDITE.ART_GColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ART_G' nella tabella 'RPT_GIACVENDITE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_GIACVENDITE.ART_GColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GIACENZA_CONF() As String
            Get
                Try 
                    ' GIACENZA_CONF is read through the typed table's column object, like the
                    ' other stock and sales figures.
                    Return CType(Me(Me.tableRPT_GIACVENDITE.GIACENZA_CONFColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'GIACENZA_CONF' nella tabella 'RPT_GIACVENDITE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_GIACVENDITE.GIACENZA_CONFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CONF_G() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_GIACVENDITE.CONF_GColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CONF_G' nella tabella 'RPT_GIACVENDITE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_GIACVENDITE.CONF_GColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PESO() As String
            Get
                Try 
                    ' PESO is a String, so a weight is handed over exactly as stored, with no unit
                    ' conversion or numeric check.
                    Return CType(Me(Me.tableRPT_GIACVENDITE.PESOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PESO' nella tabella 'RPT_GIACVENDITE' è DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the weight text as given. Any AllowDBNull or MaxLength rule of the column
                ' is applied by ADO.NET during this assignment.
                Me(Me.tableRPT_GIACVENDITE.PESOColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
