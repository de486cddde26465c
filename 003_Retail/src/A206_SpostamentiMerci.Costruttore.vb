' Sets up and controls the lifecycle of a goods-movement form. The constructor formats five grids,
' sets size, font and MDI placement, hands the form to a rescaling helper, defaults the start date
' to six months back and binds each grid to its own DataTable. Closing depends on the _chiudi
' flag: FormClosing cancels any close until the exit button sets it. That button refuses while any
' row still has destination "NO SET", and calls generazioneReport first when rows exist. After the
' form closes, the rescaler is disposed and released and a garbage-collection helper is checked;
' errors go to Msg.Err through TraceErr.
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices

Partial Public Class A206_SpostamentiMerci
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stays False until the exit button succeeds; while False, FormClosing cancels every close
    ''' request, including the title-bar button.
    ''' </summary>
    Dim _chiudi As Boolean = False
    Private _buttonPressedOnCellGridForFocus As Integer = 13

    Private _nDocumento As Integer = 0

    ''' <summary>
    ''' Backs the main grid; esci_Click reads its DESTINAZIONE column through that grid.
    ''' </summary>
    Dim TABELLARIGHE As New DataTable("TABELLARIGHE")

    Dim TABELLARICERCADESC As New DataTable("TABELLARICDESC")
    Dim TABELLARICERCACOD As New DataTable("TABELLARICCOD")

    Dim TABELLAUNITA As New DataTable("TABELLAUNITA")
    Dim TABELLAPARTENZE_DESTINAZIONI As New DataTable("PARTENZE_DESTINAZIONI")

    Dim _editRigaCorpoOrdine As Boolean = False

#Region " New Sub New "
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)

        Try

            ' Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()

            ' The grids are formatted here but bound to their tables only at the end of the
            ' constructor.
            Me.formattagrigliaUnita()
            Me.formattagrigliaPartenza_destinazione()
            Me.formattagrigliaRighe()
            Me.formattagrigliaRicercaXDescrizione()
            Me.formattagrigliaRicercaXCodiceFornitore()


            ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me
                .Width = 873
                .Height = 580

                ' Decimal(825, 0, 0, False, 2) is 8.25 (scale 2), applied with the current font
                ' family and style.
                Dim newFontSize As Decimal = New Decimal(825, 0, 0, False, 2)
                .Font = New System.Drawing.Font(.Font.FontFamily, Convert.ToSingle(newFontSize), .Font.Style)

                ' Inside an MDI container the form sits at the container's origin; standalone it
                ' opens at 88,55.
                If Not IsNothing(_contenitoreMDI) Then
                    .Location = New Point(0, 0)
                Else
                    .Location = New Point(88, 55)
                End If

                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' Without a container both offsets are zeroed, so the rescaler below adds
                    ' nothing for them.
                    ._offsetMDIX = New Decimal(0)
                    ._offsetMDIY = New Decimal(0)
                End If

            End With

            ' Takes a 1024x768 reference, the title height plus the vertical offset, the border
            ' width plus the horizontal offset, and the form's own 873x580 size, so it must come
            ' after the offsets are settled.
            _CLSrescaleForm = New RidimensionamentoForm(Me, New Decimal(1024), New Decimal(768), _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 873, 580)
            Me.CaricaImmagini()
            Me.CaricaTesti()

            If _VG_errMode = 144 Then
            End If

            ' Midnight today; AddMonths(-6) clamps to the month's last day, e.g. 31 August gives
            ' 28 or 29 February.
            Dim dt As New Date(Now.Year, Now.Month, Now.Day, 0, 0, 0)
            Me._dtp_dal.Value = dt.AddMonths(-6).Date

            Me._dgv_righe.DataSource = TABELLARIGHE
            Me._dgv_unita.DataSource = TABELLAUNITA
            Me._dgv_PartDest.DataSource = TABELLAPARTENZE_DESTINAZIONI
            Me._dgv_ListaXDescrizione.DataSource = TABELLARICERCADESC
            Me._dgv_ListaXCodiceFornitore.DataSource = TABELLARICERCACOD


        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub
#End Region

#Region "caricamento e gestione pulsantiera"

    Private Sub CaricaImmagini()
        Try

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub CaricaTesti()
        Try


        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

    Private Sub esci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnEsci.Click
        Try

            ' The first row whose trimmed DESTINAZIONE is "NO SET" stops the exit with a message
            ' and leaves _chiudi False, so the form stays open.
            If Me._dgv_righe.Rows.Count > 0 Then

                For Each riga As DataGridViewRow In Me._dgv_righe.Rows
                    If Trim(Me._dgv_righe.Item("DESTINAZIONE", riga.Index).Value) = "NO SET" Then
                        Msg.Info("Ci sono Prodotti senza Destinazione, Impossibile Uscire.", True, 0)
                        Exit Sub
                    End If
                Next

                generazioneReport()
            End If

            ' Set only after the check passes, so FormClosing lets this Close go through.
            _chiudi = True
            Me.Close()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try
    End Sub

    Private Sub A206_SpostamentiMerci_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If _chiudi = False Then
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

            ' Runs once, after a close was allowed; the reference is cleared so the disposed
            ' rescaler is not reused.
            Me._CLSrescaleForm.Dispose()
            Me._CLSrescaleForm = Nothing

            ' A False result is turned into an exception and reported like any other error.
            If Not Clean_GC() Then
                Throw New System.Exception("Error on cleaning GC.")
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try
    End Sub

    Private Function IsNothingOrIsDBNull(ByVal obj As Object) As Boolean
        Dim b As Boolean = False
        Try

            ' True for either Nothing or DBNull.Value; Or evaluates both calls.
            b = IsNothing(obj) Or IsDBNull(obj)

        Catch ex As Exception
            Throw ex
        End Try
        Return b
    End Function
End Class
