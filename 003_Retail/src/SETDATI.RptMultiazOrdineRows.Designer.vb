Option Strict Off
Option Explicit On

Partial Public Class SETDATI
    Inherits Global.System.Data.DataSet
    
    Partial Public Class RPT_MULTIAZ_ORDINERow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_MULTIAZ_ORDINE As RPT_MULTIAZ_ORDINEDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property CODICE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_MULTIAZ_ORDINE.CODICEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODICE' nella tabella 'RPT_MULTIAZ_ORDINE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_MULTIAZ_ORDINE.CODICEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property DENOMINAZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_MULTIAZ_ORDINE.DENOMINAZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DENOMINAZIONE' nella tabella 'RPT_MULTIAZ_ORDINE' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_MULTIAZ_ORDINE.DENOMINAZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property CODUNITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_MULTIAZ_ORDINE.CODUNITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODUNITA' nella tabella 'RPT_MULTIAZ_ORDINE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_MULTIAZ_ORDINE.CODUNITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property QTARICHIESTA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_MULTIAZ_ORDINE.QTARICHIESTAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QTARICHIESTA' nella tabella 'RPT_MULTIAZ_ORDINE' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_MULTIAZ_ORDINE.QTARICHIESTAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property QTAEVASA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_MULTIAZ_ORDINE.QTAEVASAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QTAEVASA' nella tabella 'RPT_MULTIAZ_ORDINE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_MULTIAZ_ORDINE.QTAEVASAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property QTADAEVADERE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_MULTIAZ_ORDINE.QTADAEVADEREColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QTADAEVADERE' nella tabella 'RPT_MULTIAZ_ORDINE' è DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_MULTIAZ_ORDINE.QTADAEVADEREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property QTAULTEVASIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_MULTIAZ_ORDINE.QTAULTEVASIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QTAULTEVASIONE' nella tabella 'RPT_MULTIAZ_ORDINE' è DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_MULTIAZ_ORDINE.QTAULTEVASIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property GIACENZA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_MULTIAZ_ORDINE.GIACENZAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'GIACENZA' nella tabella 'RPT_MULTIAZ_ORDINE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_MULTIAZ_ORDINE.GIACENZAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsCODICENull() As Boolean
            Return Me.IsNull(Me.tableRPT_MULTIAZ_ORDINE.CODICEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetCODICENull()
            Me(Me.tableRPT_MULTIAZ_ORDINE.CODICEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsDENOMINAZIONENull() As Boolean
            Return Me.IsNull(Me.tableRPT_MULTIAZ_ORDINE.DENOMINAZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetDENOMINAZIONENull()
            Me(Me.tableRPT_MULTIAZ_ORDINE.DENOMINAZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsCODUNITANull() As Boolean
            Return Me.IsNull(Me.tableRPT_MULTIAZ_ORDINE.CODUNITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetCODUNITANull()
            Me(Me.tableRPT_MULTIAZ_ORDINE.CODUNITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsQTARICHIESTANull() As Boolean
            Return Me.IsNull(Me.tableRPT_MULTIAZ_ORDINE.QTARICHIESTAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetQTARICHIESTANull()
            Me(Me.tableRPT_MULTIAZ_ORDINE.QTARICHIESTAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsQTAEVASANull() As Boolean
            Return Me.IsNull(Me.tableRPT_MULTIAZ_ORDINE.QTAEVASAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetQTAEVASANull()
            Me(Me.tableRPT_MULTIAZ_ORDINE.QTAEVASAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsQTADAEVADERENull() As Boolean
            Return Me.IsNull(Me.tableRPT_MULTIAZ_ORDINE.QTADAEVADEREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetQTADAEVADERENull()
            Me(Me.tableRPT_MULTIAZ_ORDINE.QTADAEVADEREColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsQTAULTEVASIONENull() As Boolean
            Return Me.IsNull(Me.tableRPT_MULTIAZ_ORDINE.QTAULTEVASIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetQTAULTEVASIONENull()
            Me(Me.tableRPT_MULTIAZ_ORDINE.QTAULTEVASIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsGIACENZANull() As Boolean
            Return Me.IsNull(Me.tableRPT_MULTIAZ_ORDINE.GIACENZAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetGIACENZANull()
            Me(Me.tableRPT_MULTIAZ_ORDINE.GIACENZAColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class RPT_NEW_ORDINI_REPORTTABACCHIRow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_NEW_ORDINI_REPORTTABACCHI As RPT_NEW_ORDINI_REPORTTABACCHIDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_NEW_ORDINI_REPORTTABACCHI = CType(Me.Table,RPT_NEW_ORDINI_REPORTTABACCHIDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property DESCRIZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_REPORTTABACCHI.DESCRIZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DESCRIZIONE' nella tabella 'RPT_NEW_ORDINI_REPORTTABACCH"& _ 
                            "I' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_REPORTTABACCHI.DESCRIZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property CODARTFOR() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_REPORTTABACCHI.CODARTFORColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODARTFOR' nella tabella 'RPT_NEW_ORDINI_REPORTTABACCHI"& _ 
                            "' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_REPORTTABACCHI.CODARTFORColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property QUANTITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_REPORTTABACCHI.QUANTITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QUANTITA' nella tabella 'RPT_NEW_ORDINI_REPORTTABACCHI'"& _ 
                            " è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_REPORTTABACCHI.QUANTITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property PREZZOVENDITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_REPORTTABACCHI.PREZZOVENDITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZOVENDITA' nella tabella 'RPT_NEW_ORDINI_REPORTTABA"& _ 
                            "CCHI' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_REPORTTABACCHI.PREZZOVENDITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property TOTRIGA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_REPORTTABACCHI.TOTRIGAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTRIGA' nella tabella 'RPT_NEW_ORDINI_REPORTTABACCHI' è"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_REPORTTABACCHI.TOTRIGAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property MARCA() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_REPORTTABACCHI.MARCAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'MARCA' nella tabella 'RPT_NEW_ORDINI_REPORTTABACCHI' è D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_REPORTTABACCHI.MARCAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsDESCRIZIONENull() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_REPORTTABACCHI.DESCRIZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetDESCRIZIONENull()
            Me(Me.tableRPT_NEW_ORDINI_REPORTTABACCHI.DESCRIZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsCODARTFORNull() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_REPORTTABACCHI.CODARTFORColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetCODARTFORNull()
            Me(Me.tableRPT_NEW_ORDINI_REPORTTABACCHI.CODARTFORColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsQUANTITANull() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_REPORTTABACCHI.QUANTITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetQUANTITANull()
            Me(Me.tableRPT_NEW_ORDINI_REPORTTABACCHI.QUANTITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsPREZZOVENDITANull() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_REPORTTABACCHI.PREZZOVENDITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetPREZZOVENDITANull()
            Me(Me.tableRPT_NEW_ORDINI_REPORTTABACCHI.PREZZOVENDITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsTOTRIGANull() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_REPORTTABACCHI.TOTRIGAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetTOTRIGANull()
            Me(Me.tableRPT_NEW_ORDINI_REPORTTABACCHI.TOTRIGAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsMARCANull() As Boolean
            Return Me.IsNull(Me.tableRPT_NEW_ORDINI_REPORTTABACCHI.MARCAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetMARCANull()
            Me(Me.tableRPT_NEW_ORDINI_REPORTTABACCHI.MARCAColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Partial Public Class RPT_NEW_ORDINI_REPORT_U88_DATA_FAXRow
        Inherits Global.System.Data.DataRow
        
        Private tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX As RPT_NEW_ORDINI_REPORT_U88_DATA_FAXDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX = CType(Me.Table,RPT_NEW_ORDINI_REPORT_U88_DATA_FAXDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property R01() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R01Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R01' nella tabella 'RPT_NEW_ORDINI_REPORT_U88_DATA_FAX' "& _ 
                            "è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R01Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property R24() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R24Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R24' nella tabella 'RPT_NEW_ORDINI_REPORT_U88_DATA_FAX' "& _ 
                            "è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R24Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property R02() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R02Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R02' nella tabella 'RPT_NEW_ORDINI_REPORT_U88_DATA_FAX' "& _ 
                            "è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R02Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property R03() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R03Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R03' nella tabella 'RPT_NEW_ORDINI_REPORT_U88_DATA_FAX' "& _ 
                            "è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R03Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property R04() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R04Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R04' nella tabella 'RPT_NEW_ORDINI_REPORT_U88_DATA_FAX' "& _ 
                            "è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R04Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property R05() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R05Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R05' nella tabella 'RPT_NEW_ORDINI_REPORT_U88_DATA_FAX' "& _ 
                            "è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R05Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property R06() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R06Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R06' nella tabella 'RPT_NEW_ORDINI_REPORT_U88_DATA_FAX' "& _ 
                            "è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R06Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property R07() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R07Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R07' nella tabella 'RPT_NEW_ORDINI_REPORT_U88_DATA_FAX' "& _ 
                            "è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R07Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property R08() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R08Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R08' nella tabella 'RPT_NEW_ORDINI_REPORT_U88_DATA_FAX' "& _ 
                            "è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R08Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property R09() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R09Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R09' nella tabella 'RPT_NEW_ORDINI_REPORT_U88_DATA_FAX' "& _ 
                            "è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R09Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property R10() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R10' nella tabella 'RPT_NEW_ORDINI_REPORT_U88_DATA_FAX' "& _ 
                            "è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property R11() As String
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R11Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R11' nella tabella 'RPT_NEW_ORDINI_REPORT_U88_DATA_FAX' "& _ 
                            "è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property R12() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R12Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'R12' nella tabella 'RPT_NEW_ORDINI_REPORT_U88_DATA_FAX' "& _ 
                            "è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRPT_NEW_ORDINI_REPORT_U88_DATA_FAX.R12Column) = value
            End Set
        End Property
        
    End Class
    
End Class
