Partial Public Class SETDATI
    Inherits Global.System.Data.DataSet

    Partial Public Class RPT_REPORTVALORIBOLLATIRow
        Inherits Global.System.Data.DataRow

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_REPORTVALORIBOLLATI = CType(Me.Table, RPT_REPORTVALORIBOLLATIDataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property DESCRIZIONE() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_REPORTVALORIBOLLATI.DESCRIZIONEColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DESCRIZIONE' nella tabella 'RPT_REPORTVALORIBOLLATI' è D" & _
                            "BNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRPT_REPORTVALORIBOLLATI.DESCRIZIONEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property CODARTFOR() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_REPORTVALORIBOLLATI.CODARTFORColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODARTFOR' nella tabella 'RPT_REPORTVALORIBOLLATI' è D" & _
                            "BNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRPT_REPORTVALORIBOLLATI.CODARTFORColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property QUANTITA() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableRPT_REPORTVALORIBOLLATI.QUANTITAColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QUANTITA' nella tabella 'RPT_REPORTVALORIBOLLATI' è DB" & _
                            "Null.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRPT_REPORTVALORIBOLLATI.QUANTITAColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property PREZZOVENDITA() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableRPT_REPORTVALORIBOLLATI.PREZZOVENDITAColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'PREZZOVENDITA' nella tabella 'RPT_REPORTVALORIBOLLATI' " & _
                            "è DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRPT_REPORTVALORIBOLLATI.PREZZOVENDITAColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property TOTRIGA() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableRPT_REPORTVALORIBOLLATI.TOTRIGAColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'TOTRIGA' nella tabella 'RPT_REPORTVALORIBOLLATI' è DBN" & _
                            "ull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableRPT_REPORTVALORIBOLLATI.TOTRIGAColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsDESCRIZIONENull() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORTVALORIBOLLATI.DESCRIZIONEColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetDESCRIZIONENull()
            Me(Me.tableRPT_REPORTVALORIBOLLATI.DESCRIZIONEColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsCODARTFORNull() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORTVALORIBOLLATI.CODARTFORColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetCODARTFORNull()
            Me(Me.tableRPT_REPORTVALORIBOLLATI.CODARTFORColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsQUANTITANull() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORTVALORIBOLLATI.QUANTITAColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetQUANTITANull()
            Me(Me.tableRPT_REPORTVALORIBOLLATI.QUANTITAColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsPREZZOVENDITANull() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORTVALORIBOLLATI.PREZZOVENDITAColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetPREZZOVENDITANull()
            Me(Me.tableRPT_REPORTVALORIBOLLATI.PREZZOVENDITAColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsTOTRIGANull() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORTVALORIBOLLATI.TOTRIGAColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetTOTRIGANull()
            Me(Me.tableRPT_REPORTVALORIBOLLATI.TOTRIGAColumn) = Global.System.Convert.DBNull
        End Sub
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class RPT_CONSUMO_COMPOSTIRow
        Inherits Global.System.Data.DataRow

        Private tableRPT_CONSUMO_COMPOSTI As RPT_CONSUMO_COMPOSTIDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_CONSUMO_COMPOSTI = CType(Me.Table, RPT_CONSUMO_COMPOSTIDataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property denominazione() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_CONSUMO_COMPOSTI.denominazioneColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'denominazione' nella tabella 'RPT_CONSUMO_COMPOSTI' è" & _
                            " DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRPT_CONSUMO_COMPOSTI.denominazioneColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property unita() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_CONSUMO_COMPOSTI.unitaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'unita' nella tabella 'RPT_CONSUMO_COMPOSTI' è DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRPT_CONSUMO_COMPOSTI.unitaColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property qta() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_CONSUMO_COMPOSTI.qtaColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'qta' nella tabella 'RPT_CONSUMO_COMPOSTI' è DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRPT_CONSUMO_COMPOSTI.qtaColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsdenominazioneNull() As Boolean
            Return Me.IsNull(Me.tableRPT_CONSUMO_COMPOSTI.denominazioneColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetdenominazioneNull()
            Me(Me.tableRPT_CONSUMO_COMPOSTI.denominazioneColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsunitaNull() As Boolean
            Return Me.IsNull(Me.tableRPT_CONSUMO_COMPOSTI.unitaColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetunitaNull()
            Me(Me.tableRPT_CONSUMO_COMPOSTI.unitaColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsqtaNull() As Boolean
            Return Me.IsNull(Me.tableRPT_CONSUMO_COMPOSTI.qtaColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetqtaNull()
            Me(Me.tableRPT_CONSUMO_COMPOSTI.qtaColumn) = Global.System.Convert.DBNull
        End Sub
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class RPT_CLEAR_FIDELITYRow
        Inherits Global.System.Data.DataRow

        Private tableRPT_CLEAR_FIDELITY As RPT_CLEAR_FIDELITYDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_CLEAR_FIDELITY = CType(Me.Table, RPT_CLEAR_FIDELITYDataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property CODFIDELITY() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_CLEAR_FIDELITY.CODFIDELITYColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'CODFIDELITY' nella tabella 'RPT_CLEAR_FIDELITY' è DBNu" & _
                            "ll.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRPT_CLEAR_FIDELITY.CODFIDELITYColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property CODICE_PRODOTTO() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_CLEAR_FIDELITY.__CODICE_PRODOTTO_Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[CODICE PRODOTTO]' nella tabella 'RPT_CLEAR_FIDELITY' è" & _
                            " DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRPT_CLEAR_FIDELITY.__CODICE_PRODOTTO_Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property DESCRIZIONE() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_CLEAR_FIDELITY.__DESCRIZIONE_Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[DESCRIZIONE]' nella tabella 'RPT_CLEAR_FIDELITY' è DBNu" & _
                            "ll.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRPT_CLEAR_FIDELITY.__DESCRIZIONE_Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property __U_M__VENDITA_() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_CLEAR_FIDELITY.__U_M__VENDITA_Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[U.M. VENDITA]' nella tabella 'RPT_CLEAR_FIDELITY' è DBN" & _
                            "ull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRPT_CLEAR_FIDELITY.__U_M__VENDITA_Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property QTAVENDUTA() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_CLEAR_FIDELITY.QTAVENDUTAColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'QTAVENDUTA' nella tabella 'RPT_CLEAR_FIDELITY' è DBNul" & _
                            "l.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRPT_CLEAR_FIDELITY.QTAVENDUTAColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property PREZZO_IVATO() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_CLEAR_FIDELITY.__PREZZO_IVATO_Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[PREZZO IVATO]' nella tabella 'RPT_CLEAR_FIDELITY' è DB" & _
                            "Null.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRPT_CLEAR_FIDELITY.__PREZZO_IVATO_Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property PREZZO_NETTO() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_CLEAR_FIDELITY.__PREZZO_NETTO_Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[PREZZO NETTO]' nella tabella 'RPT_CLEAR_FIDELITY' è DBN" & _
                            "ull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRPT_CLEAR_FIDELITY.__PREZZO_NETTO_Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property PREZZO_QUANTITA() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_CLEAR_FIDELITY.__PREZZO_QUANTITA_Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna '[PREZZO QUANTITA]' nella tabella 'RPT_CLEAR_FIDELITY' è " & _
                            "DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRPT_CLEAR_FIDELITY.__PREZZO_QUANTITA_Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsCODFIDELITYNull() As Boolean
            Return Me.IsNull(Me.tableRPT_CLEAR_FIDELITY.CODFIDELITYColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetCODFIDELITYNull()
            Me(Me.tableRPT_CLEAR_FIDELITY.CODFIDELITYColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function _Is_CODICE_PRODOTTO_Null() As Boolean
            Return Me.IsNull(Me.tableRPT_CLEAR_FIDELITY.__CODICE_PRODOTTO_Column)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub _Set_CODICE_PRODOTTO_Null()
            Me(Me.tableRPT_CLEAR_FIDELITY.__CODICE_PRODOTTO_Column) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function _Is_DESCRIZIONE_Null() As Boolean
            Return Me.IsNull(Me.tableRPT_CLEAR_FIDELITY.__DESCRIZIONE_Column)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub _Set_DESCRIZIONE_Null()
            Me(Me.tableRPT_CLEAR_FIDELITY.__DESCRIZIONE_Column) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Is__U_M__VENDITA_Null() As Boolean
            Return Me.IsNull(Me.tableRPT_CLEAR_FIDELITY.__U_M__VENDITA_Column)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Set__U_M__VENDITA_Null()
            Me(Me.tableRPT_CLEAR_FIDELITY.__U_M__VENDITA_Column) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsQTAVENDUTANull() As Boolean
            Return Me.IsNull(Me.tableRPT_CLEAR_FIDELITY.QTAVENDUTAColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetQTAVENDUTANull()
            Me(Me.tableRPT_CLEAR_FIDELITY.QTAVENDUTAColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function _Is_PREZZO_IVATO_Null() As Boolean
            Return Me.IsNull(Me.tableRPT_CLEAR_FIDELITY.__PREZZO_IVATO_Column)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub _Set_PREZZO_IVATO_Null()
            Me(Me.tableRPT_CLEAR_FIDELITY.__PREZZO_IVATO_Column) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function _Is_PREZZO_NETTO_Null() As Boolean
            Return Me.IsNull(Me.tableRPT_CLEAR_FIDELITY.__PREZZO_NETTO_Column)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub _Set_PREZZO_NETTO_Null()
            Me(Me.tableRPT_CLEAR_FIDELITY.__PREZZO_NETTO_Column) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function _Is_PREZZO_QUANTITA_Null() As Boolean
            Return Me.IsNull(Me.tableRPT_CLEAR_FIDELITY.__PREZZO_QUANTITA_Column)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub _Set_PREZZO_QUANTITA_Null()
            Me(Me.tableRPT_CLEAR_FIDELITY.__PREZZO_QUANTITA_Column) = Global.System.Convert.DBNull
        End Sub
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Partial Public Class RPT_REPORTU88PATENTINO_FOR_ORDINIRow
        Inherits Global.System.Data.DataRow

        Private tableRPT_REPORTU88PATENTINO_FOR_ORDINI As RPT_REPORTU88PATENTINO_FOR_ORDINIDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI = CType(Me.Table, RPT_REPORTU88PATENTINO_FOR_ORDINIDataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property DEN1() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.DEN1Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DEN1' nella tabella 'RPT_REPORTU88PATENTINO_FOR_ORDINI' " & _
                            "è DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.DEN1Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property KG1() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.KG1Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'KG1' nella tabella 'RPT_REPORTU88PATENTINO_FOR_ORDINI' è" & _
                            " DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.KG1Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IMP1() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.IMP1Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'IMP1' nella tabella 'RPT_REPORTU88PATENTINO_FOR_ORDINI' è" & _
                            " DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.IMP1Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property DEN2() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.DEN2Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DEN2' nella tabella 'RPT_REPORTU88PATENTINO_FOR_ORDINI' " & _
                            "è DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.DEN2Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property KG2() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.KG2Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'KG2' nella tabella 'RPT_REPORTU88PATENTINO_FOR_ORDINI' è" & _
                            " DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.KG2Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IMP2() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.IMP2Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'IMP2' nella tabella 'RPT_REPORTU88PATENTINO_FOR_ORDINI' è" & _
                            " DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.IMP2Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property DEN3() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.DEN3Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'DEN3' nella tabella 'RPT_REPORTU88PATENTINO_FOR_ORDINI' " & _
                            "è DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.DEN3Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property KG3() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.KG3Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'KG3' nella tabella 'RPT_REPORTU88PATENTINO_FOR_ORDINI' è" & _
                            " DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.KG3Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IMP3() As String
            Get
                Try
                    Return CType(Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.IMP3Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Il valore della colonna 'IMP3' nella tabella 'RPT_REPORTU88PATENTINO_FOR_ORDINI' è" & _
                            " DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.IMP3Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsDEN1Null() As Boolean
            Return Me.IsNull(Me.tableRPT_REPORTU88PATENTINO_FOR_ORDINI.DEN1Column)
        End Function

    End Class

End Class
