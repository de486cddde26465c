' Lets the user choose which external orders to merge. The constructor fills a checkbox list from
' "code##number" strings, with every row checked, and the form stays open until one of its two
' buttons is pressed. The merge button copies the codes of the checked rows into _codiciOrdini,
' which the Array property exposes after the form closes. The exit button leaves that array
' Nothing. The FormClosing handler blocks any other way of closing, so each button sets _chiudi
' before calling Close.
Imports System.ComponentModel

Public Class A189_MultiAzAccorpaOrdiniEsterni

    Private _CLSrescaleForm As RidimensionamentoForm = Nothing

    Private Const NOMEFORM As String = "A189_MultiAzAccorpaOrdiniEsterni"
    Private Const MSGPREFX As String = "XXXX"

    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing

    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

    ''' <summary>
    ''' Close guard that stays False until a button handler sets it, so FormClosing cancels closing
    ''' by the window's close box or any other route.
    ''' </summary>
    Private _chiudi As Boolean = False

    ''' <summary>
    ''' Result of the dialog. It starts Nothing and is not filled from the constructor argument, so
    ''' it holds only the codes checked at merge time, or stays Nothing if no row is checked or the
    ''' user exits.
    ''' </summary>
    Private _codiciOrdini() As String = Nothing

#Region " Form Esistenti - Inizio Codice Generato "

    Public Sub New(ByVal chiamante As Form, _
                   ByVal contenitoreMDI As Form, _
                   ByVal offsetMDIX As Decimal, _
                   ByVal offsetMDIY As Decimal, _
                   ByVal codiciOrdini() As String)

        Try

            ' Chiamata richiesta dallo Progettazione Windows Form.
            InitializeComponent()

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me
                .Width = 229
                .Height = 291
                .Font = New System.Drawing.Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)
                .Location = New Point(320, 200)

                'se il form e' un MDI child gli assegno il genitore
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    '..qui gestire appropriatamente la gestione degli offset
                    'dato che le coordinate sono assolute
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            ' Without an MDI parent the offsets were zeroed above, so only the global title and
            ' border sizes reach the rescaling helper, together with a 1024x768 base and this
            ' form's 229x291 size.
            _CLSrescaleForm = New RidimensionamentoForm(Me, _
                                                        1024, 768, _
                                                        _VG_SCALING_titoloHeightFTW + _offsetMDIY, _
                                                        _VG_SCALING_bordoWidthFTW + _offsetMDIX, _
                                                        _VG_SCALING_bordoHeightFTW, _
                                                        _VG_SCALING_offsetFonts, _
                                                        _VG_SCALING_antisbordo, _
                                                        229, 291)

            CaricaImmagini()
            CaricaTesti()

            If _VG_errMode = 144 Then
            End If

            ' If codiciOrdini is Nothing, the error is only traced inside LoadListView and no
            ' message is shown.
            LoadListView(codiciOrdini)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region " Caricamento Immagini "

    Private Sub CaricaImmagini()

        Try

            With Me
            End With

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

#End Region

#Region " Caricamento Testi "

    Private Sub CaricaTesti()
    End Sub

#End Region

#Region " Gestione Eventi "

    Private Sub A189_MultiAzAccorpaOrdiniEsterni_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not (_chiudi) Then
            e.Cancel = True
        End If
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try

            'Dealloco la classe del ridimensionamento
            _CLSrescaleForm.Dispose()
            ' FormClosed runs only after the guard has let the close through, so the helper is
            ' disposed once.
            _CLSrescaleForm = Nothing

            'forza il garbage collector
            If Not F_Application.Clean_GC() Then
                ' A failed collection is turned into an exception so that the catch below reports
                ' it through Msg.Err.
                Throw New Exception("Error on cleaning GC.")
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region " Procedure - Funzioni Varie del Creator "

    Private Sub LoadListView(ByVal codiciOrdini() As String)
        Try

            Dim Item As ListViewItem
            ' Rows are added only for two or more entries. A single entry leaves the list empty,
            ' so merging then returns Nothing.
            If codiciOrdini.Length > 1 Then
                ListView1.View = View.Details
                ListView1.AllowColumnReorder = False
                ListView1.CheckBoxes = True
                ListView1.FullRowSelect = False

                Dim codordine As String
                Dim numAz As String
                For i As Integer = 0 To UBound(codiciOrdini, 1)
                    codordine = ""
                    numAz = ""
                    ' Each entry is expected as "code##number". An entry without "##" makes
                    ' parti(1) fail, and the remaining entries are not added.
                    Dim parti() As String = Split(codiciOrdini(i), "##")
                    ' Each pass assigns the same two parts, so the result equals one assignment,
                    ' and any text after a second "##" is ignored.
                    For Each a As String In parti
                        codordine = RTrim(parti(0))
                        numAz = RTrim(parti(1))
                    Next
                    ' The number becomes the row text in the first column, and the code goes in
                    ' the second column, which is the one the merge button reads back.
                    Item = New ListViewItem(numAz, 0)
                    Item.Checked = True
                    Item.SubItems.Add(codordine)
                    ListView1.Items.Add(Item)
                Next
            End If
            ' The ListView orders rows by their text, the number, compared as strings, so "10"
            ' sorts before "9".
            ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
        End Try
    End Sub

    Private Sub _bn_Accorpa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn_Accorpa.Click
        Try

            For Each myItem As ListViewItem In ListView1.Items
                If myItem.Checked = True Then
                    ' Grows the array by one slot, and the next line fills that last slot, so
                    ' codes are kept in the list's displayed order.
                    aggiungiElementoMatriceStringhe(_codiciOrdini)
                    _codiciOrdini(UBound(_codiciOrdini, 1)) = Trim(myItem.SubItems(1).Text)
                End If
            Next

            ' Must be set before Close, otherwise FormClosing cancels the close.
            _chiudi = True
            Me.Close()
            Me.Dispose()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _bn_esci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn_esci.Click
        Try

            ' A Nothing result tells the caller, through Array, that there is nothing to merge.
            _codiciOrdini = Nothing

            _chiudi = True
            Me.Close()
            Me.Dispose()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Public ReadOnly Property Array() As String()
        Get
            Return _codiciOrdini
        End Get
    End Property

    ''' <summary>
    ''' Grows the array by one element, keeping the old values, and ByRef hands the new array back
    ''' to the caller's variable. From Nothing the size is 0, so ReDim gives one element. From three
    ''' elements UBound is 2, so size is 3 and the result has four elements.
    ''' </summary>
    Private Sub aggiungiElementoMatriceStringhe(ByRef matriceStringhe() As String)

        Dim size As Integer = 0
        If Not (IsNothing(matriceStringhe)) Then
            size = UBound(matriceStringhe, 1) + 1
        End If

        ReDim Preserve matriceStringhe(size)
    End Sub

    ''' <summary>
    ''' Linear search that returns the index of the first element equal to elementoDaCercare, or -1
    ''' when the array is Nothing or has no match.
    ''' </summary>
    Private Function ricercaElementoMatriceStringhe(ByRef matriceStringhe() As String, _
                                                    ByVal elementoDaCercare As String) As Integer

        Dim indice As Integer = -1

        If Not (IsNothing(matriceStringhe)) Then
            For i As Integer = 0 To UBound(matriceStringhe, 1)
                If (matriceStringhe(i) = elementoDaCercare) Then
                    indice = i
                    Exit For
                End If
            Next
        End If

        Return indice
    End Function

#End Region

End Class
