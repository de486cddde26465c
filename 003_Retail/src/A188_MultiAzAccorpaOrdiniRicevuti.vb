' Lets the user pick a company, lists that company's orders for a date given at construction, and
' collects the order codes the user checks. Opening the dropdown reloads the company list from a
' stored procedure and resets all selection state. Choosing a company maps the combo index to a
' code in a parallel array, then refills the checkbox list view. The confirm button gathers the
' checked orders' codes into an array, exposed by Variabile, and is the only code that lets the
' form close.
Imports Retail.Msg
Imports Retail.GestioneErrori
Imports Retail.GestioneDB

Public Class A188_MultiAzAccorpaOrdiniRicevuti

#Region "Form standard"
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "A188_MultiAzAccorpaOrdiniRicevuti"
    Private Const MSGPREFX As String = "XXXX"

    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing
    Private _offsetMDIX, _offsetMDIY As Decimal
    ''' <summary>
    ''' Gate read by FormClosing; only the confirm button sets it to True.
    ''' </summary>
    Private _chiudi As Boolean = False
    Private _datafiltro As Date
    ''' <summary>
    ''' Company codes kept parallel to the combo items: the code for combo index i is at
    ''' _listaAz(i).
    ''' </summary>
    Private _listaAz() As String = Nothing
    Private _codAz As String = ""
    ''' <summary>
    ''' Codes of the checked orders. It stays Nothing until the confirm button finds at least one
    ''' checked item.
    ''' </summary>
    Private _codordineSelezionati() As String = Nothing
    ''' <summary>
    ''' Fixes the form to 316x306, attaches it to the MDI container when one is given, then builds
    ''' the rescale helper from the final offsets.
    ''' </summary>
    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal dataFiltro As Date)
        ' Chiamata richiesta da Progettazione Windows Form.
        Try
            InitializeComponent()
            Me._chiamante = chiamante
            Me._contenitoreMDI = contenitoreMDI
            Me._offsetMDIX = offsetMDIX
            Me._offsetMDIY = offsetMDIY
            With Me
                .Width = 316
                .Height = 306
                .Font = New Font(.Font.FontFamily, 8.25D, .Font.Style)
                .Location = New Point(320, 200)
            End With

            If Not IsNothing(Me._contenitoreMDI) Then
                Me.MdiParent = Me._contenitoreMDI
            Else
                ' With no MDI container the offsets are zeroed, so they add nothing to the title
                ' and border sizes passed to the rescale helper.
                Me._offsetMDIX = 0
                Me._offsetMDIY = 0
            End If

            ' Base resolution is 1024x768 and the design size 316x306 matches the size set above.
            ' This must run after the offsets are settled.
            Me._CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + Me._offsetMDIY, _VG_SCALING_bordoWidthFTW + Me._offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 316, 306)

            Me.CaricaImmagini()
            Me.CaricaTesti()

            If _VG_errMode = enErrorMode.eM_Debug Then
            End If

            ' Date later sent as @data when the order list is loaded.
            Me._datafiltro = dataFiltro

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaTesti()
        ' --- TESTI SCHERMATA ---
    End Sub

    Private Sub A188_MultiAzAccorpaOrdiniRicevuti_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancels every close request made while _chiudi is False, including the window's close
        ' box.
        If Not Me._chiudi Then
            e.Cancel = True
        End If
    End Sub
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' Releases the rescale helper once the form has actually closed.
            Me._CLSrescaleForm.Dispose()
            Me._CLSrescaleForm = Nothing

            If Not F_Application.Clean_GC() Then
                Throw New Exception("Error on cleaning GC.")
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Runs each time the list opens. It discards the chosen company, the company codes and any
    ''' collected order codes before reloading.
    ''' </summary>
    Private Sub _cmb_ListaAziende_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_ListaAziende.DropDown

        Dim connection As New SqlClient.SqlConnection
        Dim dr As SqlClient.SqlDataReader = Nothing

        _codAz = ""
        Erase Me._listaAz
        Erase Me._codordineSelezionati

        Me._cmb_ListaAziende.Items.Clear()

        Try

            connection.ConnectionString = GestioneDB.CNS(0)
            connection.Open()

            Dim TRAN As SqlClient.SqlTransaction = Nothing
            Dim SP As String = "SP_MULTIAZ_ACCORPA_CHECK_AZIENDE_FOR_PERIFERICO"
            Dim param() As SqlClient.SqlParameter = Nothing
            ' The procedure is called with no parameters and no transaction object.
            FillReaderBySPInTransazione(connection, TRAN, SP, param, dr)

            ' Each row appends to _listaAz and to the combo in the same pass, so indices stay
            ' aligned. For example, the third row lands at index 2 in both. Column 0 is the code
            ' and column 1 is the trimmed display text.
            While dr.Read
                Me.aggiungiElementoMatriceStringhe(Me._listaAz)
                Me._listaAz(UBound(Me._listaAz)) = dr.Item(0)
                Me._cmb_ListaAziende.Items.Add(Trim(dr.Item(1)))
            End While

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' Closes the connection even if the query or the read fails.
            GestioneDB.KillConn(connection)
        End Try

    End Sub

    Private Sub _cmb_ListaAziende_selected(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_ListaAziende.SelectedIndexChanged

        Try

            ' When no item is selected, _codAz keeps its value. After a dropdown reset that value
            ' is empty, so LoadListView skips the query.
            If Me._cmb_ListaAziende.SelectedIndex > -1 Then
                Me._codAz = Me._listaAz(Me._cmb_ListaAziende.SelectedIndex)
            End If

            Me.LoadListView()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub LoadListView()
        Dim connection As New SqlClient.SqlConnection
        Dim dt As New DataTable("ORDINI")

        Try

            connection.ConnectionString = GestioneDB.CNS(0)
            connection.Open()

            ' With no company code, the connection is just closed and the list view is left as it
            ' was.
            If Not Me._codAz = "" Then

                Try

                    If Me.ListView1.Items.Count > 0 Then Me.ListView1.Items.Clear()

                    ' Holds two parameters, at indexes 0 and 1.
                    Dim parArray(1) As SqlClient.SqlParameter
                    parArray(0) = GetPar__IN("@codAz", Me._codAz, SqlDbType.NChar, 16)
                    parArray(1) = GetPar__IN("@data", Me._datafiltro, SqlDbType.SmallDateTime, 0)
                    Dim TRAN As SqlClient.SqlTransaction = Nothing
                    Dim SP As String = "SP_MULTIAZ_ACCORPA_SELECT_ORDINI_FOR_AZIENDA"

                    FillDataTableBySPInTransazione(connection, TRAN, SP, parArray, dt)

                    ' With no rows, the list stays empty after the earlier clear and its view
                    ' settings are untouched.
                    If dt.Rows.Count > 0 Then

                        Me.ListView1.View = View.Details
                        Me.ListView1.AllowColumnReorder = False
                        Me.ListView1.CheckBoxes = True
                        Me.ListView1.FullRowSelect = True

                        Dim row As DataRow
                        For Each row In dt.Rows
                            ' Columns are order number, creation date, shipping date and order
                            ' code. The confirm button reads the code at subitem index 3.
                            Dim lvItem0 As New ListViewItem(row("NUMEROORDINE").ToString(), 0)
                            lvItem0.Checked = False
                            lvItem0.SubItems.Add(row("DATACREAZIONE").ToString())
                            lvItem0.SubItems.Add(row("DATASPEDIZIONE").ToString())
                            lvItem0.SubItems.Add(row("CODORDINE").ToString())
                            Me.ListView1.Items.Add(lvItem0)
                        Next

                    End If
                Catch ex As Exception
                    Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
                Finally
                    ' This inner Finally closes the connection on the query path. The outer
                    ' handler covers failures while opening it.
                    GestioneDB.KillConn(connection)
                End Try

            Else
                GestioneDB.KillConn(connection)
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the collected codes, or Nothing when no order was checked.
    ''' </summary>
    Public ReadOnly Property Variabile() As String()
        Get
            Return Me._codordineSelezionati
        End Get
    End Property

    Private Sub _bnAccorpa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnAccorpa.Click
        Try

            Dim lvItem As ListViewItem

            For Each lvItem In Me.ListView1.Items

                ' Only checked rows are added, in list order, each with its trimmed order code.
                If lvItem.Checked Then
                    Me.aggiungiElementoMatriceStringhe(Me._codordineSelezionati)
                    Me._codordineSelezionati(UBound(Me._codordineSelezionati)) = Trim(lvItem.SubItems.Item(3).Text)
                End If

            Next

            ' Must be set before Close, or FormClosing would cancel the close.
            Me._chiudi = True
            Me.Close()
            Me.Dispose()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Grows the array by one empty slot, which the caller fills at UBound. A Nothing array becomes
    ''' length 1, and a length-3 array becomes length 4.
    ''' </summary>
    Private Sub aggiungiElementoMatriceStringhe(ByRef matriceStringhe() As String)

        Dim uboundMatriceStringhe As Integer = 0

        If Not IsNothing(matriceStringhe) Then
            uboundMatriceStringhe = UBound(matriceStringhe) + 1
        End If

        ReDim Preserve matriceStringhe(uboundMatriceStringhe)
    End Sub

    ''' <summary>
    ''' Linear scan that returns the index of the first element equal to the search string. It
    ''' returns -1 when the array is Nothing or no element matches.
    ''' </summary>
    Private Function ricercaElementoMatriceStringhe(ByRef matriceStringhe() As String, ByVal elementoDaCercare As String) As Integer

        Dim pos As Integer = -1

        If Not IsNothing(matriceStringhe) Then

            For i As Integer = 0 To UBound(matriceStringhe)

                If matriceStringhe(i) = elementoDaCercare Then

                    pos = i

                    Exit For

                End If

            Next

        End If

        Return pos

    End Function
End Class
