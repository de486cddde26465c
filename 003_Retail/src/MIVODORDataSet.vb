' Fills report tables by running SQL Server stored procedures through one shared routine. The data
' set creates an empty table with no columns for each name in NomiTabelle. A caller takes the
' adapter with the same name, sets its Connection, and calls Fill with that table and the
' procedure's arguments. Each Fill passes its arguments, in order, to EseguiFill in the base
' class. EseguiFill builds an EXEC command with positional parameters, empties the table, and has
' SqlDataAdapter load the rows, plus the columns on the first fill. Adapters keep no state except
' the connection they are given, and several adapters may share one connection.
Option Strict Off
Option Explicit On

''' <summary>
''' Typed data set of the reports shown by ReportViewer: one table for each stored procedure that
''' FillReport runs, named after it. The tables start without columns; the adapter's Fill takes
''' them from the result of the procedure.
''' </summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true)>  _
Partial Public Class MIVODORDataSet
    Inherits Global.System.Data.DataSet

    ''' <summary>Names of the tables, which are also the names of the procedures that fill them.</summary>
    Public Shared ReadOnly NomiTabelle() As String = { _
        "SP_GET_CARTA_VALORI_EMESSA",  _
        "SP_GET_DDT",  _
        "SP_GET_DDT_EMESSI",  _
        "SP_GET_FATTURA_EMESSA",  _
        "SP_GET_RICEVUTA_FISCALE",  _
        "SP_GET_U88_PATENTINO",  _
        "SP_READ_ATTESTATO_VENDITA_DETTAGLIATO",  _
        "SP_READ_ATTESTATO_VENDITA_GENERALE",  _
        "SP_READ_ATTESTATO_VENDITA_SEMPLIFICATO",  _
        "SP_READ_FOR_FATTURAZIONE_BUONIPASTO",  _
        "SP_READ_GIACENZE",  _
        "SP_READ_GIACENZE_WITH_DIVISIONE_SORGENTE",  _
        "SP_READ_MOVIMENTI_GIACENZE",  _
        "SP_READ_OPERATORI_INGRESSIUSCITE",  _
        "SP_READ_ORDINE",  _
        "SP_READ_ORDINE_LOGISTA",  _
        "SP_READ_ORDINI_ESTERNI_DA_SALDARE",  _
        "SP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE",  _
        "SP_READ_ORDINI_ESTERNI_IN_EVASIONE",  _
        "SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE",  _
        "SP_READ_ORDINI_INTERNI_DA_SALDARE",  _
        "SP_READ_ORDINI_INTERNI_IN_COMPILAZIONE",  _
        "SP_READ_ORDINI_INTERNI_IN_EVASIONE",  _
        "SP_READ_ORDINI_INTERNI_IN_SPEDIZIONE",  _
        "SP_READ_U88_DATAFAX",  _
        "SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE",  _
        "SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA",  _
        "SP_REPORT_ANAGRAFICA_ARTICOLI",  _
        "SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA",  _
        "SP_REPORT_ANAGRAFICA_CATEGORIE",  _
        "SP_REPORT_ANAGRAFICA_CLIENTI",  _
        "SP_REPORT_ANAGRAFICA_CONFEZIONI",  _
        "SP_REPORT_ANAGRAFICA_EMITTENTIBP",  _
        "SP_REPORT_ANAGRAFICA_FORNITORI",  _
        "SP_REPORT_ANAGRAFICA_GRUPPI",  _
        "SP_REPORT_ANAGRAFICA_MARCHE",  _
        "SP_REPORT_ANAGRAFICA_OPERATORI",  _
        "SP_REPORT_ANAGRAFICA_SETTORI",  _
        "SP_REPORT_ANAGRAFICA_TURNI",  _
        "SP_REPORT_ANAGRAFICA_VETTORI",  _
        "SP_REPORT_STAMPA_FIDELITY",  _
        "SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICA",  _
        "SP_STAT_FIDELITY_BY_CLIENTE",  _
        "SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE",  _
        "SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE",  _
        "SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE",  _
        "SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE",  _
        "SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTE",  _
        "SP_STAT_VENDITE_WITH_FIDELITY"}

    Public Sub New()
        MyBase.New()
        ' DataSetName is the name used as the root when the set is written out as XML. Here it is
        ' the same as the class name.
        Me.DataSetName = "MIVODORDataSet"
        ' Tables are added in the order of NomiTabelle, so Tables(0) is SP_GET_CARTA_VALORI_EMESSA
        ' and Tables("SP_GET_DDT") is the second one. The collection rejects a second table with a
        ' name already present, so the names in the array must stay distinct.
        For Each nome As String In NomiTabelle
            ' The table is created with no columns. The first Fill adds them from the procedure's
            ' result, because SqlDataAdapter's default MissingSchemaAction adds any column the
            ' table lacks.
            Me.Tables.Add(New Global.System.Data.DataTable(nome))
        Next
    End Sub
End Class

Namespace MIVODORDataSetTableAdapters

    ''' <summary>
    ''' Common part of the adapters: the connection given by the caller and the run of the stored
    ''' procedure, whose values are passed in the order of its parameters.
    ''' </summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public MustInherit Class ProceduraTableAdapter
        Inherits Global.System.ComponentModel.Component

        ''' <summary>
        ''' This stays Nothing until a caller sets Connection. A Fill before that fails inside
        ''' SqlDataAdapter, because the command it builds has no connection to run on.
        ''' </summary>
        Private _connection As Global.System.Data.SqlClient.SqlConnection

        ''' <summary>
        ''' The adapter never disposes the connection, so the caller stays its owner. The same
        ''' connection can serve several adapters one after another.
        ''' </summary>
        Public Property Connection() As Global.System.Data.SqlClient.SqlConnection
            Get
                Return _connection
            End Get
            Set(ByVal value As Global.System.Data.SqlClient.SqlConnection)
                ' EseguiFill reads the field each time it builds a command, so a connection set
                ' between two fills is used from the next Fill on.
                _connection = value
            End Set
        End Property

        ''' <summary>
        ''' The value goes straight into the command text, not into a parameter. It must therefore
        ''' be a plain procedure name. In the adapters below it is a constant, equal to the matching
        ''' table name in NomiTabelle.
        ''' </summary>
        Protected MustOverride ReadOnly Property NomeProcedura() As String

        ''' <summary>
        ''' Runs "EXEC procedure @p0, @p1, ..." with the values as parameters (Nothing is sent as
        ''' NULL), clears the table and loads the rows. Returns the number of rows loaded. An open
        ''' connection stays open; a closed one is opened and closed again by the adapter.
        ''' </summary>
        Protected Function EseguiFill(ByVal dataTable As Global.System.Data.DataTable, ByVal ParamArray valori() As Object) As Integer
            ' Collects "@p0", "@p1", ... in the same order as the values; they are joined later
            ' into the argument list of the EXEC.
            Dim nomi As New Global.System.Collections.Generic.List(Of String)
            ' Both the command and the data adapter are disposed when the function returns.
            ' Disposing them leaves the caller's connection in whatever state Fill left it.
            Using cmd As New Global.System.Data.SqlClient.SqlCommand()
                cmd.Connection = _connection
                ' With no values, a ParamArray is an empty array, never Nothing. The loop is then
                ' skipped, and the command is only "EXEC" plus the procedure name.
                For i As Integer = 0 To valori.Length - 1
                    nomi.Add("@p" & i)
                    ' Values bind by position, not by the procedure's own parameter names: @p0
                    ' goes to its first declared parameter, @p1 to the second, and so on.
                    ' AddWithValue takes the SQL type from the .NET type of each value, so a
                    ' String goes as nvarchar and a Date as datetime. Nothing carries no type, so
                    ' it is sent as DBNull.Value. CObj makes both branches of If have the type
                    ' Object.
                    cmd.Parameters.AddWithValue("@p" & i, If(valori(i) Is Nothing, CObj(Global.System.DBNull.Value), valori(i)))
                Next
                ' Example: Fill(dt, "X", True) on the
                ' SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE adapter gives "EXEC
                ' SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE @p0, @p1", with @p0 = "X" and
                ' @p1 = True. The space before the list is added only when there are values.
                cmd.CommandText = "EXEC " & NomeProcedura & If(nomi.Count > 0, " " & String.Join(", ", nomi.ToArray()), "")
                ' Clearing first keeps rows from an earlier Fill out of the new result. Clear
                ' removes rows but not columns, so a refill reuses the columns from the first
                ' fill. If the procedure later returns a different shape, its new columns are
                ' added and the old ones remain, empty in the new rows.
                dataTable.Clear()
                ' The data adapter uses cmd as its select command. Filling a single DataTable
                ' loads only the first result set that the procedure returns.
                Using adapter As New Global.System.Data.SqlClient.SqlDataAdapter(cmd)
                    ' The result counts the rows added to dataTable, so an empty result gives 0. A
                    ' SQL error raised by the procedure reaches the caller as an exception, since
                    ' nothing here catches it.
                    Return adapter.Fill(dataTable)
                End Using
            End Using
        End Function
    End Class

    Partial Public Class SP_GET_CARTA_VALORI_EMESSATableAdapter
        Inherits ProceduraTableAdapter

        ''' <summary>
        ''' This name is the same text as the table name in MIVODORDataSet, and that table is the
        ''' one meant to be passed to Fill.
        ''' </summary>
        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_GET_CARTA_VALORI_EMESSA"
            End Get
        End Property

        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable, ByVal contoAttivo As Object, ByVal VG_DOCUMENTI_GRUPPO_ESCLUSO As Object, ByVal codicePostazione As Object) As Integer
            Return EseguiFill(dataTable, contoAttivo, VG_DOCUMENTI_GRUPPO_ESCLUSO, codicePostazione)
        End Function
    End Class

    Partial Public Class SP_GET_DDTTableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_GET_DDT"
            End Get
        End Property

        ''' <summary>
        ''' This procedure takes no arguments, so the command sent is just "EXEC SP_GET_DDT".
        ''' </summary>
        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable) As Integer
            Return EseguiFill(dataTable)
        End Function
    End Class

    Partial Public Class SP_GET_DDT_EMESSITableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_GET_DDT_EMESSI"
            End Get
        End Property

        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable, ByVal contoAttivo As Object, ByVal VG_DOCUMENTI_GRUPPO_ESCLUSO As Object, ByVal codicePostazione As Object) As Integer
            Return EseguiFill(dataTable, contoAttivo, VG_DOCUMENTI_GRUPPO_ESCLUSO, codicePostazione)
        End Function
    End Class

    Partial Public Class SP_GET_FATTURA_EMESSATableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_GET_FATTURA_EMESSA"
            End Get
        End Property

        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable, ByVal contoAttivo As Object, ByVal VG_DOCUMENTI_GRUPPO_ESCLUSO As Object, ByVal codicePostazione As Object) As Integer
            Return EseguiFill(dataTable, contoAttivo, VG_DOCUMENTI_GRUPPO_ESCLUSO, codicePostazione)
        End Function
    End Class

    Partial Public Class SP_GET_RICEVUTA_FISCALETableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_GET_RICEVUTA_FISCALE"
            End Get
        End Property

        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable, ByVal contoAttivo As Object, ByVal VG_DOCUMENTI_GRUPPO_ESCLUSO As Object, ByVal codicePostazione As Object) As Integer
            Return EseguiFill(dataTable, contoAttivo, VG_DOCUMENTI_GRUPPO_ESCLUSO, codicePostazione)
        End Function
    End Class

    Partial Public Class SP_GET_U88_PATENTINOTableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_GET_U88_PATENTINO"
            End Get
        End Property

        ''' <summary>
        ''' Takes no arguments; only the table's rows are replaced.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable) As Integer
            Return EseguiFill(dataTable)
        End Function
    End Class

    Partial Public Class SP_READ_ATTESTATO_VENDITA_DETTAGLIATOTableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_READ_ATTESTATO_VENDITA_DETTAGLIATO"
            End Get
        End Property

        ''' <summary>
        ''' Takes no arguments. Clearing and loading still happen, so calling it again replaces the
        ''' rows and does not add to them.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable) As Integer
            Return EseguiFill(dataTable)
        End Function
    End Class

    Partial Public Class SP_READ_ATTESTATO_VENDITA_GENERALETableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_READ_ATTESTATO_VENDITA_GENERALE"
            End Get
        End Property

        ''' <summary>
        ''' Takes no arguments; the command is "EXEC SP_READ_ATTESTATO_VENDITA_GENERALE".
        ''' </summary>
        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable) As Integer
            Return EseguiFill(dataTable)
        End Function
    End Class

    Partial Public Class SP_READ_ATTESTATO_VENDITA_SEMPLIFICATOTableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_READ_ATTESTATO_VENDITA_SEMPLIFICATO"
            End Get
        End Property

        ''' <summary>
        ''' Takes no arguments; the table is emptied and reloaded on each call.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable) As Integer
            Return EseguiFill(dataTable)
        End Function
    End Class

    Partial Public Class SP_READ_FOR_FATTURAZIONE_BUONIPASTOTableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_READ_FOR_FATTURAZIONE_BUONIPASTO"
            End Get
        End Property

        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable, ByVal dataInizioRicerca As Object, ByVal dataFineRicerca As Object, ByVal codiceEmittente As Object) As Integer
            Return EseguiFill(dataTable, dataInizioRicerca, dataFineRicerca, codiceEmittente)
        End Function
    End Class

    Partial Public Class SP_READ_GIACENZETableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_READ_GIACENZE"
            End Get
        End Property

        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable, ByVal filtra_giacenze As Object) As Integer
            Return EseguiFill(dataTable, filtra_giacenze)
        End Function
    End Class

    Partial Public Class SP_READ_GIACENZE_WITH_DIVISIONE_SORGENTETableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_READ_GIACENZE_WITH_DIVISIONE_SORGENTE"
            End Get
        End Property

        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable, ByVal filtra_giacenze As Object, ByVal Postazione As Object) As Integer
            Return EseguiFill(dataTable, filtra_giacenze, Postazione)
        End Function
    End Class

    Partial Public Class SP_READ_MOVIMENTI_GIACENZETableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_READ_MOVIMENTI_GIACENZE"
            End Get
        End Property

        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable, ByVal codProdotto As Object, ByVal azienda As Object) As Integer
            Return EseguiFill(dataTable, codProdotto, azienda)
        End Function
    End Class

    Partial Public Class SP_READ_OPERATORI_INGRESSIUSCITETableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_READ_OPERATORI_INGRESSIUSCITE"
            End Get
        End Property

        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable, ByVal dataInizioVenditaArticoli As Object, ByVal dataFineVenditaArticoli As Object, ByVal codOperatore As Object, ByVal azienda As Object) As Integer
            Return EseguiFill(dataTable, dataInizioVenditaArticoli, dataFineVenditaArticoli, codOperatore, azienda)
        End Function
    End Class

    Partial Public Class SP_READ_ORDINETableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_READ_ORDINE"
            End Get
        End Property

        ''' <summary>
        ''' Takes no arguments; the command is "EXEC SP_READ_ORDINE".
        ''' </summary>
        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable) As Integer
            Return EseguiFill(dataTable)
        End Function
    End Class

    Partial Public Class SP_READ_ORDINE_LOGISTATableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_READ_ORDINE_LOGISTA"
            End Get
        End Property

        ''' <summary>
        ''' Takes no arguments; only the procedure name differs from the SP_READ_ORDINE adapter.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable) As Integer
            Return EseguiFill(dataTable)
        End Function
    End Class

    Partial Public Class SP_READ_ORDINI_ESTERNI_DA_SALDARETableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_READ_ORDINI_ESTERNI_DA_SALDARE"
            End Get
        End Property

        ''' <summary>
        ''' Takes no arguments. This adapter and the three after it differ only in the procedure
        ''' they run.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable) As Integer
            Return EseguiFill(dataTable)
        End Function
    End Class

    Partial Public Class SP_READ_ORDINI_ESTERNI_IN_COMPILAZIONETableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE"
            End Get
        End Property

        ''' <summary>
        ''' Takes no arguments; the command is "EXEC SP_READ_ORDINI_ESTERNI_IN_COMPILAZIONE".
        ''' </summary>
        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable) As Integer
            Return EseguiFill(dataTable)
        End Function
    End Class

    Partial Public Class SP_READ_ORDINI_ESTERNI_IN_EVASIONETableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_READ_ORDINI_ESTERNI_IN_EVASIONE"
            End Get
        End Property

        ''' <summary>
        ''' Takes no arguments. Rows from a previous call are removed before the new ones load.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable) As Integer
            Return EseguiFill(dataTable)
        End Function
    End Class

    Partial Public Class SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONETableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE"
            End Get
        End Property

        ''' <summary>
        ''' Takes no arguments; the command is "EXEC SP_READ_ORDINI_ESTERNI_IN_SPEDIZIONE".
        ''' </summary>
        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable) As Integer
            Return EseguiFill(dataTable)
        End Function
    End Class

    Partial Public Class SP_READ_ORDINI_INTERNI_DA_SALDARETableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_READ_ORDINI_INTERNI_DA_SALDARE"
            End Get
        End Property

        ''' <summary>
        ''' Takes no arguments. It mirrors the external-order adapter of the same suffix, with the
        ''' internal procedure.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable) As Integer
            Return EseguiFill(dataTable)
        End Function
    End Class

    Partial Public Class SP_READ_ORDINI_INTERNI_IN_COMPILAZIONETableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_READ_ORDINI_INTERNI_IN_COMPILAZIONE"
            End Get
        End Property

        ''' <summary>
        ''' Takes no arguments; the command is "EXEC SP_READ_ORDINI_INTERNI_IN_COMPILAZIONE".
        ''' </summary>
        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable) As Integer
            Return EseguiFill(dataTable)
        End Function
    End Class

    Partial Public Class SP_READ_ORDINI_INTERNI_IN_EVASIONETableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_READ_ORDINI_INTERNI_IN_EVASIONE"
            End Get
        End Property

        ''' <summary>
        ''' Takes no arguments; the result is the number of rows the procedure returned.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable) As Integer
            Return EseguiFill(dataTable)
        End Function
    End Class

    Partial Public Class SP_READ_ORDINI_INTERNI_IN_SPEDIZIONETableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_READ_ORDINI_INTERNI_IN_SPEDIZIONE"
            End Get
        End Property

        ''' <summary>
        ''' Takes no arguments; the command is "EXEC SP_READ_ORDINI_INTERNI_IN_SPEDIZIONE".
        ''' </summary>
        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable) As Integer
            Return EseguiFill(dataTable)
        End Function
    End Class

    Partial Public Class SP_READ_U88_DATAFAXTableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_READ_U88_DATAFAX"
            End Get
        End Property

        ''' <summary>
        ''' Takes no arguments; the command is "EXEC SP_READ_U88_DATAFAX".
        ''' </summary>
        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable) As Integer
            Return EseguiFill(dataTable)
        End Function
    End Class

    Partial Public Class SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATETableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE"
            End Get
        End Property

        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable, ByVal suddividi_vendite As Object, ByVal ordinaVenditePerMaxQtaVenduta As Object) As Integer
            Return EseguiFill(dataTable, suddividi_vendite, ordinaVenditePerMaxQtaVenduta)
        End Function
    End Class

    Partial Public Class SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICATableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_READ_VENDITA_ARTICOLICONFEZIONI_IN_RANGE_DATE_DINAMICA"
            End Get
        End Property

        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable, ByVal suddivisePer As Object, ByVal ordinaVenditePerMaxQtaVenduta As Object) As Integer
            Return EseguiFill(dataTable, suddivisePer, ordinaVenditePerMaxQtaVenduta)
        End Function
    End Class

    Partial Public Class SP_REPORT_ANAGRAFICA_ARTICOLITableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_REPORT_ANAGRAFICA_ARTICOLI"
            End Get
        End Property

        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable, ByVal codSettore As Object, ByVal codGruppo As Object, ByVal codCategoria As Object, ByVal codProdotto As Object, ByVal codFornitore As Object, ByVal codReparto As Object, ByVal codAliquotaIva As Object, ByVal codMarca As Object) As Integer
            Return EseguiFill(dataTable, codSettore, codGruppo, codCategoria, codProdotto, codFornitore, codReparto, codAliquotaIva, codMarca)
        End Function
    End Class

    Partial Public Class SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLATableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_REPORT_ANAGRAFICA_ARTICOLI_EDICOLA"
            End Get
        End Property

        ''' <summary>
        ''' Takes no arguments, unlike the SP_REPORT_ANAGRAFICA_ARTICOLI adapter, which passes eight
        ''' codes.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable) As Integer
            Return EseguiFill(dataTable)
        End Function
    End Class

    Partial Public Class SP_REPORT_ANAGRAFICA_CATEGORIETableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_REPORT_ANAGRAFICA_CATEGORIE"
            End Get
        End Property

        ''' <summary>
        ''' Takes no arguments; the command is "EXEC SP_REPORT_ANAGRAFICA_CATEGORIE".
        ''' </summary>
        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable) As Integer
            Return EseguiFill(dataTable)
        End Function
    End Class

    Partial Public Class SP_REPORT_ANAGRAFICA_CLIENTITableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_REPORT_ANAGRAFICA_CLIENTI"
            End Get
        End Property

        ''' <summary>
        ''' Takes no arguments; the command is "EXEC SP_REPORT_ANAGRAFICA_CLIENTI".
        ''' </summary>
        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable) As Integer
            Return EseguiFill(dataTable)
        End Function
    End Class

    Partial Public Class SP_REPORT_ANAGRAFICA_CONFEZIONITableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_REPORT_ANAGRAFICA_CONFEZIONI"
            End Get
        End Property

        ''' <summary>
        ''' Takes the same eight codes, in the same order, as the SP_REPORT_ANAGRAFICA_ARTICOLI
        ''' adapter. A caller can pass one list of values to both.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable, ByVal codSettore As Object, ByVal codGruppo As Object, ByVal codCategoria As Object, ByVal codProdotto As Object, ByVal codFornitore As Object, ByVal codReparto As Object, ByVal codAliquotaIva As Object, ByVal codMarca As Object) As Integer
            Return EseguiFill(dataTable, codSettore, codGruppo, codCategoria, codProdotto, codFornitore, codReparto, codAliquotaIva, codMarca)
        End Function
    End Class

    Partial Public Class SP_REPORT_ANAGRAFICA_EMITTENTIBPTableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_REPORT_ANAGRAFICA_EMITTENTIBP"
            End Get
        End Property

        ''' <summary>
        ''' Takes no arguments; the command is "EXEC SP_REPORT_ANAGRAFICA_EMITTENTIBP".
        ''' </summary>
        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable) As Integer
            Return EseguiFill(dataTable)
        End Function
    End Class

    Partial Public Class SP_REPORT_ANAGRAFICA_FORNITORITableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_REPORT_ANAGRAFICA_FORNITORI"
            End Get
        End Property

        ''' <summary>
        ''' Takes no arguments; the command is "EXEC SP_REPORT_ANAGRAFICA_FORNITORI".
        ''' </summary>
        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable) As Integer
            Return EseguiFill(dataTable)
        End Function
    End Class

    Partial Public Class SP_REPORT_ANAGRAFICA_GRUPPITableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_REPORT_ANAGRAFICA_GRUPPI"
            End Get
        End Property

        ''' <summary>
        ''' Takes no arguments; the command is "EXEC SP_REPORT_ANAGRAFICA_GRUPPI".
        ''' </summary>
        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable) As Integer
            Return EseguiFill(dataTable)
        End Function
    End Class

    Partial Public Class SP_REPORT_ANAGRAFICA_MARCHETableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_REPORT_ANAGRAFICA_MARCHE"
            End Get
        End Property

        ''' <summary>
        ''' Takes no arguments; the command is "EXEC SP_REPORT_ANAGRAFICA_MARCHE".
        ''' </summary>
        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable) As Integer
            Return EseguiFill(dataTable)
        End Function
    End Class

    Partial Public Class SP_REPORT_ANAGRAFICA_OPERATORITableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_REPORT_ANAGRAFICA_OPERATORI"
            End Get
        End Property

        ''' <summary>
        ''' Takes no arguments; the command is "EXEC SP_REPORT_ANAGRAFICA_OPERATORI".
        ''' </summary>
        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable) As Integer
            Return EseguiFill(dataTable)
        End Function
    End Class

    Partial Public Class SP_REPORT_ANAGRAFICA_SETTORITableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_REPORT_ANAGRAFICA_SETTORI"
            End Get
        End Property

        ''' <summary>
        ''' Takes no arguments; the command is "EXEC SP_REPORT_ANAGRAFICA_SETTORI".
        ''' </summary>
        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable) As Integer
            Return EseguiFill(dataTable)
        End Function
    End Class

    Partial Public Class SP_REPORT_ANAGRAFICA_TURNITableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_REPORT_ANAGRAFICA_TURNI"
            End Get
        End Property

        ''' <summary>
        ''' Takes no arguments; the command is "EXEC SP_REPORT_ANAGRAFICA_TURNI".
        ''' </summary>
        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable) As Integer
            Return EseguiFill(dataTable)
        End Function
    End Class

    Partial Public Class SP_REPORT_ANAGRAFICA_VETTORITableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_REPORT_ANAGRAFICA_VETTORI"
            End Get
        End Property

        ''' <summary>
        ''' Takes no arguments; the command is "EXEC SP_REPORT_ANAGRAFICA_VETTORI".
        ''' </summary>
        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable) As Integer
            Return EseguiFill(dataTable)
        End Function
    End Class

    Partial Public Class SP_REPORT_STAMPA_FIDELITYTableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_REPORT_STAMPA_FIDELITY"
            End Get
        End Property

        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable, ByVal stampaFidelityDalCliente As Object, ByVal stampaFidelityAlCliente As Object, ByVal stampaFidelityNumero As Object, ByVal stampaFidelityTipologia As Object) As Integer
            Return EseguiFill(dataTable, stampaFidelityDalCliente, stampaFidelityAlCliente, stampaFidelityNumero, stampaFidelityTipologia)
        End Function
    End Class

    Partial Public Class SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICATableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_SELECT_SUDDIVISORI_STATISTICA_DINAMICA"
            End Get
        End Property

        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable, ByVal suddivisePer As Object, ByVal cambiaOrdineStampa As Object) As Integer
            Return EseguiFill(dataTable, suddivisePer, cambiaOrdineStampa)
        End Function
    End Class

    Partial Public Class SP_STAT_FIDELITY_BY_CLIENTETableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_STAT_FIDELITY_BY_CLIENTE"
            End Get
        End Property

        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable, ByVal dataInizioVenditaArticoli As Object, ByVal dataFineVenditaArticoli As Object, ByVal codCliente As Object, ByVal codFidelity As Object) As Integer
            Return EseguiFill(dataTable, dataInizioVenditaArticoli, dataFineVenditaArticoli, codCliente, codFidelity)
        End Function
    End Class

    Partial Public Class SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATETableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE"
            End Get
        End Property

        ''' <summary>
        ''' Takes the same four arguments in the same order as the SP_STAT_FIDELITY_BY_CLIENTE
        ''' adapter; only the procedure differs.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable, ByVal dataInizioVenditaArticoli As Object, ByVal dataFineVenditaArticoli As Object, ByVal codCliente As Object, ByVal codFidelity As Object) As Integer
            Return EseguiFill(dataTable, dataInizioVenditaArticoli, dataFineVenditaArticoli, codCliente, codFidelity)
        End Function
    End Class

    Partial Public Class SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATETableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FILTRATE"
            End Get
        End Property

        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable, ByVal dataInizioVenditaArticoli As Object, ByVal dataFineVenditaArticoli As Object, ByVal codCliente As Object, ByVal filtri_cliente As Object) As Integer
            Return EseguiFill(dataTable, dataInizioVenditaArticoli, dataFineVenditaArticoli, codCliente, filtri_cliente)
        End Function
    End Class

    Partial Public Class SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATETableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE"
            End Get
        End Property

        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable, ByVal dataInizioVenditaArticoli As Object, ByVal dataFineVenditaArticoli As Object, ByVal codtipocliente As Object, ByVal parametro4 As Object) As Integer
            Return EseguiFill(dataTable, dataInizioVenditaArticoli, dataFineVenditaArticoli, codtipocliente, parametro4)
        End Function
    End Class

    Partial Public Class SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATETableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_STAT_FIDELITY_BY_TIPO_CLIENTE_WITH_DATE_FILTRATE"
            End Get
        End Property

        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable, ByVal dataInizioVenditaArticoli As Object, ByVal dataFineVenditaArticoli As Object, ByVal codtipocliente As Object, ByVal filtri_cliente As Object) As Integer
            Return EseguiFill(dataTable, dataInizioVenditaArticoli, dataFineVenditaArticoli, codtipocliente, filtri_cliente)
        End Function
    End Class

    Partial Public Class SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTETableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_STAT_MOVIMENTI_FIDELITY_BY_CLIENTE"
            End Get
        End Property

        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable, ByVal dataInizioVenditaArticoli As Object, ByVal dataFineVenditaArticoli As Object, ByVal parametro3 As Object, ByVal parametro4 As Object, ByVal idImpronta As Object) As Integer
            Return EseguiFill(dataTable, dataInizioVenditaArticoli, dataFineVenditaArticoli, parametro3, parametro4, idImpronta)
        End Function
    End Class

    Partial Public Class SP_STAT_VENDITE_WITH_FIDELITYTableAdapter
        Inherits ProceduraTableAdapter

        Protected Overrides ReadOnly Property NomeProcedura() As String
            Get
                Return "SP_STAT_VENDITE_WITH_FIDELITY"
            End Get
        End Property

        Public Overridable Function Fill(ByVal dataTable As Global.System.Data.DataTable, ByVal dataInizioVenditaArticoli As Object, ByVal dataFineVenditaArticoli As Object, ByVal codFidelity As Object, ByVal idImpronta As Object) As Integer
            Return EseguiFill(dataTable, dataInizioVenditaArticoli, dataFineVenditaArticoli, codFidelity, idImpronta)
        End Function
    End Class
End Namespace
