' Edits a company-scoped tree of client typologies, where each typology is stored as one
' backslash-separated path in DENOMINAZIONE and shown as a TreeView node keyed by its CODICE.
' AggiornaAlbero reloads the whole tree from a stored procedure and builds it one depth level at a
' time, so parents exist before their children. Selecting a node copies its name, full path and
' exemption-change flag into the edit controls. The insert, update and delete handlers read those
' controls, call a stored procedure in a transaction and then rebuild the tree, which also clears
' the edit controls.
Option Strict On
Option Explicit On

Imports System.Data.SqlClient
Imports System.ComponentModel

Public Class A042_TipologieClienti
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    ' gestione degli eventi del form
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing

    ' *********************************
    ' ** Variabili specifiche del FORM
    ' *********************************
    Private Const NOMEFORM As String = "A042_TipologieClienti"             ' !! va messo sempre con il t. minuscola
    ''' <summary>
    ''' Prepended to a four-digit code to form the key passed to _DG for localized text, e.g.
    ''' MSGPREFX &amp; "0001" gives "00660001".
    ''' </summary>
    Private Const MSGPREFX As String = "0066"                            ' prefisso dei msg d'errore localizzati del form
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing
    Private _offsetMDIX As Decimal = Decimal.Zero
    Private _offsetMDIY As Decimal = Decimal.Zero
    '-------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Const separatore As Char = "\"c      ' separatore delle descrizioni del percorso del nodo


    ''' <summary>
    ''' Stores the caller and MDI references, fixes the design size, sets up rescaling against a
    ''' 1024x768 reference, then loads texts and the tree; any failure is reported through Msg.Err,
    ''' so the form can still appear half-initialised.
    ''' </summary>
    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        MyBase.New()

        Try
            '------------------------------------------------------------------------------------------------------------------
            'This call is required by the Windows Form Designer.
            InitializeComponent()
            '------------------------------------------------------------------------------------------------------------------
            ' memorizzo il riferimento al chiamante
            '------------------------------------------------------------------------------------------------------------------
            Me._chiamante = chiamante
            '------------------------------------------------------------------------------------------------------------------
            ' memorizzo il riferimento al parent
            '------------------------------------------------------------------------------------------------------------------
            Me._contenitoreMDI = contenitoreMDI
            ' The offsets are added to the title height and border width handed to
            ' RidimensionamentoForm below, so they must be set before that object is built.
            Me._offsetMDIX = offsetMDIX
            Me._offsetMDIY = offsetMDIY
            '------------------------------------------------------------------------------------------------------------------
            With Me

                ' 738x526 is the design size, and the same pair is passed as the last two
                ' arguments of RidimensionamentoForm.
                .Width = 738
                .Height = 526
                ' Keeps the inherited font family and style and forces the size to 8.25.
                .Font = New Font(.Font.FontFamily, CSng(8.25D), .Font.Style)
                ' posizione
                .Location = New Point(0, 0)
                ' ingrandisco la form all'interno della MDI
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' Without an MDI container there is no parent frame to compensate for, so the
                    ' rescaling gets no extra offset.
                    ._offsetMDIX = Decimal.Zero
                    ._offsetMDIY = Decimal.Zero
                End If
            End With
            '------------------------------------------------------------------------------------------------------------------
            ' in _CLSrescaleForm._N_initWidth e _CLSrescaleForm._N_initHeight "salvo" le dimensioni della form, in questo modo 
            ' nella chiamata CLSrescaleForm.ReScale() posso passare il 4 parametro come Nothing in quanto già tali valori 
            ' sono disponibili...  
            '------------------------------------------------------------------------------------------------------------------
            Me._CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768,
                                            _VG_SCALING_titoloHeightFTW + Me._offsetMDIY,
                                            _VG_SCALING_bordoWidthFTW + Me._offsetMDIX, _VG_SCALING_bordoHeightFTW,
                                            _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo,
                                            738, 526)
            '------------------------------------------------------------------------------------------------------------------
            Call Me.CaricaImmagini()
            ' Called before AggiornaAlbero so the labels and buttons are localized even if the
            ' tree load fails.
            Call Me.CaricaTesti()
            '------------------------------------------------------------------------------------------------------------------
            If _VG_errMode = 144 Then
            End If
            '-------------------------------------------------------------------------------------------------------------------------------------------------------
            Call AggiornaAlbero()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub CaricaImmagini()
        Try

            '------------------------------------------------------------------------------------------------------------------
            With Me
            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try
            '------------------------------------------------------------------------------------------------------------------
            With Me
                ' Three leading spaces pad the localized window title.
                .Text = "   " & _DG(MSGPREFX & "0001")
                '------------------------------------------------------------------------------------------------------------------
                ._bnComprimi.Text = _DG(MSGPREFX & "0002")
                ._bnEspandi.Text = _DG(MSGPREFX & "0003")
                ._lblNomeNodo.Text = _DG(MSGPREFX & "0004")
                ._lblPathNodo.Text = _DG(MSGPREFX & "0005")
                ._bnAnnulla.Text = _DG(MSGPREFX & "0006")
                ._bnAggiorna.Text = _DG(MSGPREFX & "0007")
                ._bnElimina.Text = _DG(MSGPREFX & "0008")
                ._bnInserisce.Text = _DG(MSGPREFX & "0009")
            End With
            '------------------------------------------------------------------------------------------------------------------
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Empty handler: every close proceeds and e.Cancel is left untouched.
    ''' </summary>
    Private Sub TipologieClienti_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed

        Try
            ' Releases the rescaling helper created in the constructor; if Clean_GC reports
            ' failure, the thrown exception is caught below and shown like any other error.
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            If Not F_Application.Clean_GC() Then
                Throw New Exception("Error on cleaning GC.")
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Sub

    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            Me.Close()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Removes every backslash typed or pasted into the name, because a name containing the
    ''' separator would become extra levels once joined into a path.
    ''' </summary>
    Private Sub _txtNomeNodo_TextChanged(sender As System.Object, e As System.EventArgs) Handles _txtNomeNodo.TextChanged
        If _txtNomeNodo.Text.Contains(separatore) Then
            ' Remembers where the first separator was so the caret can be put back there after the
            ' text is rewritten.
            Dim i As Integer = _txtNomeNodo.Text.IndexOf(CStr(separatore))
            ' Assigning Text raises TextChanged again, but the new text has no separator, so the
            ' second call does nothing.
            _txtNomeNodo.Text = _txtNomeNodo.Text.Replace(separatore, "") ' cancello i caratteri vietati
            _txtNomeNodo.SelectionStart = i
            _txtNomeNodo.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Adds a child under the node whose full path is shown in _lblPercorsoNodo, or a top-level
    ''' node when that label is empty; the label is emptied by clicking it or by any tree reload.
    ''' </summary>
    Private Sub _bnInserisce_Click(sender As System.Object, e As System.EventArgs) Handles _bnInserisce.Click
        Dim cn As New SqlConnection
        Try
            ' determino il codice padre
            Dim pathFiglio As String = ""
            ' With no parent path the new path is just the name; otherwise, e.g. parent "RETAIL"
            ' and name "BAR" give "RETAIL\BAR".
            If _lblPercorsoNodo.Text = "" Then
                pathFiglio = _txtNomeNodo.Text
            Else
                pathFiglio = _lblPercorsoNodo.Text & separatore & _txtNomeNodo.Text
            End If
            ' Uppercased before both the duplicate check and the stored denomination, so the tree
            ' and the database hold the same form.
            pathFiglio = pathFiglio.ToUpper
            ' validazioni preliminari
            If _txtNomeNodo.Text = "" Then
                Msg.Info(_DG(MSGPREFX & "0501"), True, 0)
                ' Codice tab accessibile con questo livello non valido
                Exit Try
            End If
            ' controllo l'unicità del percorso
            If Not IsNothing(GetNodoByFullPath(_tvcTC.Nodes, pathFiglio)) Then
                Msg.Info(_DG(MSGPREFX & "0503"), True, 0)
                ' Codice tab accessibile con questa descrizione esiste già
                Exit Try
            End If

            ' apertura connessione
            cn.ConnectionString = GestioneDB.CNS(0)
            ' The connection is opened only after both validations pass; the Finally block closes
            ' it on every exit from Try.
            cn.Open()
            ' settaggio parametri e dataset di ritorno
            Dim parS(5) As SqlParameter
            parS(0) = GestioneDB.GetPar__IN("@key", AppParameters.Radice, SqlDbType.NChar, 3)
            parS(1) = GestioneDB.GetPar__IN("@keyaz", AppParameters.Azienda, SqlDbType.NChar, 3)
            parS(2) = GestioneDB.GetPar__IN("@denominazione", pathFiglio, SqlDbType.NVarChar, 500)
            parS(3) = GestioneDB.GetPar__IN("@utente", Operatore._codice, SqlDbType.NChar, 16)
            parS(4) = GestioneDB.GetPar__IN("@codazienda", AppParameters.Azienda, SqlDbType.NChar, 3)
            ' The checkbox value is sent as a Bit, so the new typology's flag is whatever the user
            ' ticked before pressing insert.
            parS(5) = GestioneDB.GetPar__IN("@consentiVariazioneSuEsenti", _chkConsentiVariazione.Checked, SqlDbType.Bit, 0)
            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_INSERT_TIPOLOGIECLIENTI", parS, 0)

            ' Rebuilding reloads every row and clears the name, path and flag, ready for the next
            ' entry.
            Call AggiornaAlbero()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            If cn.State <> ConnectionState.Closed Then cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Renames the selected node by swapping the last segment of its path for the typed name,
    ''' keeping the parent part. E.g. path "A\B\C" and name "D" give "A\B\D".
    ''' </summary>
    Private Sub _bnAggiorna_Click(sender As System.Object, e As System.EventArgs) Handles _bnAggiorna.Click
        Dim cn As New SqlConnection
        Try
            ' preparazione parametri
            Dim path As String = ""
            Dim pathFiglio As String = ""
            ' An empty path means no node is selected; this is checked below before SelectedNode
            ' is used.
            path = _lblPercorsoNodo.Text.ToUpper
            ' costruisco il path che avrò dopo l'aggiornamento
            If GetPathPadre(_lblPercorsoNodo.Text) = "" Then
                pathFiglio = _txtNomeNodo.Text
            Else
                pathFiglio = GetPathPadre(_lblPercorsoNodo.Text) & separatore & _txtNomeNodo.Text
            End If
            pathFiglio = pathFiglio.ToUpper
            ' validazioni preliminari
            If path = "" Then
                Msg.Info(_DG(MSGPREFX & "0505"), True, 0)
                ' Codice aggregazione clienti non selezionato
                Exit Try
            End If
            If _txtNomeNodo.Text = "" Then
                Msg.Info(_DG(MSGPREFX & "0507"), True, 0)
                'Descrizione tipologia da aggiungere non specificata"
                Exit Try
            End If
            ' controllo l'unicità del percorso
            Dim nodoEsistente As TreeNode = GetNodoByFullPath(_tvcTC.Nodes, pathFiglio)
            ' A match that is the selected node itself is allowed, so the user can save a changed
            ' flag without changing the name.
            If Not IsNothing(nodoEsistente) AndAlso nodoEsistente IsNot _tvcTC.SelectedNode Then
                Msg.Info(_DG(MSGPREFX & "0503"), True, 0)
                Exit Try
            End If
            ' apertura connessione
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()
            ' settaggio parametri e dataset di ritorno
            Dim parS(4) As SqlParameter
            ' The node's Name holds its CODICE, because AddNodoToStructure passes the code as the
            ' key of Nodes.Add.
            parS(0) = GestioneDB.GetPar__IN("@code", _tvcTC.SelectedNode.Name, SqlDbType.NChar, 16)
            parS(1) = GestioneDB.GetPar__IN("@denominazione", pathFiglio, SqlDbType.NVarChar, 500)
            parS(2) = GestioneDB.GetPar__IN("@utente", Operatore._codice, SqlDbType.NChar, 16)
            parS(3) = GestioneDB.GetPar__IN("@codazienda", AppParameters.Azienda, SqlDbType.NChar, 3)
            parS(4) = GestioneDB.GetPar__IN("@consentiVariazioneSuEsenti", _chkConsentiVariazione.Checked, SqlDbType.Bit, 0)
            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_UPDATE_TIPOLOGIECLIENTI", parS, 0)

            Call AggiornaAlbero()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' The connection is released through GestioneDB.KillConn rather than by checking its
            ' State.
            GestioneDB.KillConn(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selected typology by its code; a refusal from the database identified by a
    ''' specific message is shown as information rather than as an error.
    ''' </summary>
    Private Sub btnElimina_Click(sender As System.Object, e As System.EventArgs) Handles _bnElimina.Click
        Dim cn As New SqlConnection
        Try
            ' validazioni preliminari
            If IsNothing(_tvcTC.SelectedNode) Then
                Msg.Info(_DG(MSGPREFX & "0511"), True, 0)
                ' Codice tab accessibile con questa chiave primaria non selezionato
                Exit Try
            End If
            ' apertura connessione
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()
            ' settaggio parametri e dataset di ritorno
            Dim parS(1) As SqlParameter
            ' Only the node's own code is sent; whether its children are also affected is decided
            ' by the stored procedure.
            parS(0) = GestioneDB.GetPar__IN("@code", _tvcTC.SelectedNode.Name, SqlDbType.NChar, 16)
            parS(1) = GestioneDB.GetPar__IN("@codazienda", AppParameters.Azienda, SqlDbType.NChar, 3)
            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_DELETE_TIPOLOGIECLIENTI", parS, 0)

            Call AggiornaAlbero()

        Catch ex As Exception
            ' Only an exception whose message is exactly "CLIENTGEST-001" gets the two localized
            ' explanation lines; anything else goes through the normal error trace.
            If ex.Message = "CLIENTGEST-001" Then
                Msg.Info(_DG(MSGPREFX & "0513") & vbCrLf & _DG(MSGPREFX & "0514"), True, 0)
                ' Il Codice tab selezionato è già stato utilizzato in un Piano, non è pertanto eliminabile. 
                ' Disattivarlo dalle liste di selezione utilizzando em.ditore.
            Else
                Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            End If

        Finally
            If cn.State <> ConnectionState.Closed Then cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the tree from scratch. Pass N adds only the rows whose path has N segments, so
    ''' every parent is already in the tree when its child is added.
    ''' </summary>
    Private Sub AggiornaAlbero()
        Dim cn As New SqlConnection
        Try
            ' Clearing first means a failed reload leaves an empty tree rather than a stale one.
            _tvcTC.Nodes.Clear()

            ' preparazione parametri e totali
            Dim dt As New DataTable

            ' apertura connessione
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()
            ' settaggio parametri e dataset di ritorno
            Dim parS(1) As SqlParameter
            parS(0) = GestioneDB.GetPar__IN("@prefx", "", SqlDbType.NVarChar, 100)
            parS(1) = GestioneDB.GetPar__IN("@codazienda", AppParameters.Azienda, SqlDbType.NChar, 3)
            ' Fills dt with every typology row of the current company in a single call; the level
            ' passes below work on this table only.
            GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_SELECT_TIPOLOGIECLIENTI_BYCODAZIENDA", parS, dt)
            Dim levels As Integer
            '------------------------------------------------------------------------------------------------------------------------------------------------
            Dim terminato As Boolean = True
            levels = 1
            ' E.g. rows "A", "A\B" and "A\B\C": passes 1–3 each add one node, and pass 4 matches
            ' no row, so terminato stays True and the loop ends. Every pass scans all rows.
            Do
                terminato = True
                For Each r As DataRow In dt.Rows
                    If Me.GetLivelloNodo(r.Item("DENOMINAZIONE").ToString) = levels Then
                        ' One match at the current level is enough to run another pass at the next
                        ' level.
                        terminato = False
                        ' carico il nodo
                        Call Me.AddNodoToStructure(r.Item("CODICE").ToString, r.Item("DENOMINAZIONE").ToString, levels)
                    End If
                Next
                ' The loop stops at the first level with no rows, so depth is limited only by the
                ' data.
                levels += 1
            Loop Until terminato
            ' Any earlier selection is gone after Clear, so the edit controls are reset to match.
            _txtNomeNodo.Text = ""
            _lblPercorsoNodo.Text = ""
            _chkConsentiVariazione.Checked = False
            ' espando tutti i nodi
            _tvcTC.ExpandAll()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            If cn.State <> ConnectionState.Closed Then cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Counts the segments of a path: "A\B" splits into two parts, UBound 1 + 1 = 2. An empty path
    ''' gives 0 and never matches a pass of AggiornaAlbero, which starts at 1.
    ''' </summary>
    Private Function GetLivelloNodo(ByVal path As String) As Integer
        Dim panel As Integer = 0
        Try
            If path.Length > 0 Then
                panel = UBound(path.Split(separatore)) + 1
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
        Return panel
    End Function

    ''' <summary>
    ''' Adds one node keyed by its code. Top-level nodes show the whole path, which is their single
    ''' segment; deeper nodes are attached to the parent found by its full path and show only their
    ''' last segment.
    ''' </summary>
    Private Sub AddNodoToStructure(ByVal codiceNodo As String, ByVal pathNodo As String, ByVal livello As Integer)
        Try
            Dim nodo As TreeNode
            If livello = 1 Then
                _tvcTC.Nodes.Add(codiceNodo, pathNodo)
            Else
                ' Looks the parent up by the text-based FullPath, so this depends on the node
                ' texts joining back into the stored path with the same separator.
                nodo = Me.GetNodoByFullPath(_tvcTC.Nodes, GetPathPadre(pathNodo))
                nodo.Nodes.Add(codiceNodo, GetNomeNodoByFullPath(pathNodo))
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the text before the last separator, or an empty string when there is none. E.g.
    ''' "A\B\C": Len 5, last "\" at i=4, so Mid(1, 5-(5-4)-1 = 3) gives "A\B".
    ''' </summary>
    Private Function GetPathPadre(ByVal pathFiglio As String) As String
        Dim pathReturn As String = ""
        Try
            ' Scans from the right so that only the last separator counts.
            For i As Integer = Len(pathFiglio) To 1 Step -1
                If Mid(pathFiglio, i, 1) = separatore Then
                    pathReturn = Mid(pathFiglio, 1, Len(pathFiglio) - (Len(pathFiglio) - i) - 1)
                    Exit For
                End If
            Next
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
        Return pathReturn
    End Function

    ''' <summary>
    ''' Depth-first search in pre-order: each node is tested before its subtree, and the first match
    ''' ends the search. Returns Nothing when no node matches.
    ''' </summary>
    Private Function GetNodoByFullPath(ByRef collezioneNodi As TreeNodeCollection, ByVal fullPath As String) As TreeNode
        Dim nodoReturn As TreeNode = Nothing
        Try
            ' cerco sui nodi figli
            For Each nodo As TreeNode In collezioneNodi
                ' controllo il path del figlio
                If nodo.FullPath = fullPath Then
                    nodoReturn = nodo
                    Exit For
                End If
                ' The recursive result replaces nodoReturn on every sibling, so only a non-Nothing
                ' result stops the loop.
                nodoReturn = GetNodoByFullPath(nodo.Nodes, fullPath)
                If Not IsNothing(nodoReturn) Then
                    Exit For
                End If
            Next
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
        Return nodoReturn
    End Function

    ''' <summary>
    ''' Returns the text after the last separator: "A\B\C" gives "C". A path without a separator
    ''' returns an empty string, so it is called only for levels of 2 and above.
    ''' </summary>
    Private Function GetNomeNodoByFullPath(ByVal fullPath As String) As String
        Dim nodoReturn As String = ""
        Try
            For i As Integer = Len(fullPath) To 1 Step -1
                If Mid(fullPath, i, 1) = separatore Then
                    ' Mid without a length takes the rest of the string, including when the
                    ' separator is the last character.
                    nodoReturn = Mid(fullPath, i + 1)
                    Exit For
                End If
            Next
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
        Return nodoReturn
    End Function

    ''' <summary>
    ''' Copies the selection into the edit controls, which the update and insert handlers then read.
    ''' The flag is reloaded from the database on every selection.
    ''' </summary>
    Private Sub _tvcTC_AfterSelect(sender As System.Object, e As System.Windows.Forms.TreeViewEventArgs) Handles _tvcTC.AfterSelect
        If _tvcTC.SelectedNode Is Nothing Then
            _txtNomeNodo.Text = ""
            _lblPercorsoNodo.Text = ""
            _chkConsentiVariazione.Checked = False
        Else
            _txtNomeNodo.Text = _tvcTC.SelectedNode.Text
            _lblPercorsoNodo.Text = _tvcTC.SelectedNode.FullPath
            ' The flag is looked up by full path, i.e. by DENOMINAZIONE, not by the node's code.
            _chkConsentiVariazione.Checked = Me.getFlagConsentiVariazioneSuEsenti(_lblPercorsoNodo.Text)
        End If
    End Sub

    ''' <summary>
    ''' Clicking the path label clears the selection and the path, so the next insert creates a
    ''' top-level node; the flag checkbox keeps its state.
    ''' </summary>
    Private Sub _lblPercorsoNodo_Click(sender As System.Object, e As System.EventArgs) Handles _lblPercorsoNodo.Click
        _tvcTC.SelectedNode = Nothing
        _txtNomeNodo.Text = ""
        _lblPercorsoNodo.Text = ""
    End Sub

    Private Sub _bnEspandi_Click(sender As System.Object, e As System.EventArgs) Handles _bnEspandi.Click
        _tvcTC.ExpandAll()
    End Sub

    Private Sub _bnComprimi_Click_1(sender As System.Object, e As System.EventArgs) Handles _bnComprimi.Click
        _tvcTC.CollapseAll()
    End Sub


    ''' <summary>
    ''' Reads VARIAZIONESUESENTI for the active row with this denomination. A NULL column reads as
    ''' 0, and a missing row, a Nothing result or any error gives False.
    ''' </summary>
    Private Function getFlagConsentiVariazioneSuEsenti(ByVal tipologiaCliente As String) As Boolean
        Dim rVal As Boolean = False
        Dim cn As New SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()
            ' Single quotes are doubled so that a denomination containing an apostrophe stays
            ' inside the SQL string literal; TOP(1) returns one value even if more rows match.
            Dim cmd As String = "SELECT TOP(1) ISNULL(TIPOLOGIECLIENTI.VARIAZIONESUESENTI,0) " & _
                                "FROM TIPOLOGIECLIENTI " & _
                                "WHERE TIPOLOGIECLIENTI.DENOMINAZIONE = '" & tipologiaCliente.Replace("'", "''") & "'" & _
                                " AND ELIMINATO = 0;"
            Dim valore As Object = Nothing
            GestioneDB.ExecCMDScalar(cn, Nothing, cmd, valore)
            If Not IsNothing(valore) Then
                rVal = CType(valore, Boolean)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            ' Forces False on error even if valore had already been converted.
            rVal = False
        Finally
            GestioneDB.KillConn(cn)
        End Try
        Return rVal
    End Function

End Class
