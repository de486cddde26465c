Option Strict Off
Option Explicit On

Partial Public Class SETDATI_2
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ADE_FT_DIFFERITA_DETTAGLIO_LINEERow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.DESCRIZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DESCRIZIONE' nella tabella 'ADE_FT_DIFFERITA_DETTAGLIO_LINE"& _ 
                            "E' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.DESCRIZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QUANTITA() As String
            Get
                Try 
                    Return CType(Me(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.QUANTITAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QUANTITA' nella tabella 'ADE_FT_DIFFERITA_DETTAGLIO_LINEE"& _ 
                            "' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.QUANTITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UNITAMISURA() As String
            Get
                Try 
                    Return CType(Me(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.UNITAMISURAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'UNITAMISURA' nella tabella 'ADE_FT_DIFFERITA_DETTAGLIO_LI"& _ 
                            "NEE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.UNITAMISURAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATAINIZIO() As String
            Get
                Try 
                    Return CType(Me(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.DATAINIZIOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DATAINIZIO' nella tabella 'ADE_FT_DIFFERITA_DETTAGLIO_LINE"& _ 
                            "E' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.DATAINIZIOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATAFINE() As String
            Get
                Try 
                    Return CType(Me(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.DATAFINEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DATAFINE' nella tabella 'ADE_FT_DIFFERITA_DETTAGLIO_LINE"& _ 
                            "E' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.DATAFINEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZOUNITARIO() As String
            Get
                Try 
                    Return CType(Me(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.PREZZOUNITARIOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZOUNITARIO' nella tabella 'ADE_FT_DIFFERITA_DETTAGLIO"& _ 
                            "_LINEE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.PREZZOUNITARIOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VALSCMAG() As String
            Get
                Try 
                    Return CType(Me(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.VALSCMAGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'VALSCMAG' nella tabella 'ADE_FT_DIFFERITA_DETTAGLIO_LINEE"& _ 
                            "' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.VALSCMAGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PREZZOTOTALE() As String
            Get
                Try 
                    Return CType(Me(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.PREZZOTOTALEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZOTOTALE' nella tabella 'ADE_FT_DIFFERITA_DETTAGLIO_L"& _ 
                            "INEE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.PREZZOTOTALEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ALIQIVA() As String
            Get
                Try 
                    Return CType(Me(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.ALIQIVAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ALIQIVA' nella tabella 'ADE_FT_DIFFERITA_DETTAGLIO_LINEE"& _ 
                            "' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.ALIQIVAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NATURA_IVA() As String
            Get
                Try 
                    Return CType(Me(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.NATURA_IVAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'NATURA_IVA' nella tabella 'ADE_FT_DIFFERITA_DETTAGLIO_LINE"& _ 
                            "E' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.NATURA_IVAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TIPOVARIAZIONE() As String
            Get
                Try 
                    Return CType(Me(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.TIPOVARIAZIONEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TIPOVARIAZIONE' nella tabella 'ADE_FT_DIFFERITA_DETTAGLIO"& _ 
                            "_LINEE' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.TIPOVARIAZIONEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NUMERODDT() As String
            Get
                Try 
                    Return CType(Me(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.NUMERODDTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'NUMERODDT' nella tabella 'ADE_FT_DIFFERITA_DETTAGLIO_LINE"& _ 
                            "E' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.NUMERODDTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATADDT() As String
            Get
                Try 
                    Return CType(Me(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.DATADDTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DATADDT' nella tabella 'ADE_FT_DIFFERITA_DETTAGLIO_LINE"& _ 
                            "E' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.DATADDTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNUMEROLINEANull() As Boolean
            Return Me.IsNull(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.NUMEROLINEAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNUMEROLINEANull()
            Me(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.NUMEROLINEAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTIPOCESSIONENull() As Boolean
            Return Me.IsNull(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.TIPOCESSIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTIPOCESSIONENull()
            Me(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.TIPOCESSIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODICETIPONull() As Boolean
            Return Me.IsNull(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.CODICETIPOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODICETIPONull()
            Me(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.CODICETIPOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODICEVALORENull() As Boolean
            Return Me.IsNull(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.CODICEVALOREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODICEVALORENull()
            Me(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.CODICEVALOREColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIZIONENull() As Boolean
            Return Me.IsNull(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.DESCRIZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIZIONENull()
            Me(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.DESCRIZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQUANTITANull() As Boolean
            Return Me.IsNull(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.QUANTITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQUANTITANull()
            Me(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.QUANTITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUNITAMISURANull() As Boolean
            Return Me.IsNull(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.UNITAMISURAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUNITAMISURANull()
            Me(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.UNITAMISURAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATAINIZIONull() As Boolean
            Return Me.IsNull(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.DATAINIZIOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATAINIZIONull()
            Me(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.DATAINIZIOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATAFINENull() As Boolean
            Return Me.IsNull(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.DATAFINEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATAFINENull()
            Me(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.DATAFINEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZOUNITARIONull() As Boolean
            Return Me.IsNull(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.PREZZOUNITARIOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZOUNITARIONull()
            Me(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.PREZZOUNITARIOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVALSCMAGNull() As Boolean
            Return Me.IsNull(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.VALSCMAGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVALSCMAGNull()
            Me(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.VALSCMAGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPREZZOTOTALENull() As Boolean
            Return Me.IsNull(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.PREZZOTOTALEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPREZZOTOTALENull()
            Me(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.PREZZOTOTALEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsALIQIVANull() As Boolean
            Return Me.IsNull(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.ALIQIVAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetALIQIVANull()
            Me(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.ALIQIVAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNATURA_IVANull() As Boolean
            Return Me.IsNull(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.NATURA_IVAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNATURA_IVANull()
            Me(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.NATURA_IVAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTIPOVARIAZIONENull() As Boolean
            Return Me.IsNull(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.TIPOVARIAZIONEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTIPOVARIAZIONENull()
            Me(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.TIPOVARIAZIONEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNUMERODDTNull() As Boolean
            Return Me.IsNull(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.NUMERODDTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNUMERODDTNull()
            Me(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.NUMERODDTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATADDTNull() As Boolean
            Return Me.IsNull(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.DATADDTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATADDTNull()
            Me(Me.tableADE_FT_DIFFERITA_DETTAGLIO_LINEE.DATADDTColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class ADE_FT_DIFFERITA_DATI_RIEPILOGORow
        Inherits Global.System.Data.DataRow
        
        Private tableADE_FT_DIFFERITA_DATI_RIEPILOGO As ADE_FT_DIFFERITA_DATI_RIEPILOGODataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableADE_FT_DIFFERITA_DATI_RIEPILOGO = CType(Me.Table,ADE_FT_DIFFERITA_DATI_RIEPILOGODataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ALIQUOTAIVA() As String
            Get
                Try 
                    Return CType(Me(Me.tableADE_FT_DIFFERITA_DATI_RIEPILOGO.ALIQUOTAIVAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ALIQUOTAIVA' nella tabella 'ADE_FT_DIFFERITA_DATI_RIEPILOGO"& _ 
                            "' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableADE_FT_DIFFERITA_DATI_RIEPILOGO.ALIQUOTAIVAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NATURA_IVA() As String
            Get
                Try 
                    Return CType(Me(Me.tableADE_FT_DIFFERITA_DATI_RIEPILOGO.NATURA_IVAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'NATURA_IVA' nella tabella 'ADE_FT_DIFFERITA_DATI_RIEPILOGO' "& _ 
                            "è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableADE_FT_DIFFERITA_DATI_RIEPILOGO.NATURA_IVAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IMPONIBILEIMPORTO() As String
            Get
                Try 
                    Return CType(Me(Me.tableADE_FT_DIFFERITA_DATI_RIEPILOGO.IMPONIBILEIMPORTOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'IMPONIBILEIMPORTO' nella tabella 'ADE_FT_DIFFERITA_DATI_RIE"& _ 
                            "PILOGO' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableADE_FT_DIFFERITA_DATI_RIEPILOGO.IMPONIBILEIMPORTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IMPOSTA() As String
            Get
                Try 
                    Return CType(Me(Me.tableADE_FT_DIFFERITA_DATI_RIEPILOGO.IMPOSTAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'IMPOSTA' nella tabella 'ADE_FT_DIFFERITA_DATI_RIEPILOGO' è "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableADE_FT_DIFFERITA_DATI_RIEPILOGO.IMPOSTAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ARROTONDAMENTO() As String
            Get
                Try 
                    Return CType(Me(Me.tableADE_FT_DIFFERITA_DATI_RIEPILOGO.ARROTONDAMENTOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ARROTONDAMENTO' nella tabella 'ADE_FT_DIFFERITA_DATI_RIE"& _ 
                            "PILOGO' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableADE_FT_DIFFERITA_DATI_RIEPILOGO.ARROTONDAMENTOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ESIGIBILITAIVA() As String
            Get
                Try 
                    Return CType(Me(Me.tableADE_FT_DIFFERITA_DATI_RIEPILOGO.ESIGIBILITAIVAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'ESIGIBILITAIVA' nella tabella 'ADE_FT_DIFFERITA_DATI_RIE"& _ 
                            "PILOGO' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableADE_FT_DIFFERITA_DATI_RIEPILOGO.ESIGIBILITAIVAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RIF_NORMATIVO() As String
            Get
                Try 
                    Return CType(Me(Me.tableADE_FT_DIFFERITA_DATI_RIEPILOGO.RIF_NORMATIVOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'RIF_NORMATIVO' nella tabella 'ADE_FT_DIFFERITA_DATI_RIEPI"& _ 
                            "LOGO' è DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableADE_FT_DIFFERITA_DATI_RIEPILOGO.RIF_NORMATIVOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsALIQUOTAIVANull() As Boolean
            Return Me.IsNull(Me.tableADE_FT_DIFFERITA_DATI_RIEPILOGO.ALIQUOTAIVAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetALIQUOTAIVANull()
            Me(Me.tableADE_FT_DIFFERITA_DATI_RIEPILOGO.ALIQUOTAIVAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNATURA_IVANull() As Boolean
            Return Me.IsNull(Me.tableADE_FT_DIFFERITA_DATI_RIEPILOGO.NATURA_IVAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNATURA_IVANull()
            Me(Me.tableADE_FT_DIFFERITA_DATI_RIEPILOGO.NATURA_IVAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIMPONIBILEIMPORTONull() As Boolean
            Return Me.IsNull(Me.tableADE_FT_DIFFERITA_DATI_RIEPILOGO.IMPONIBILEIMPORTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIMPONIBILEIMPORTONull()
            Me(Me.tableADE_FT_DIFFERITA_DATI_RIEPILOGO.IMPONIBILEIMPORTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIMPOSTANull() As Boolean
            Return Me.IsNull(Me.tableADE_FT_DIFFERITA_DATI_RIEPILOGO.IMPOSTAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIMPOSTANull()
            Me(Me.tableADE_FT_DIFFERITA_DATI_RIEPILOGO.IMPOSTAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsARROTONDAMENTONull() As Boolean
            Return Me.IsNull(Me.tableADE_FT_DIFFERITA_DATI_RIEPILOGO.ARROTONDAMENTOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetARROTONDAMENTONull()
            Me(Me.tableADE_FT_DIFFERITA_DATI_RIEPILOGO.ARROTONDAMENTOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsESIGIBILITAIVANull() As Boolean
            Return Me.IsNull(Me.tableADE_FT_DIFFERITA_DATI_RIEPILOGO.ESIGIBILITAIVAColumn)
        End Function
        
    End Class
    
End Class
