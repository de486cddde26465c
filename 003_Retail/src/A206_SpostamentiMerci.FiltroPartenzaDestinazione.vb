Partial Public Class A206_SpostamentiMerci
    Inherits System.Windows.Forms.Form

#Region "Aggiunta filtro di ricerca partenza e destinazione"

    '******************************************************************************
    'Remarks: A seconda del tipo di filtro verrano selezionati solo gli articoli
    ' con partenza o destinazione uguale ad una certa stringa
    'Editor: 07/10/2011: Creazione
    '******************************************************************************

    '******************************************************************************
    'Remarks: Codice della partenza o della destinazione da utilizzare come filtro
    '         a seconda del tipo di filtro
    'Editor: 07/10/2011: Creazione
    '******************************************************************************

    '******************************************************************************
    'Remarks: Codici partenze e destinazioni da utilizzare come filtro
    '         a seconda del tipo di filtro
    'Editor: 11/10/2011: Creazione
    '******************************************************************************

    '******************************************************************************
    'Remarks: Restituisce la prodotti spostati in uno specifico intervallo che
    '         soddisfano, se specificati, i filtri partenza destinazione e tipo oggetto
    '******************************************************************************
    Private Function prodottiSpostatiStorico(ByRef totDocumento As Decimal) As DataTable
        Dim cn As New SqlClient.SqlConnection
        Dim dt As DataTable = Nothing
        Try
            dt = New DataTable("RPT_STORICO_SPOSTAMENTI_STORICO")
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()
            Dim pr(8) As SqlClient.SqlParameter
            ' Seconds are subtracted before the values go out as SmallDateTime, which SQL Server
            ' rounds to the nearest minute. With this, 10:15:45 is sent as 10:15 instead of
            ' rounding up to 10:16. The same applies to the three values below.
            pr(0) = GestioneDB.GetPar__IN("@DA", Me._dtp_dal.Value.AddSeconds(-Me._dtp_dal.Value.Second), SqlDbType.SmallDateTime, 0)
            pr(1) = GestioneDB.GetPar__IN("@DAORA", Me._dtp_DAOraDoc.Value.AddSeconds(-Me._dtp_DAOraDoc.Value.Second), SqlDbType.SmallDateTime, 0)
            pr(2) = GestioneDB.GetPar__IN("@A", Me._dtp_al.Value.AddSeconds(-Me._dtp_al.Value.Second), SqlDbType.SmallDateTime, 0)
            pr(3) = GestioneDB.GetPar__IN("@AORA", Me._dtp_AOraDoc.Value.AddSeconds(-Me._dtp_AOraDoc.Value.Second), SqlDbType.SmallDateTime, 0)
            pr(4) = GestioneDB.GetPar__IN("@KEYAZ", AppParameters.Azienda, SqlDbType.NChar, 3)
            pr(5) = GestioneDB.GetParDecimal_OUT("@TOTDOCUMENTO", 0D, 18, 9, 0)
            ' _tipoFiltro is 0 for no filter, 1 when a destination is picked and 2 when an origin
            ' is picked. _codiceFiltro carries the code picked from that list.
            pr(6) = GestioneDB.GetPar__IN("@TIPOFILTRO", Me._tipoFiltro, SqlDbType.NChar, 16)
            pr(7) = GestioneDB.GetPar__IN("@CODEFILTRO", Me._codiceFiltro, SqlDbType.NChar, 16)
            ' The same object-type setting is passed to the query that fills both choice lists.
            pr(8) = GestioneDB.GetPar__IN("@TIPOOGGETTO", Libreria_Impostazioni._VG_STORICO_SPOSTAMENTI_TIPOOGGETTO, SqlDbType.NVarChar, 400)
            GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_STORICO_SPOSTAMENTI_SELECT_STORICO", pr, dt)
            ' The total is read only after the table has been filled. If anything fails,
            ' totDocumento keeps the caller's value and the returned table may be empty.
            totDocumento = CDec(pr(5).Value)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            ' The connection is released in Finally, so it is released on both success and error.
            GestioneDB.KillConn(cn)
        End Try
        ' This is Nothing only if the DataTable itself could not be created.
        Return dt
    End Function

    '******************************************************************************
    'Remarks: Pulisce il combo della partenza. Recupera l'elenco delle destinazioni
    '         e lo inserisce nel combo della destinazione
    'Editor: 11/10/2011: Creazione
    '******************************************************************************
    Private Sub _cmb_destinazione_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_destinazione.DropDown
        ' Opening this list switches the filter to destination and blanks the origin text, so only
        ' one of the two filters is active at a time.
        Me._tipoFiltro = 1
        Me._cmb_partenza.Text = String.Empty
        Dim cn As New SqlClient.SqlConnection
        Dim dr As SqlClient.SqlDataReader = Nothing
        Me._listaFiltri = Nothing
        Me._cmb_destinazione.Items.Clear()
        ' The combo and _listaFiltri both start with a blank entry at index 0. Combo item i
        ' therefore always matches the code in _listaFiltri(i).
        Me._cmb_destinazione.Items.Add(String.Empty)
        aggiungiElementoMatriceStringhe(Me._listaFiltri)
        Me._listaFiltri(0) = String.Empty
        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()
            Dim pr(0) As SqlClient.SqlParameter
            pr(0) = GestioneDB.GetPar__IN("@TIPOOGGETTO", Libreria_Impostazioni._VG_STORICO_SPOSTAMENTI_TIPOOGGETTO, SqlDbType.NVarChar, 400)
            GestioneDB.FillReaderBySPInTransazione(cn, Nothing, "SP_STORICO_SPOSTAMENTI_SELECT_PARTENZE_DESTINAZIONI", pr, dr)

            Do While dr.Read()
                aggiungiElementoMatriceStringhe(Me._listaFiltri)
                ' Column 0 is the code sent as a filter, and column 1 is the text shown. Both are
                ' added in the same pass to keep the two lists aligned.
                Me._listaFiltri(UBound(Me._listaFiltri)) = dr(0)
                Me._cmb_destinazione.Items.Add(dr(1).trim())
            Loop
            dr.Close()
            dr = Nothing
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub

    '******************************************************************************
    'Remarks: inizializza le variabili _tipoFiltro e _codiceFiltro
    'Editor: 11/10/2011: Creazione
    '******************************************************************************
    Private Sub _cmb_destinazione_selected(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_destinazione.SelectedIndexChanged
        Try
            ' The blank entry (0) or no selection (-1) turns the filter off. Any later index is
            ' looked up in the parallel code array.
            If Me._cmb_destinazione.SelectedIndex <= 0 Then
                Me._tipoFiltro = 0
            Else
                Me._tipoFiltro = 1
                Me._codiceFiltro = _listaFiltri(Me._cmb_destinazione.SelectedIndex)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    '******************************************************************************
    'Remarks: Pulisce il combo della destinazione. Recupera l'elenco delle partenze
    '         e lo inserisce nel combo della partenza
    'Editor: 11/10/2011: Creazione
    '******************************************************************************
    Private Sub _cmb_partenza_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_partenza.DropDown
        ' This mirrors the destination handler. Opening this list switches the filter to origin
        ' and blanks the destination text.
        Me._tipoFiltro = 2
        Me._cmb_destinazione.Text = String.Empty
        Dim cn As New SqlClient.SqlConnection
        Dim dr As SqlClient.SqlDataReader = Nothing
        Me._listaFiltri = Nothing
        Me._cmb_partenza.Items.Clear()
        ' The blank item at index 0 keeps the combo index aligned with _listaFiltri.
        Me._cmb_partenza.Items.Add(String.Empty)
        aggiungiElementoMatriceStringhe(Me._listaFiltri)
        Me._listaFiltri(0) = String.Empty
        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()
            Dim pr(0) As SqlClient.SqlParameter
            pr(0) = GestioneDB.GetPar__IN("@TIPOOGGETTO", Libreria_Impostazioni._VG_STORICO_SPOSTAMENTI_TIPOOGGETTO, SqlDbType.NVarChar, 400)
            GestioneDB.FillReaderBySPInTransazione(cn, Nothing, "SP_STORICO_SPOSTAMENTI_SELECT_PARTENZE_DESTINAZIONI", pr, dr)
            Do While dr.Read()
                aggiungiElementoMatriceStringhe(Me._listaFiltri)
                Me._listaFiltri(UBound(Me._listaFiltri)) = dr(0)
                Me._cmb_partenza.Items.Add(dr(1).trim())
            Loop
            dr.Close()
            dr = Nothing
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub

    '******************************************************************************
    'Remarks: inizializza le variabili _tipoFiltro e _codiceFiltro
    'Editor: 11/10/2011: Creazione
    '******************************************************************************
    Private Sub _cmb_partenza_selected(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_partenza.SelectedIndexChanged
        Try
            ' The blank entry (0) or no selection (-1) turns the filter off.
            If Me._cmb_partenza.SelectedIndex <= 0 Then
                Me._tipoFiltro = 0
            Else
                Me._tipoFiltro = 2
                Me._codiceFiltro = _listaFiltri(Me._cmb_partenza.SelectedIndex)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub


#End Region

#Region "Funzioni utili"

    '******************************************************************************
    'Remarks: crea un elemento nella matrice di stringhe
    'Editor:  11/10/2011: creazione
    '******************************************************************************
    Private Sub aggiungiElementoMatriceStringhe(ByRef matriceStringhe() As String)
        ' Nothing becomes a one-element array. Otherwise the array grows by one slot and keeps its
        ' contents, so a list of n items is copied n times while it is being built.
        Dim l As Integer = 0
        If Not IsNothing(matriceStringhe) Then
            l = UBound(matriceStringhe, 1) + 1
        End If
        ReDim Preserve matriceStringhe(l)
    End Sub


    '******************************************************************************
    'Remarks: ricerca la presenza di un elemento all'interno di una matrice e
    '         restituisce il suo indice
    'Editor:  11/10/2011: creazione
    '******************************************************************************
    Private Function ricercaElementoMatriceStringhe(ByRef matriceStringhe() As String, ByVal elementoDaCercare As String) As Integer
        ' This returns the index of the first exact match, or -1 when the array is Nothing or
        ' holds no match.
        Dim indice As Integer = -1
        If Not IsNothing(matriceStringhe) Then
            For i As Integer = 0 To UBound(matriceStringhe, 1)
                If matriceStringhe(i) = elementoDaCercare Then
                    indice = i
                    Exit For
                End If
            Next
        End If
        Return indice
    End Function

#End Region

End Class
